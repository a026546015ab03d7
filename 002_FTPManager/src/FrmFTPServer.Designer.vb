<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFTPServer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFTPServer))
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.Button4 = New System.Windows.Forms.Button
        Me.LstQueue = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.LabFolderWeb = New System.Windows.Forms.Label
        Me.LabFolderPC = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSLLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSLByte = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadQueueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveQueueInformationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator
        Me.ClearQueueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.DefaultQueueForMovieCollectionUploadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetQueueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetQueueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultQueueForMovieCollectionUpload2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadQueueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetQueueToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultQueueForMovieCollectionUpload3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadQueueToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetQueueToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TSTBHost = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.TSTBUser = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.TSTBPass = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBConnect = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TimerError = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader6})
        Me.ListView1.ForeColor = System.Drawing.Color.Navy
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(421, 77)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(319, 290)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "FileName"
        Me.ColumnHeader1.Width = 152
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Size"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "FileType"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Date"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Attributes"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder1.ico")
        Me.ImageList1.Images.SetKeyName(1, "nuovo.ICO")
        Me.ImageList1.Images.SetKeyName(2, "harddisk2.ico")
        Me.ImageList1.Images.SetKeyName(3, "Arrow_right_2.ico")
        Me.ImageList1.Images.SetKeyName(4, "Arrow_left_2.ico")
        Me.ImageList1.Images.SetKeyName(5, "delete2.ico")
        Me.ImageList1.Images.SetKeyName(6, "folder.ico")
        Me.ImageList1.Images.SetKeyName(7, "folder55.ico")
        '
        'ListView2
        '
        Me.ListView2.AllowDrop = True
        Me.ListView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListView2.LargeImageList = Me.ImageList1
        Me.ListView2.Location = New System.Drawing.Point(6, 77)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(319, 290)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 2
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "FileName"
        Me.ColumnHeader5.Width = 152
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Size"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "FileType"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Date"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Attributes"
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(331, 77)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 24)
        Me.Button4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button4, "Upload File")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'LstQueue
        '
        Me.LstQueue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LstQueue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12})
        Me.LstQueue.LargeImageList = Me.ImageList1
        Me.LstQueue.Location = New System.Drawing.Point(6, 394)
        Me.LstQueue.Name = "LstQueue"
        Me.LstQueue.Size = New System.Drawing.Size(734, 92)
        Me.LstQueue.SmallImageList = Me.ImageList1
        Me.LstQueue.TabIndex = 4
        Me.LstQueue.UseCompatibleStateImageBehavior = False
        Me.LstQueue.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Source File"
        Me.ColumnHeader11.Width = 357
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Destination File"
        Me.ColumnHeader12.Width = 333
        '
        'LabFolderWeb
        '
        Me.LabFolderWeb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFolderWeb.ForeColor = System.Drawing.Color.Navy
        Me.LabFolderWeb.Location = New System.Drawing.Point(418, 55)
        Me.LabFolderWeb.Name = "LabFolderWeb"
        Me.LabFolderWeb.Size = New System.Drawing.Size(322, 19)
        Me.LabFolderWeb.TabIndex = 5
        '
        'LabFolderPC
        '
        Me.LabFolderPC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFolderPC.ForeColor = System.Drawing.Color.Navy
        Me.LabFolderPC.Location = New System.Drawing.Point(3, 55)
        Me.LabFolderPC.Name = "LabFolderPC"
        Me.LabFolderPC.Size = New System.Drawing.Size(322, 19)
        Me.LabFolderPC.TabIndex = 5
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(331, 107)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(83, 24)
        Me.Button5.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button5, "Download a File (Only Files, not entire folders)")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.Location = New System.Drawing.Point(331, 313)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(83, 54)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Process Queue"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Button6, "Process Queue")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1, Me.TSLLabel, Me.TSLByte})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 492)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(748, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Image = CType(resources.GetObject("ToolStripStatusLabel1.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(127, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Visible = False
        '
        'TSLLabel
        '
        Me.TSLLabel.Image = CType(resources.GetObject("TSLLabel.Image"), System.Drawing.Image)
        Me.TSLLabel.Name = "TSLLabel"
        Me.TSLLabel.Size = New System.Drawing.Size(106, 17)
        Me.TSLLabel.Text = "Ready to Start..."
        '
        'TSLByte
        '
        Me.TSLByte.Name = "TSLByte"
        Me.TSLByte.Size = New System.Drawing.Size(0, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(748, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadQueueToolStripMenuItem, Me.SaveQueueInformationsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'LoadQueueToolStripMenuItem
        '
        Me.LoadQueueToolStripMenuItem.Image = CType(resources.GetObject("LoadQueueToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoadQueueToolStripMenuItem.Name = "LoadQueueToolStripMenuItem"
        Me.LoadQueueToolStripMenuItem.Size = New System.Drawing.Size(341, 22)
        Me.LoadQueueToolStripMenuItem.Text = "Load Queue"
        '
        'SaveQueueInformationsToolStripMenuItem
        '
        Me.SaveQueueInformationsToolStripMenuItem.Image = CType(resources.GetObject("SaveQueueInformationsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveQueueInformationsToolStripMenuItem.Name = "SaveQueueInformationsToolStripMenuItem"
        Me.SaveQueueInformationsToolStripMenuItem.Size = New System.Drawing.Size(341, 22)
        Me.SaveQueueInformationsToolStripMenuItem.Text = "Save Queue (For quick Update your online Collection)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(338, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(341, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ClearQueueToolStripMenuItem, Me.ToolStripMenuItem2, Me.DefaultQueueForMovieCollectionUploadToolStripMenuItem, Me.DefaultQueueForMovieCollectionUpload2ToolStripMenuItem, Me.DefaultQueueForMovieCollectionUpload3ToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.ToolsToolStripMenuItem.Text = "&Queue"
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CustomizeToolStripMenuItem.Text = "Process Queue"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(302, 6)
        '
        'ClearQueueToolStripMenuItem
        '
        Me.ClearQueueToolStripMenuItem.Name = "ClearQueueToolStripMenuItem"
        Me.ClearQueueToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ClearQueueToolStripMenuItem.Text = "Clear Queue"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(302, 6)
        '
        'DefaultQueueForMovieCollectionUploadToolStripMenuItem
        '
        Me.DefaultQueueForMovieCollectionUploadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetQueueToolStripMenuItem, Me.SetQueueToolStripMenuItem1})
        Me.DefaultQueueForMovieCollectionUploadToolStripMenuItem.Name = "DefaultQueueForMovieCollectionUploadToolStripMenuItem"
        Me.DefaultQueueForMovieCollectionUploadToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.DefaultQueueForMovieCollectionUploadToolStripMenuItem.Text = "Default Queue for Movie Collection Upload (1)"
        '
        'SetQueueToolStripMenuItem
        '
        Me.SetQueueToolStripMenuItem.Name = "SetQueueToolStripMenuItem"
        Me.SetQueueToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SetQueueToolStripMenuItem.Text = "Load Queue"
        '
        'SetQueueToolStripMenuItem1
        '
        Me.SetQueueToolStripMenuItem1.Name = "SetQueueToolStripMenuItem1"
        Me.SetQueueToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.SetQueueToolStripMenuItem1.Text = "Set Queue"
        '
        'DefaultQueueForMovieCollectionUpload2ToolStripMenuItem
        '
        Me.DefaultQueueForMovieCollectionUpload2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadQueueToolStripMenuItem1, Me.SetQueueToolStripMenuItem2})
        Me.DefaultQueueForMovieCollectionUpload2ToolStripMenuItem.Name = "DefaultQueueForMovieCollectionUpload2ToolStripMenuItem"
        Me.DefaultQueueForMovieCollectionUpload2ToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.DefaultQueueForMovieCollectionUpload2ToolStripMenuItem.Text = "Default Queue for Movie Collection Upload (2)"
        '
        'LoadQueueToolStripMenuItem1
        '
        Me.LoadQueueToolStripMenuItem1.Name = "LoadQueueToolStripMenuItem1"
        Me.LoadQueueToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.LoadQueueToolStripMenuItem1.Text = "Load Queue"
        '
        'SetQueueToolStripMenuItem2
        '
        Me.SetQueueToolStripMenuItem2.Name = "SetQueueToolStripMenuItem2"
        Me.SetQueueToolStripMenuItem2.Size = New System.Drawing.Size(143, 22)
        Me.SetQueueToolStripMenuItem2.Text = "Set Queue"
        '
        'DefaultQueueForMovieCollectionUpload3ToolStripMenuItem
        '
        Me.DefaultQueueForMovieCollectionUpload3ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadQueueToolStripMenuItem2, Me.SetQueueToolStripMenuItem3})
        Me.DefaultQueueForMovieCollectionUpload3ToolStripMenuItem.Name = "DefaultQueueForMovieCollectionUpload3ToolStripMenuItem"
        Me.DefaultQueueForMovieCollectionUpload3ToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.DefaultQueueForMovieCollectionUpload3ToolStripMenuItem.Text = "Default Queue for Movie Collection Upload (3)"
        '
        'LoadQueueToolStripMenuItem2
        '
        Me.LoadQueueToolStripMenuItem2.Name = "LoadQueueToolStripMenuItem2"
        Me.LoadQueueToolStripMenuItem2.Size = New System.Drawing.Size(143, 22)
        Me.LoadQueueToolStripMenuItem2.Text = "Load Queue"
        '
        'SetQueueToolStripMenuItem3
        '
        Me.SetQueueToolStripMenuItem3.Name = "SetQueueToolStripMenuItem3"
        Me.SetQueueToolStripMenuItem3.Size = New System.Drawing.Size(143, 22)
        Me.SetQueueToolStripMenuItem3.Text = "Set Queue"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Enabled = False
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(126, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.TSTBHost, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.TSTBUser, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.TSTBPass, Me.ToolStripSeparator3, Me.TSBConnect})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(748, 25)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripLabel1.Text = "Address:"
        '
        'TSTBHost
        '
        Me.TSTBHost.Name = "TSTBHost"
        Me.TSTBHost.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripLabel2.Text = "Username:"
        '
        'TSTBUser
        '
        Me.TSTBUser.Name = "TSTBUser"
        Me.TSTBUser.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(57, 22)
        Me.ToolStripLabel3.Text = "Password:"
        '
        'TSTBPass
        '
        Me.TSTBPass.Name = "TSTBPass"
        Me.TSTBPass.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TSBConnect
        '
        Me.TSBConnect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSBConnect.Image = CType(resources.GetObject("TSBConnect.Image"), System.Drawing.Image)
        Me.TSBConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBConnect.Name = "TSBConnect"
        Me.TSBConnect.Size = New System.Drawing.Size(107, 22)
        Me.TSBConnect.Text = "Quick Connect"
        Me.TSBConnect.ToolTipText = "Quick Connect to FTP"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(331, 215)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 22)
        Me.Button1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button1, "Delete Files")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(331, 185)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 24)
        Me.Button2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button2, "Create a New Folder")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(7, 376)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Queue:"
        '
        'TimerError
        '
        Me.TimerError.Interval = 4000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FrmFTPServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 514)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.LabFolderPC)
        Me.Controls.Add(Me.LabFolderWeb)
        Me.Controls.Add(Me.LstQueue)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.ListView1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "FrmFTPServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eXtreme Movie Manager - FTP Manager"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LstQueue As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabFolderWeb As System.Windows.Forms.Label
    Friend WithEvents LabFolderPC As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSLLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSTBHost As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSTBUser As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSTBPass As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSLByte As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveQueueInformationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerError As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultQueueForMovieCollectionUploadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetQueueToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultQueueForMovieCollectionUpload2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadQueueToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetQueueToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultQueueForMovieCollectionUpload3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadQueueToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetQueueToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

End Class
