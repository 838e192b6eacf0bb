' One test a job of the launcher, through Form1 as the program makes and loads it. Speak's
' stand-in writes each announcement as a line to standard output, which the tests read.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit makes a new instance for each test, so every test gets a freshly shown Form1, an empty
''' output buffer and, through Dispose, a full teardown.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Collects every announced line, because the constructor points standard output here.
    ''' </summary>
    Private ReadOnly spoken As New StringWriter()
    ''' <summary>
    ''' Keeps the real standard output so that Dispose can restore it.
    ''' </summary>
    Private ReadOnly console As TextWriter = System.Console.Out
    Private ReadOnly icon As New Start.Form1()

    ''' <summary>
    ''' Output is redirected before Show, so the startup announcement lands in spoken; that is why
    ''' most expected lists begin with "this is the start program".
    ''' </summary>
    Public Sub New()
        System.Console.SetOut(spoken)
        icon.Show()
    End Sub

    ''' <summary>
    ''' The console is restored first; ToArray takes a copy because disposing a form removes it from
    ''' OpenForms while the loop is running.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        System.Console.SetOut(console)
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            form.Dispose()
        Next
    End Sub

    Private Function Said() As String()
        ' Drops empty entries, so the trailing newline of the last line adds no blank element; "a"
        ' & NewLine & "b" & NewLine gives {"a", "b"}.
        Return spoken.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Function Item(name As String) As ToolStripMenuItem
        ' Looks the item up by its Name, not its Text.
        Return icon.ContextMenuStrip.Items(name)
    End Function

    ' Raises an event as its control does, through the control's own On... method.
    Private Shared Sub Raise(target As Object, method As String, e As EventArgs)
        ' The On... methods are not public, so NonPublic is needed to find them; e becomes the
        ' single argument.
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub StartPlacesTheIconAndForm5AndAnnounces()
        Dim bounds = Screen.PrimaryScreen.Bounds
        ' On a 1920 by 1080 screen the icon sits at Left 1152 and Top 216; CInt rounds halves to
        ' even.
        Assert.Equal(CInt(0.6 * bounds.Width), icon.Left)
        Assert.Equal(CInt(0.2 * bounds.Height), icon.Top)
        Assert.Equal(Environment.UserName, Item("PersonalFolderToolStripMenuItem").Text)
        Assert.Equal("Exit Start Program", Item("ExitProgramToolStripMenuItem").Text)
        Dim form5 = Application.OpenForms.OfType(Of Start.Form5)().Single()
        Assert.True(form5.Visible)
        Assert.Equal(icon.Left, form5.Left)
        ' Form5 sits 1.5 icon heights above the icon, so an icon at Top 216 with Height 100 puts
        ' it at Top 66.
        Assert.Equal(CInt(icon.Top - 1.5 * icon.Height), form5.Top)
        Assert.Equal({"this is the start program"}, Said())
    End Sub

    <Fact>
    Public Sub DragKeepsTheGrabOffsetUntilTheButtonIsUp()
        Dim picture = icon.Controls("PictureBox1")
        Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        ' The event arguments carry 0,0, so the real cursor position drives the drag. Grabbing
        ' 20,10 inside the icon and then moving to 300,400 must give 280,390, which is the cursor
        ' minus the grab offset.
        Cursor.Position = New Point(icon.Left + 20, icon.Top + 10)
        Raise(picture, "OnMouseDown", mouse)
        Cursor.Position = New Point(300, 400)
        Raise(picture, "OnMouseMove", mouse)
        Assert.Equal(New Point(280, 390), icon.Location)
        ' After the button is up, a further move must leave the icon where it was.
        Raise(picture, "OnMouseUp", mouse)
        Cursor.Position = New Point(500, 500)
        Raise(picture, "OnMouseMove", mouse)
        Assert.Equal(New Point(280, 390), icon.Location)
    End Sub

    <Fact>
    Public Sub DoubleClickHidesTheIconAndShowsItAgain()
        Dim shown As New List(Of Boolean)
        ' Records Visible on every change, so a hide followed by a show gives {False, True}.
        AddHandler icon.VisibleChanged, Sub() shown.Add(icon.Visible)
        Raise(icon.Controls("PictureBox1"), "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({False, True}, shown)
    End Sub

    <Fact>
    Public Sub ControlPanelRunsItsProgramAndAnnounces()
        Item("ControlPanelToolStripMenuItem").PerformClick()
        Assert.Equal({"this is the start program", "control panel"}, Said())
    End Sub

    <Fact>
    Public Sub PersonalFoldersAreTheUsersOwn()
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), icon.UserPath)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), icon.DocumentsPath)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), icon.PicturesPath)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), icon.MusicPath)
    End Sub

    ' Hovers over My Browser with the given HTTP open command in the registry (Nothing: no key), then
    ' puts back what was there. Returns the item's tooltip.
    Private Function HoverWith(command As String) As String
        Const key = "HKEY_CLASSES_ROOT\HTTP\shell\open\command"
        ' GetValue gives Nothing when the key or its default value is absent, and only a found
        ' value is put back.
        Dim before = Registry.GetValue(key, "", Nothing)
        Try
            ' Passing False means no exception is thrown when the subkey is already gone.
            Registry.ClassesRoot.DeleteSubKey("HTTP\shell\open\command", False)
            If command IsNot Nothing Then Registry.SetValue(key, "", command)
            Raise(Item("MyBrowserMenuItem"), "OnMouseHover", EventArgs.Empty)
            Return Item("MyBrowserMenuItem").ToolTipText
        Finally
            Registry.ClassesRoot.DeleteSubKey("HTTP\shell\open\command", False)
            If before IsNot Nothing Then Registry.SetValue(key, "", before)
        End Try
    End Function

    <Fact>
    Public Sub MyBrowserHoverNamesTheDefaultBrowser()
        ' Only the Firefox command gives "Mozilla Firefox"; any other command, and no key at all,
        ' give "Internet Explorer". For Firefox the spoken line differs from the tooltip.
        Assert.Equal("Mozilla Firefox", HoverWith("""C:\Program Files\Mozilla Firefox\firefox.exe"" -osint -url ""%1"""))
        Assert.Equal("Internet Explorer", HoverWith("""C:\Program Files\Other\other.exe"" ""%1"""))
        Assert.Equal("Internet Explorer", HoverWith(Nothing))
        Assert.Equal({"this is the start program", "mow zilla firefox", "Internet Explorer", "Internet Explorer"}, Said())
    End Sub

    <Fact>
    Public Sub MyBrowserClickAnnounces()
        Item("MyBrowserMenuItem").PerformClick()
        Assert.Equal({"this is the start program", "my browser"}, Said())
    End Sub

    <Fact>
    Public Sub MyNotesCreatesTheNotesOnceAndAnnounces()
        ' A random folder under temp keeps the real Documents folder untouched; DocumentsPath is
        ' settable for this.
        Dim documents = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim notes = Path.Combine(documents, "Start", "myNotes.txt")
        icon.DocumentsPath = documents
        Try
            Item("MyNotesToolStripMenuItem").PerformClick()
            ' The first click creates Start\myNotes.txt with the default text and a newline; the
            ' second click must leave "mine" in place, yet it still announces.
            Assert.Equal("Any text you want!" & Environment.NewLine, File.ReadAllText(notes))
            File.WriteAllText(notes, "mine")
            Item("MyNotesToolStripMenuItem").PerformClick()
            Assert.Equal("mine", File.ReadAllText(notes))
            Assert.Equal({"this is the start program", "my notes", "my notes"}, Said())
        Finally
            ' Deletes the folder recursively even when an assertion fails.
            Directory.Delete(documents, True)
        End Try
    End Sub

    <Fact>
    Public Sub HideSendsTheIconToTheTrayAndATrayClickBringsItBack()
        Item("HideMenuItem").PerformClick()
        Assert.False(icon.Visible)
        ' Last() skips the startup line that comes first.
        Assert.Equal("the start icon is now hiding in the notification area, lower, right hand corner of the screen", Said().Last())
        ' NotifyIcon1 is not public, so reflection reads it before its click is raised.
        Raise(GetType(Start.Form1).GetProperty("NotifyIcon1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(icon), "OnClick", EventArgs.Empty)
        Assert.True(icon.Visible)
    End Sub

    <Fact>
    Public Sub TextShowsForm2BelowLeftOfTheIconThenHidesIt()
        Dim label = icon.Controls("lblText")
        Raise(label, "OnClick", EventArgs.Empty)
        Dim form2 = Application.OpenForms.OfType(Of Start.Form2)().Single()
        Assert.True(form2.Visible)
        ' With icon Left 1152 and a Form2 width of 300, Left is 897; with icon Top 216 and Height
        ' 100, Top is 326.
        Assert.Equal(CInt(icon.Left - 0.85 * form2.Width), form2.Left)
        Assert.Equal(CInt(icon.Top + 1.1 * icon.Height), form2.Top)
        ' The second click hides Form2 again, and each click announces "text".
        Raise(label, "OnClick", EventArgs.Empty)
        Assert.False(form2.Visible)
        Assert.Equal({"this is the start program", "text", "text"}, Said())
        Raise(label, "OnMouseHover", EventArgs.Empty)
        Assert.Equal(Cursors.Hand, label.Cursor)
    End Sub

    <Fact>
    Public Sub ExitClosesEveryForm()
        ' Form2 is opened first, and Form5 has been open since startup, so Exit must close more
        ' than the icon.
        Raise(icon.Controls("lblText"), "OnClick", EventArgs.Empty)
        Item("ExitProgramToolStripMenuItem").PerformClick()
        Assert.True(icon.IsDisposed)
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
