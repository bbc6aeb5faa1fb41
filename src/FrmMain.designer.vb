<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits FormMain

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.chkEject = New System.Windows.Forms.CheckBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.pgbCD = New System.Windows.Forms.ProgressBar
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdBurn = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BrowseFolderToAddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CreateCDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateCDDirectlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EraseCDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CleanAudioDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenInWindowsExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowProgramFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.cmdReadCD = New System.Windows.Forms.Button
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher
        Me.MenuStrip1.SuspendLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkEject
        '
        Me.chkEject.Location = New System.Drawing.Point(39, 259)
        Me.chkEject.Name = "chkEject"
        Me.chkEject.Size = New System.Drawing.Size(160, 24)
        Me.chkEject.TabIndex = 4
        Me.chkEject.Text = "Eject after burning"
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(10, 44)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(518, 188)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'pgbCD
        '
        Me.pgbCD.Location = New System.Drawing.Point(0, 338)
        Me.pgbCD.Name = "pgbCD"
        Me.pgbCD.Size = New System.Drawing.Size(537, 19)
        Me.pgbCD.TabIndex = 9
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(410, 17)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(116, 23)
        Me.cmdAdd.TabIndex = 5
        Me.cmdAdd.Text = "Add..."
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(417, 312)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(109, 23)
        Me.cmdRemove.TabIndex = 8
        Me.cmdRemove.Text = "Remove"
        '
        'cmdBurn
        '
        Me.cmdBurn.Location = New System.Drawing.Point(39, 307)
        Me.cmdBurn.Name = "cmdBurn"
        Me.cmdBurn.Size = New System.Drawing.Size(160, 28)
        Me.cmdBurn.TabIndex = 7
        Me.cmdBurn.Text = "Create CD"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(536, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.BrowseFolderToAddToolStripMenuItem, Me.AddFilesToolStripMenuItem, Me.ToolStripSeparator3, Me.CreateCDToolStripMenuItem, Me.CreateCDDirectlyToolStripMenuItem, Me.EraseCDToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'BrowseFolderToAddToolStripMenuItem
        '
        Me.BrowseFolderToAddToolStripMenuItem.Name = "BrowseFolderToAddToolStripMenuItem"
        Me.BrowseFolderToAddToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.BrowseFolderToAddToolStripMenuItem.Text = "Browse Folder To Add"
        '
        'AddFilesToolStripMenuItem
        '
        Me.AddFilesToolStripMenuItem.Name = "AddFilesToolStripMenuItem"
        Me.AddFilesToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.AddFilesToolStripMenuItem.Text = "Browse Files To Add"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(215, 6)
        '
        'CreateCDToolStripMenuItem
        '
        Me.CreateCDToolStripMenuItem.Name = "CreateCDToolStripMenuItem"
        Me.CreateCDToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.CreateCDToolStripMenuItem.Text = "Create CD"
        '
        'CreateCDDirectlyToolStripMenuItem
        '
        Me.CreateCDDirectlyToolStripMenuItem.Name = "CreateCDDirectlyToolStripMenuItem"
        Me.CreateCDDirectlyToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.CreateCDDirectlyToolStripMenuItem.Text = "Create CD Directly"
        '
        'EraseCDToolStripMenuItem
        '
        Me.EraseCDToolStripMenuItem.Name = "EraseCDToolStripMenuItem"
        Me.EraseCDToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.EraseCDToolStripMenuItem.Text = "Erase Rewriteable CD/DVD"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(215, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CleanAudioDirectoryToolStripMenuItem, Me.OpenInWindowsExplorerToolStripMenuItem, Me.ToolStripSeparator6, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator2, Me.ShowProgramFolderToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripSeparator7})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(30, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'CleanAudioDirectoryToolStripMenuItem
        '
        Me.CleanAudioDirectoryToolStripMenuItem.Name = "CleanAudioDirectoryToolStripMenuItem"
        Me.CleanAudioDirectoryToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CleanAudioDirectoryToolStripMenuItem.Text = "Clean Audio Directory"
        '
        'OpenInWindowsExplorerToolStripMenuItem
        '
        Me.OpenInWindowsExplorerToolStripMenuItem.Name = "OpenInWindowsExplorerToolStripMenuItem"
        Me.OpenInWindowsExplorerToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.OpenInWindowsExplorerToolStripMenuItem.Text = "Open in Windows Explorer"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(187, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'ShowProgramFolderToolStripMenuItem
        '
        Me.ShowProgramFolderToolStripMenuItem.Name = "ShowProgramFolderToolStripMenuItem"
        Me.ShowProgramFolderToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ShowProgramFolderToolStripMenuItem.Text = "Show Program Folder"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(187, 6)
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(258, 314)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(37, 21)
        Me.txtPath.TabIndex = 18
        Me.txtPath.Visible = False
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(302, 312)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(109, 23)
        Me.cmdOpen.TabIndex = 19
        Me.cmdOpen.Text = "Open File Location"
        '
        'cmdReadCD
        '
        Me.cmdReadCD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdReadCD.Location = New System.Drawing.Point(39, 272)
        Me.cmdReadCD.Name = "cmdReadCD"
        Me.cmdReadCD.Size = New System.Drawing.Size(160, 26)
        Me.cmdReadCD.TabIndex = 21
        Me.cmdReadCD.Text = "Read CD"
        '
        'FolderBrowserDialog2
        '
        Me.FolderBrowserDialog2.Description = "Folder where to put the images"
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'FrmMain
        '
        Me.AcceptButton = Me.cmdBurn
        Me.ClientSize = New System.Drawing.Size(536, 357)
        Me.Controls.Add(Me.cmdReadCD)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdBurn)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.pgbCD)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.chkEject)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(0, 321)
        Me.Name = "FrmMain"
        Me.Text = "Dalrevex WaveBurner"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pgbCD As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdBurn As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CleanAudioDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdReadCD As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ShowProgramFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateCDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EraseCDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateCDDirectlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInWindowsExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowseFolderToAddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

End Class
