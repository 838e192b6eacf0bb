''' <summary>
''' Shows a transparent, draggable icon whose context menu opens user folders, Control Panel,
''' websites, a notes file and the default browser, and speaks the name of each action. Form1_Load
''' fills the folder paths, places this form and Form5, creates the speech object that Speak needs,
''' and then detects the browser. The mouse handlers share the drag and offset fields to move the
''' form. getMyBrowser fills mybrowser and mybrowserName, which the browser menu item reads again on
''' every click and hover.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Read once in Form1_Load to choose the folder name, the exit label and the spoken greeting.
    ''' </summary>
    Public mymode As String

    Private Declare Function ShellExecute Lib "Shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Private Const KEYEVENTF_KEYUP = 2
    Private Const VK_LWIN = 91

    ''' <summary>
    ''' Shared by the PictureBox1 and PictureBox2 handlers: drag is true between mouse down and
    ''' mouse up, and mousex and mousey hold the cursor's offset from the form's corner.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer
    Dim rc As Integer

    Public UserPath As String
    Public UserName As String
    Public DocumentsPath As String
    Public PicturesPath As String
    Public MusicPath As String
    Public Folder As String

    Public ProgramFolder1 As String
    Public ProgramFolder2 As String

    Public myOS As String

    ''' <summary>
    ''' Late-bound SAPI voice, created in Form1_Load. Speak fails if it runs before then.
    ''' </summary>
    Dim SAPI

    ''' <summary>
    ''' mybrowser holds a path or a registry display value, and mybrowserName holds the friendly
    ''' name that MyBrowserMenuItem_Click switches on.
    ''' </summary>
    Dim mybrowser As String
    Dim mybrowserName As String

    Public Sub Speak(text As String)
        ' Only the spoken text changes. The respelling is compared case-insensitively.
        If LCase(text) = "mozilla firefox" Then text = "mow zilla firefox"
        ' Lets pending painting and messages run before the voice call, so the form updates before
        ' speech starts.
        Application.DoEvents()
        SAPI.speak(text)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mymode = "free"
        SAPI = CreateObject("SAPI.spvoice")
        ' Makes every pixel in the form's back color transparent. The picture box uses the same
        ' color, so its background vanishes too.
        Me.TransparencyKey = Me.BackColor
        PictureBox1.BackColor = Me.BackColor
        Me.ContextMenuStrip = ContextMenuStrip1
        ' Must run before the menu text below, which reads UserName.
        GetFolderPaths()
        ' The form is placed at 60% across and 20% down the screen, rounded to whole pixels. On a
        ' 1920x1080 screen that gives Left 1152 and Top 216.
        Me.Left = 0.6 * My.Computer.Screen.Bounds.Width
        Me.Top = 0.2 * My.Computer.Screen.Bounds.Height

        PersonalFolderToolStripMenuItem.Text = UserName

        Form5.Left = Me.Left
        ' Form5 sits one and a half form heights above this form. With Me.Top 216 and Me.Height
        ' 100, Form5.Top is 66.
        Form5.Top = Me.Top - 1.5 * Me.Height

        Application.DoEvents()
        Me.Show()
        Application.DoEvents()
        Form5.Show()
        Application.DoEvents()

        If mymode = "free" Then
            Folder = "\Start"
            ExitProgramToolStripMenuItem.Text = "Exit Start Program"
            Speak("this is the start program")
        Else
            ExitProgramToolStripMenuItem.Text = "Exit Start Pro Program"
            Folder = "\StartPro"
            Speak("this is the start pro program")
        End If

        getMyBrowser()
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        Desktop()
        Me.Show()
    End Sub
    Sub Desktop()
        On Error Resume Next
        Me.Hide()
        ' Presses the left Windows key with a second key, then releases the two keys. The icon
        ' hides first, and PictureBox1_DoubleClick shows it again afterwards.
        keybd_event(VK_LWIN, 0, 0, 0)
        keybd_event(Keys.M, 0, 0, 0)
        keybd_event(Keys.M, 0, KEYEVENTF_KEYUP, 0)
        keybd_event(VK_LWIN, 0, KEYEVENTF_KEYUP, 0)
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        drag = True
        ' Stores where the cursor grabbed the form. With the form at Left 100 and the cursor at X
        ' 130, mousex is 30.
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If drag Then
            Me.Top = Cursor.Position.Y - mousey
            ' Keeps the grab point under the cursor. With the cursor at X 200 and mousex 30, Left
            ' becomes 170.
            Me.Left = Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        drag = False
    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs)
        drag = True
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs)
        If drag Then
            Me.Top = Cursor.Position.Y - mousey
            Me.Left = Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub PictureBox2_MouseUp(sender As Object, e As MouseEventArgs)
        drag = False
    End Sub


    Public Sub GetFolderPaths()
        UserPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.UserProfile)
        UserName = System.Environment.UserName
        DocumentsPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        PicturesPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures)
        MusicPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic)

        ProgramFolder1 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)
        ProgramFolder2 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFilesX86)
    End Sub
    Private Sub ExitProgramToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitProgramToolStripMenuItem.Click
        ' The tray icon is disposed first so it leaves the notification area right away. The other
        ' forms are then closed before this one.
        NotifyIcon1.Dispose()
        Form2.Close()
        Form3.Close()
        Form5.Close()
        Me.Close()
    End Sub

    Private Sub ComputerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComputerToolStripMenuItem.Click
        System.Diagnostics.Process.Start("::{20d04fe0-3aea-1069-a2d8-08002b30309d}")
        Speak("computer")
    End Sub

    Private Sub ControlPanelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlPanelToolStripMenuItem.Click
        ' rc receives the process ID that Shell returns. It is not read anywhere else here.
        rc = Shell("control.exe", AppWinStyle.NormalFocus)
        Speak("control panel")
    End Sub

    Private Sub PersonalFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersonalFolderToolStripMenuItem.Click
        System.Diagnostics.Process.Start(UserPath)
        Speak(UserName)
    End Sub

    Private Sub DocumentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentsToolStripMenuItem.Click
        System.Diagnostics.Process.Start(DocumentsPath)
        Speak("documents")
    End Sub

    Private Sub PicturesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PicturesToolStripMenuItem.Click
        System.Diagnostics.Process.Start(PicturesPath)
        Speak("pictures")
    End Sub

    Private Sub MusicToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MusicToolStripMenuItem.Click
        System.Diagnostics.Process.Start(MusicPath)
        Speak("music")

    End Sub
    Private Sub MyBrowserMenuItem_Click(sender As Object, e As EventArgs) Handles MyBrowserMenuItem.Click
        On Error Resume Next
        getMyBrowser()
        Select Case mybrowserName
            Case "Internet Explorer"
                System.Diagnostics.Process.Start("iexplore.exe")
            Case "Mozilla Firefox"
                System.Diagnostics.Process.Start("firefox.exe")
            Case "Google Chrome"
                System.Diagnostics.Process.Start("chrome.exe")
            Case "Opera"
                ' Both paths are tried. On Error Resume Next lets the second start run even if the
                ' first path does not exist.
                System.Diagnostics.Process.Start(ProgramFolder1 & "\opera\opera.exe")
                System.Diagnostics.Process.Start(ProgramFolder2 & "\opera\opera.exe")
            Case Else
                ' Reached only when mybrowserName is outside the four names above.
                System.Diagnostics.Process.Start(mybrowser)
        End Select

        Speak("my browser")
    End Sub

    Function OSVersion() As String
        Return System.Environment.OSVersion.ToString
    End Function

    Private Sub getMyBrowser()
        On Error Resume Next
        Dim OS As String
        OS = OSVersion()
        ' Keeps the text before the first dot, so "Microsoft Windows NT 6.1.7601 Service Pack 1"
        ' becomes "Microsoft Windows NT 6". If there is no dot, Left gets -1 and throws. The
        ' assignment is then skipped and the full string fails the test below.
        OS = Strings.Left(OS, InStr(OS, ".") - 1)

        If OS = "Microsoft Windows NT 6" Then
            myOS = "win 7"
            mybrowser = "Internet Explorer"
            mybrowser = getDefaultBrowser()
            ' This runs even when getDefaultBrowser throws, so the name then becomes "Internet
            ' Explorer".
            mybrowserName = mybrowser
        Else
            ' WinXP stuff
            mybrowser = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\HTTP\shell\open\command", "", "Not Found")
            ' Keeps everything through the quote that closes the path. For a command of
            ' "C:\Program Files\Mozilla Firefox\firefox.exe" -osint -url "%1", this leaves the
            ' quoted exe path. For "Not Found", no quote is found and the result is empty.
            mybrowser = Strings.Left(mybrowser, InStr(2, mybrowser, ControlChars.Quote))
            ' Takes the text after the last backslash, then the next line drops the trailing
            ' quote, giving firefox.exe. On an empty string, Mid gets length -1 and throws. That
            ' step is then skipped, the name stays empty, and Case Else picks Internet Explorer.
            mybrowserName = Strings.Right(mybrowser, Len(mybrowser) - InStrRev(mybrowser, "\"))
            mybrowserName = Mid(mybrowserName, 1, Len(mybrowserName) - 1)

            Select Case LCase(mybrowserName)
                Case "iexplore.exe"
                    mybrowserName = "Internet Explorer"
                Case "firefox.exe"
                    mybrowserName = "Mozilla Firefox"
                Case "chrome.exe"
                    mybrowserName = "Google Chrome"
                Case "opera.exe"
                    mybrowserName = "Opera"
                Case Else
                    mybrowserName = "Internet Explorer"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns the default value of the HKLM client key named by the user's choice. If either key
    ''' is missing, OpenSubKey returns Nothing and the exception reaches the caller's On Error
    ''' Resume Next, which leaves mybrowser at Internet Explorer.
    ''' </summary>
    Private Function getDefaultBrowser() As String
        Dim browser As String = String.Empty
        Using userChoiceKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Clients\StartmenuInternet")
            Dim progId As String = userChoiceKey.GetValue("").ToString()
            ' On a 64-bit process architecture the key is looked up under Wow6432Node.
            Dim browserPathKey As String = "SOFTWARE\" & IIf(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE") = "AMD64", "Wow6432Node\", "") & "Clients\StartMenuInternet\" & progId
            Using pathKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(browserPathKey)
                browser = pathKey.GetValue("").ToString()
            End Using
        End Using
        Return browser
    End Function


    Private Sub GoogleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoogleToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.google.com")
        Speak("google")
    End Sub

    Private Sub MyNotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MyNotesToolStripMenuItem.Click
        Dim filePath As String
        ' CreateDirectory does nothing if the folder already exists. The file is seeded only on
        ' first use, so notes already saved are kept.
        System.IO.Directory.CreateDirectory(DocumentsPath & "\Start")
        If Not System.IO.File.Exists(DocumentsPath & "\Start\myNotes.txt") Then
            Dim objFile As System.IO.StreamWriter
            objFile = System.IO.File.CreateText(DocumentsPath & "\Start\myNotes.txt")
            objFile.WriteLine("Any text you want!")
            objFile.Flush()
            objFile.Close()
        End If

        filePath = DocumentsPath & "\Start\myNotes.txt"
        ' The notes file always lives in Documents\Start, whatever Folder holds.
        Shell("notepad.exe " & filePath, AppWinStyle.NormalFocus)

        Speak("my notes")
    End Sub

    Private Sub NotifyIcon1_Click(sender As Object, e As EventArgs) Handles NotifyIcon1.Click
        Me.Show()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs)
        Leaf()
    End Sub
    Sub Leaf()
        ' Toggles Form2. follow places it before it is shown, so it appears beside the icon's
        ' current position.
        If Form2.Visible = False Then
            follow()
            Application.DoEvents()
            Form2.Show()
            Application.DoEvents()
        Else
            Form2.Visible = False
        End If
    End Sub
    Sub follow()
        ' Form2 sits mostly to the left of this form and just below it. With Form2.Width 200, its
        ' Left is Me.Left minus 170, and its Top is Me.Top plus 1.1 form heights.
        Form2.Left = Me.Left - 0.85 * Form2.Width
        Form2.Top = Me.Top + 1.1 * Me.Height
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
    Private Sub ToolStripFacebook_Click(sender As Object, e As EventArgs) Handles ToolStripFacebook.Click
        System.Diagnostics.Process.Start("http://www.facebook.com")
        Speak("facebook")
    End Sub

    Private Sub ToolStripTwitter_Click(sender As Object, e As EventArgs) Handles ToolStripTwitter.Click
        System.Diagnostics.Process.Start("http://www.twitter.com")
        Speak("twitter")
    End Sub
    Private Sub PapaTmenuItem_Click(sender As Object, e As EventArgs) Handles PapaTmenuItem.Click
        System.Diagnostics.Process.Start("http://www.widgetworks.example")
        Speak("widget works")
    End Sub

    Private Sub HideMenuItem_Click(sender As Object, e As EventArgs) Handles HideMenuItem.Click
        ' Only NotifyIcon1_Click shows the form again after this.
        Me.Hide()
        Speak("the start icon is now hiding in the notification area, lower, right hand corner of the screen")
    End Sub

    Private Sub lblText_Click(sender As Object, e As EventArgs) Handles lblText.Click
        Leaf()
        Speak("text")
    End Sub

    Private Sub lblText_MouseHover(sender As Object, e As EventArgs) Handles lblText.MouseHover
        lblText.Cursor = Cursors.Hand
    End Sub

    Private Sub MyBrowserMenuItem_MouseHover(sender As Object, e As EventArgs) Handles MyBrowserMenuItem.MouseHover
        On Error Resume Next
        ' The browser is detected again on each hover, so the spoken name and tooltip follow any
        ' change to the default browser.
        getMyBrowser()
        Speak(mybrowserName)
        MyBrowserMenuItem.ToolTipText = mybrowserName
    End Sub
End Class
