<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ComputerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ControlPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PersonalFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DocumentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PicturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MusicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MyBrowserMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripFacebook = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripTwitter = New System.Windows.Forms.ToolStripMenuItem
        Me.PapaTmenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MyNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.HideMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.lblText = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 59)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputerToolStripMenuItem, Me.ControlPanelToolStripMenuItem, Me.PersonalFolderToolStripMenuItem, Me.DocumentsToolStripMenuItem, Me.PicturesToolStripMenuItem, Me.MusicToolStripMenuItem, Me.MyBrowserMenuItem, Me.GoogleToolStripMenuItem, Me.ToolStripFacebook, Me.ToolStripTwitter, Me.PapaTmenuItem, Me.ToolStripSeparator3, Me.MyNotesToolStripMenuItem, Me.ToolStripSeparator2, Me.HideMenuItem, Me.ExitProgramToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(180, 346)
        '
        'ComputerToolStripMenuItem
        '
        Me.ComputerToolStripMenuItem.Name = "ComputerToolStripMenuItem"
        Me.ComputerToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ComputerToolStripMenuItem.Text = "Computer"
        '
        'ControlPanelToolStripMenuItem
        '
        Me.ControlPanelToolStripMenuItem.Name = "ControlPanelToolStripMenuItem"
        Me.ControlPanelToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ControlPanelToolStripMenuItem.Text = "Control Panel"
        '
        'PersonalFolderToolStripMenuItem
        '
        Me.PersonalFolderToolStripMenuItem.Name = "PersonalFolderToolStripMenuItem"
        Me.PersonalFolderToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PersonalFolderToolStripMenuItem.Text = "My Personal Folder"
        '
        'DocumentsToolStripMenuItem
        '
        Me.DocumentsToolStripMenuItem.Name = "DocumentsToolStripMenuItem"
        Me.DocumentsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DocumentsToolStripMenuItem.Text = "Documents"
        '
        'PicturesToolStripMenuItem
        '
        Me.PicturesToolStripMenuItem.Name = "PicturesToolStripMenuItem"
        Me.PicturesToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PicturesToolStripMenuItem.Text = "Pictures"
        '
        'MusicToolStripMenuItem
        '
        Me.MusicToolStripMenuItem.Name = "MusicToolStripMenuItem"
        Me.MusicToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.MusicToolStripMenuItem.Text = "Music"
        '
        'MyBrowserMenuItem
        '
        Me.MyBrowserMenuItem.Name = "MyBrowserMenuItem"
        Me.MyBrowserMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.MyBrowserMenuItem.Text = "My Browser"
        '
        'GoogleToolStripMenuItem
        '
        Me.GoogleToolStripMenuItem.Name = "GoogleToolStripMenuItem"
        Me.GoogleToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.GoogleToolStripMenuItem.Text = "Google"
        '
        'ToolStripFacebook
        '
        Me.ToolStripFacebook.Name = "ToolStripFacebook"
        Me.ToolStripFacebook.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripFacebook.Text = "Facebook"
        '
        'ToolStripTwitter
        '
        Me.ToolStripTwitter.Name = "ToolStripTwitter"
        Me.ToolStripTwitter.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripTwitter.Text = "Twitter"
        '
        'PapaTmenuItem
        '
        Me.PapaTmenuItem.Name = "PapaTmenuItem"
        Me.PapaTmenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PapaTmenuItem.Text = "Widgetworks.example"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(176, 6)
        '
        'MyNotesToolStripMenuItem
        '
        Me.MyNotesToolStripMenuItem.Name = "MyNotesToolStripMenuItem"
        Me.MyNotesToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.MyNotesToolStripMenuItem.Text = "My Notes"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(176, 6)
        '
        'HideMenuItem
        '
        Me.HideMenuItem.Name = "HideMenuItem"
        Me.HideMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.HideMenuItem.Text = "Hide Start"
        '
        'ExitProgramToolStripMenuItem
        '
        Me.ExitProgramToolStripMenuItem.Name = "ExitProgramToolStripMenuItem"
        Me.ExitProgramToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ExitProgramToolStripMenuItem.Text = "End Start Program"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Show Start"
        Me.NotifyIcon1.Visible = True
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblText.Location = New System.Drawing.Point(6, 48)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(35, 13)
        Me.lblText.TabIndex = 1
        Me.lblText.Text = "TEXT"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.YellowGreen
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(67, 65)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Start"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.White
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ComputerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyBrowserMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MusicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoogleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripFacebook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTwitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PapaTmenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents PersonalFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
