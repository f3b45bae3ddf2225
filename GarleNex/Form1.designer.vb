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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.pnlControlBar = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.controlMinimise = New System.Windows.Forms.Button
        Me.controlClose = New System.Windows.Forms.Button
        Me.lblApplicationName = New System.Windows.Forms.Label
        Me.pnlToolBar = New System.Windows.Forms.Panel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHomeState = New System.Windows.Forms.ToolStripComboBox
        Me.MenuAddFileToList = New System.Windows.Forms.ToolStripMenuItem
        Me.splitterBase = New System.Windows.Forms.SplitContainer
        Me.splitFileLocations = New System.Windows.Forms.SplitContainer
        Me.lsvLocalFiles = New System.Windows.Forms.ListView
        Me.clmImage = New System.Windows.Forms.ColumnHeader
        Me.clmName = New System.Windows.Forms.ColumnHeader
        Me.clmType = New System.Windows.Forms.ColumnHeader
        Me.clmSize = New System.Windows.Forms.ColumnHeader
        Me.cmsLocalFiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPlayVideo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsLocalSplitRefreshDelete = New System.Windows.Forms.ToolStripSeparator
        Me.cmsLocalrefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsLocalDeleteFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmsLocalProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.FileThumbnails = New System.Windows.Forms.ImageList(Me.components)
        Me.pgbLocalFreeVisualID = New System.Windows.Forms.ProgressBar
        Me.txtLocalInformationBar = New System.Windows.Forms.TextBox
        Me.lsvPSPFiles = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.cmsPSPFiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPSPPlay = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmsPSPRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsPSPDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmsPSPProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.pgbPSPFreeVisualID = New System.Windows.Forms.ProgressBar
        Me.txtPSPInformationBar = New System.Windows.Forms.TextBox
        Me.grpAspect = New System.Windows.Forms.GroupBox
        Me.rdb169 = New System.Windows.Forms.RadioButton
        Me.rdb43 = New System.Windows.Forms.RadioButton
        Me.grpAudio = New System.Windows.Forms.GroupBox
        Me.cbxBitRate = New System.Windows.Forms.ComboBox
        Me.rdb44khz = New System.Windows.Forms.RadioButton
        Me.rdb22Khz = New System.Windows.Forms.RadioButton
        Me.grpFrameRate = New System.Windows.Forms.GroupBox
        Me.rdb30FPS = New System.Windows.Forms.RadioButton
        Me.rdbFPS15 = New System.Windows.Forms.RadioButton
        Me.grpQuality = New System.Windows.Forms.GroupBox
        Me.rdbVeryHigh = New System.Windows.Forms.RadioButton
        Me.rdbHigh = New System.Windows.Forms.RadioButton
        Me.rdbMedium = New System.Windows.Forms.RadioButton
        Me.rdbLow = New System.Windows.Forms.RadioButton
        Me.grpRes = New System.Windows.Forms.GroupBox
        Me.rdbRes480 = New System.Windows.Forms.RadioButton
        Me.rdbRes320 = New System.Windows.Forms.RadioButton
        Me.cbxCopyToPSPOnDone = New System.Windows.Forms.CheckBox
        Me.btnConvert = New System.Windows.Forms.Button
        Me.pnlConverting = New System.Windows.Forms.Panel
        Me.btnCancelConvert = New System.Windows.Forms.Button
        Me.txtConsole = New System.Windows.Forms.TextBox
        Me.pgbActive = New System.Windows.Forms.ProgressBar
        Me.btnCopyToPSP = New System.Windows.Forms.Button
        Me.btnCopyToPC = New System.Windows.Forms.Button
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgAddVideo = New System.Windows.Forms.OpenFileDialog
        Me.Version = New System.Windows.Forms.Label
        Me.TmrCurrentProgress = New System.Windows.Forms.Timer(Me.components)
        Me.pnlWelcome = New System.Windows.Forms.Panel
        Me.btnLater = New System.Windows.Forms.Button
        Me.btnDone = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtPSPVideoLocation = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.dlgGetPSPVideoDir = New System.Windows.Forms.FolderBrowserDialog
        Me.pnlControlBar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlToolBar.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.splitterBase.Panel1.SuspendLayout()
        Me.splitterBase.Panel2.SuspendLayout()
        Me.splitterBase.SuspendLayout()
        Me.splitFileLocations.Panel1.SuspendLayout()
        Me.splitFileLocations.Panel2.SuspendLayout()
        Me.splitFileLocations.SuspendLayout()
        Me.cmsLocalFiles.SuspendLayout()
        Me.cmsPSPFiles.SuspendLayout()
        Me.grpAspect.SuspendLayout()
        Me.grpAudio.SuspendLayout()
        Me.grpFrameRate.SuspendLayout()
        Me.grpQuality.SuspendLayout()
        Me.grpRes.SuspendLayout()
        Me.pnlConverting.SuspendLayout()
        Me.pnlWelcome.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControlBar
        '
        Me.pnlControlBar.BackColor = System.Drawing.Color.Transparent
        Me.pnlControlBar.BackgroundImage = CType(resources.GetObject("pnlControlBar.BackgroundImage"), System.Drawing.Image)
        Me.pnlControlBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlControlBar.Controls.Add(Me.PictureBox1)
        Me.pnlControlBar.Controls.Add(Me.controlMinimise)
        Me.pnlControlBar.Controls.Add(Me.controlClose)
        Me.pnlControlBar.Controls.Add(Me.lblApplicationName)
        Me.pnlControlBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlControlBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlControlBar.Name = "pnlControlBar"
        Me.pnlControlBar.Size = New System.Drawing.Size(800, 30)
        Me.pnlControlBar.TabIndex = 999
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'controlMinimise
        '
        Me.controlMinimise.Cursor = System.Windows.Forms.Cursors.Hand
        Me.controlMinimise.Dock = System.Windows.Forms.DockStyle.Right
        Me.controlMinimise.FlatAppearance.BorderSize = 0
        Me.controlMinimise.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.controlMinimise.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.controlMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.controlMinimise.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.controlMinimise.ForeColor = System.Drawing.Color.White
        Me.controlMinimise.Location = New System.Drawing.Point(742, 0)
        Me.controlMinimise.Margin = New System.Windows.Forms.Padding(0)
        Me.controlMinimise.Name = "controlMinimise"
        Me.controlMinimise.Size = New System.Drawing.Size(25, 30)
        Me.controlMinimise.TabIndex = 4
        Me.controlMinimise.Text = "_"
        Me.controlMinimise.UseVisualStyleBackColor = True
        '
        'controlClose
        '
        Me.controlClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.controlClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.controlClose.FlatAppearance.BorderSize = 0
        Me.controlClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.controlClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.controlClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.controlClose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.controlClose.ForeColor = System.Drawing.Color.White
        Me.controlClose.Location = New System.Drawing.Point(767, 0)
        Me.controlClose.Margin = New System.Windows.Forms.Padding(0)
        Me.controlClose.Name = "controlClose"
        Me.controlClose.Size = New System.Drawing.Size(33, 30)
        Me.controlClose.TabIndex = 0
        Me.controlClose.Text = "x"
        Me.controlClose.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.controlClose.UseVisualStyleBackColor = True
        '
        'lblApplicationName
        '
        Me.lblApplicationName.AutoSize = True
        Me.lblApplicationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationName.ForeColor = System.Drawing.Color.White
        Me.lblApplicationName.Location = New System.Drawing.Point(34, 9)
        Me.lblApplicationName.Name = "lblApplicationName"
        Me.lblApplicationName.Size = New System.Drawing.Size(204, 13)
        Me.lblApplicationName.TabIndex = 0
        Me.lblApplicationName.Text = "Welmeria PSP Video Converter V1.1"
        '
        'pnlToolBar
        '
        Me.pnlToolBar.BackColor = System.Drawing.Color.Transparent
        Me.pnlToolBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlToolBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlToolBar.Controls.Add(Me.MenuStrip1)
        Me.pnlToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolBar.Location = New System.Drawing.Point(0, 30)
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Size = New System.Drawing.Size(800, 31)
        Me.pnlToolBar.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuQuit, Me.MenuOptions, Me.MenuAbout, Me.menuHomeState, Me.MenuAddFileToList})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(2)
        Me.MenuStrip1.Size = New System.Drawing.Size(798, 29)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MainMenu"
        '
        'MenuQuit
        '
        Me.MenuQuit.ForeColor = System.Drawing.Color.White
        Me.MenuQuit.Name = "MenuQuit"
        Me.MenuQuit.Size = New System.Drawing.Size(42, 25)
        Me.MenuQuit.Text = "Quit"
        '
        'MenuOptions
        '
        Me.MenuOptions.ForeColor = System.Drawing.Color.White
        Me.MenuOptions.Name = "MenuOptions"
        Me.MenuOptions.Size = New System.Drawing.Size(61, 25)
        Me.MenuOptions.Text = "Options"
        '
        'MenuAbout
        '
        Me.MenuAbout.ForeColor = System.Drawing.Color.White
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.Size = New System.Drawing.Size(52, 25)
        Me.MenuAbout.Text = "About"
        '
        'menuHomeState
        '
        Me.menuHomeState.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuHomeState.AutoSize = False
        Me.menuHomeState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.menuHomeState.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.menuHomeState.Items.AddRange(New Object() {"Convert Files", "Previously Converted Files"})
        Me.menuHomeState.Name = "menuHomeState"
        Me.menuHomeState.Size = New System.Drawing.Size(175, 23)
        '
        'MenuAddFileToList
        '
        Me.MenuAddFileToList.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuAddFileToList.ForeColor = System.Drawing.Color.White
        Me.MenuAddFileToList.Name = "MenuAddFileToList"
        Me.MenuAddFileToList.Size = New System.Drawing.Size(133, 25)
        Me.MenuAddFileToList.Text = "Add Video to Convert"
        '
        'splitterBase
        '
        Me.splitterBase.BackColor = System.Drawing.Color.Transparent
        Me.splitterBase.IsSplitterFixed = True
        Me.splitterBase.Location = New System.Drawing.Point(8, 67)
        Me.splitterBase.Name = "splitterBase"
        Me.splitterBase.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitterBase.Panel1
        '
        Me.splitterBase.Panel1.Controls.Add(Me.splitFileLocations)
        '
        'splitterBase.Panel2
        '
        Me.splitterBase.Panel2.Controls.Add(Me.grpAspect)
        Me.splitterBase.Panel2.Controls.Add(Me.grpAudio)
        Me.splitterBase.Panel2.Controls.Add(Me.grpFrameRate)
        Me.splitterBase.Panel2.Controls.Add(Me.grpQuality)
        Me.splitterBase.Panel2.Controls.Add(Me.grpRes)
        Me.splitterBase.Panel2.Controls.Add(Me.cbxCopyToPSPOnDone)
        Me.splitterBase.Panel2.Controls.Add(Me.btnConvert)
        Me.splitterBase.Size = New System.Drawing.Size(784, 505)
        Me.splitterBase.SplitterDistance = 429
        Me.splitterBase.TabIndex = 2
        '
        'splitFileLocations
        '
        Me.splitFileLocations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitFileLocations.IsSplitterFixed = True
        Me.splitFileLocations.Location = New System.Drawing.Point(0, 0)
        Me.splitFileLocations.Name = "splitFileLocations"
        '
        'splitFileLocations.Panel1
        '
        Me.splitFileLocations.Panel1.Controls.Add(Me.lsvLocalFiles)
        Me.splitFileLocations.Panel1.Controls.Add(Me.pgbLocalFreeVisualID)
        Me.splitFileLocations.Panel1.Controls.Add(Me.txtLocalInformationBar)
        '
        'splitFileLocations.Panel2
        '
        Me.splitFileLocations.Panel2.Controls.Add(Me.lsvPSPFiles)
        Me.splitFileLocations.Panel2.Controls.Add(Me.pgbPSPFreeVisualID)
        Me.splitFileLocations.Panel2.Controls.Add(Me.txtPSPInformationBar)
        Me.splitFileLocations.Size = New System.Drawing.Size(784, 429)
        Me.splitFileLocations.SplitterDistance = 384
        Me.splitFileLocations.SplitterWidth = 30
        Me.splitFileLocations.TabIndex = 0
        '
        'lsvLocalFiles
        '
        Me.lsvLocalFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lsvLocalFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmImage, Me.clmName, Me.clmType, Me.clmSize})
        Me.lsvLocalFiles.ContextMenuStrip = Me.cmsLocalFiles
        Me.lsvLocalFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvLocalFiles.FullRowSelect = True
        Me.lsvLocalFiles.HideSelection = False
        Me.lsvLocalFiles.LargeImageList = Me.FileThumbnails
        Me.lsvLocalFiles.Location = New System.Drawing.Point(0, 30)
        Me.lsvLocalFiles.Name = "lsvLocalFiles"
        Me.lsvLocalFiles.ShowGroups = False
        Me.lsvLocalFiles.Size = New System.Drawing.Size(384, 399)
        Me.lsvLocalFiles.SmallImageList = Me.FileThumbnails
        Me.lsvLocalFiles.TabIndex = 11
        Me.lsvLocalFiles.TileSize = New System.Drawing.Size(400, 100)
        Me.lsvLocalFiles.UseCompatibleStateImageBehavior = False
        Me.lsvLocalFiles.View = System.Windows.Forms.View.Details
        '
        'clmImage
        '
        Me.clmImage.Text = ""
        Me.clmImage.Width = 100
        '
        'clmName
        '
        Me.clmName.Text = "File Name"
        Me.clmName.Width = 366
        '
        'clmType
        '
        Me.clmType.Text = "File Type"
        Me.clmType.Width = 76
        '
        'clmSize
        '
        Me.clmSize.Text = "File Size"
        Me.clmSize.Width = 74
        '
        'cmsLocalFiles
        '
        Me.cmsLocalFiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPlayVideo, Me.cmsLocalSplitRefreshDelete, Me.cmsLocalrefresh, Me.cmsLocalDeleteFiles, Me.ToolStripSeparator2, Me.cmsLocalProperties})
        Me.cmsLocalFiles.Name = "cmsLocalFiles"
        Me.cmsLocalFiles.Size = New System.Drawing.Size(182, 104)
        '
        'cmsPlayVideo
        '
        Me.cmsPlayVideo.Name = "cmsPlayVideo"
        Me.cmsPlayVideo.Size = New System.Drawing.Size(181, 22)
        Me.cmsPlayVideo.Text = "Play Video"
        '
        'cmsLocalSplitRefreshDelete
        '
        Me.cmsLocalSplitRefreshDelete.Name = "cmsLocalSplitRefreshDelete"
        Me.cmsLocalSplitRefreshDelete.Size = New System.Drawing.Size(178, 6)
        Me.cmsLocalSplitRefreshDelete.Visible = False
        '
        'cmsLocalrefresh
        '
        Me.cmsLocalrefresh.Name = "cmsLocalrefresh"
        Me.cmsLocalrefresh.Size = New System.Drawing.Size(181, 22)
        Me.cmsLocalrefresh.Text = "Refresh List"
        Me.cmsLocalrefresh.Visible = False
        '
        'cmsLocalDeleteFiles
        '
        Me.cmsLocalDeleteFiles.Name = "cmsLocalDeleteFiles"
        Me.cmsLocalDeleteFiles.Size = New System.Drawing.Size(181, 22)
        Me.cmsLocalDeleteFiles.Text = "Delete Selected Item"
        Me.cmsLocalDeleteFiles.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(178, 6)
        '
        'cmsLocalProperties
        '
        Me.cmsLocalProperties.Name = "cmsLocalProperties"
        Me.cmsLocalProperties.Size = New System.Drawing.Size(181, 22)
        Me.cmsLocalProperties.Text = "Properties"
        '
        'FileThumbnails
        '
        Me.FileThumbnails.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.FileThumbnails.ImageSize = New System.Drawing.Size(100, 50)
        Me.FileThumbnails.TransparentColor = System.Drawing.Color.Transparent
        '
        'pgbLocalFreeVisualID
        '
        Me.pgbLocalFreeVisualID.Dock = System.Windows.Forms.DockStyle.Top
        Me.pgbLocalFreeVisualID.Location = New System.Drawing.Point(0, 20)
        Me.pgbLocalFreeVisualID.Name = "pgbLocalFreeVisualID"
        Me.pgbLocalFreeVisualID.Size = New System.Drawing.Size(384, 10)
        Me.pgbLocalFreeVisualID.TabIndex = 14
        '
        'txtLocalInformationBar
        '
        Me.txtLocalInformationBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLocalInformationBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtLocalInformationBar.Location = New System.Drawing.Point(0, 0)
        Me.txtLocalInformationBar.Name = "txtLocalInformationBar"
        Me.txtLocalInformationBar.ReadOnly = True
        Me.txtLocalInformationBar.Size = New System.Drawing.Size(384, 20)
        Me.txtLocalInformationBar.TabIndex = 3
        Me.txtLocalInformationBar.Text = "Files to Convert"
        '
        'lsvPSPFiles
        '
        Me.lsvPSPFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lsvPSPFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lsvPSPFiles.ContextMenuStrip = Me.cmsPSPFiles
        Me.lsvPSPFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvPSPFiles.FullRowSelect = True
        Me.lsvPSPFiles.HideSelection = False
        Me.lsvPSPFiles.LargeImageList = Me.FileThumbnails
        Me.lsvPSPFiles.Location = New System.Drawing.Point(0, 30)
        Me.lsvPSPFiles.Name = "lsvPSPFiles"
        Me.lsvPSPFiles.ShowGroups = False
        Me.lsvPSPFiles.Size = New System.Drawing.Size(370, 399)
        Me.lsvPSPFiles.SmallImageList = Me.FileThumbnails
        Me.lsvPSPFiles.TabIndex = 12
        Me.lsvPSPFiles.TileSize = New System.Drawing.Size(400, 100)
        Me.lsvPSPFiles.UseCompatibleStateImageBehavior = False
        Me.lsvPSPFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "File Name"
        Me.ColumnHeader2.Width = 369
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "File Type"
        Me.ColumnHeader3.Width = 76
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "File Size"
        Me.ColumnHeader4.Width = 74
        '
        'cmsPSPFiles
        '
        Me.cmsPSPFiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPSPPlay, Me.ToolStripSeparator1, Me.cmsPSPRefresh, Me.cmsPSPDelete, Me.ToolStripSeparator3, Me.cmsPSPProperties})
        Me.cmsPSPFiles.Name = "cmsLocalFiles"
        Me.cmsPSPFiles.Size = New System.Drawing.Size(182, 104)
        '
        'cmsPSPPlay
        '
        Me.cmsPSPPlay.Name = "cmsPSPPlay"
        Me.cmsPSPPlay.Size = New System.Drawing.Size(181, 22)
        Me.cmsPSPPlay.Text = "Play Video"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(178, 6)
        '
        'cmsPSPRefresh
        '
        Me.cmsPSPRefresh.Name = "cmsPSPRefresh"
        Me.cmsPSPRefresh.Size = New System.Drawing.Size(181, 22)
        Me.cmsPSPRefresh.Text = "Refresh List"
        '
        'cmsPSPDelete
        '
        Me.cmsPSPDelete.Name = "cmsPSPDelete"
        Me.cmsPSPDelete.Size = New System.Drawing.Size(181, 22)
        Me.cmsPSPDelete.Text = "Delete Selected Item"
        Me.cmsPSPDelete.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(178, 6)
        '
        'cmsPSPProperties
        '
        Me.cmsPSPProperties.Name = "cmsPSPProperties"
        Me.cmsPSPProperties.Size = New System.Drawing.Size(181, 22)
        Me.cmsPSPProperties.Text = "Properties"
        '
        'pgbPSPFreeVisualID
        '
        Me.pgbPSPFreeVisualID.Dock = System.Windows.Forms.DockStyle.Top
        Me.pgbPSPFreeVisualID.Location = New System.Drawing.Point(0, 20)
        Me.pgbPSPFreeVisualID.Name = "pgbPSPFreeVisualID"
        Me.pgbPSPFreeVisualID.Size = New System.Drawing.Size(370, 10)
        Me.pgbPSPFreeVisualID.TabIndex = 13
        '
        'txtPSPInformationBar
        '
        Me.txtPSPInformationBar.AcceptsReturn = True
        Me.txtPSPInformationBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPSPInformationBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPSPInformationBar.Location = New System.Drawing.Point(0, 0)
        Me.txtPSPInformationBar.Name = "txtPSPInformationBar"
        Me.txtPSPInformationBar.ReadOnly = True
        Me.txtPSPInformationBar.Size = New System.Drawing.Size(370, 20)
        Me.txtPSPInformationBar.TabIndex = 2
        Me.txtPSPInformationBar.Text = "PSP Location Here"
        '
        'grpAspect
        '
        Me.grpAspect.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.grpAspect.BackColor = System.Drawing.Color.Transparent
        Me.grpAspect.Controls.Add(Me.rdb169)
        Me.grpAspect.Controls.Add(Me.rdb43)
        Me.grpAspect.ForeColor = System.Drawing.Color.White
        Me.grpAspect.Location = New System.Drawing.Point(377, 3)
        Me.grpAspect.Name = "grpAspect"
        Me.grpAspect.Size = New System.Drawing.Size(98, 66)
        Me.grpAspect.TabIndex = 16
        Me.grpAspect.TabStop = False
        Me.grpAspect.Text = "Aspect Ratio"
        '
        'rdb169
        '
        Me.rdb169.AutoSize = True
        Me.rdb169.Checked = True
        Me.rdb169.Location = New System.Drawing.Point(6, 42)
        Me.rdb169.Name = "rdb169"
        Me.rdb169.Size = New System.Drawing.Size(46, 17)
        Me.rdb169.TabIndex = 2
        Me.rdb169.TabStop = True
        Me.rdb169.Text = "16:9"
        Me.rdb169.UseVisualStyleBackColor = True
        '
        'rdb43
        '
        Me.rdb43.AutoSize = True
        Me.rdb43.Location = New System.Drawing.Point(6, 19)
        Me.rdb43.Name = "rdb43"
        Me.rdb43.Size = New System.Drawing.Size(40, 17)
        Me.rdb43.TabIndex = 1
        Me.rdb43.Text = "4:3"
        Me.rdb43.UseVisualStyleBackColor = True
        '
        'grpAudio
        '
        Me.grpAudio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.grpAudio.BackColor = System.Drawing.Color.Transparent
        Me.grpAudio.Controls.Add(Me.cbxBitRate)
        Me.grpAudio.Controls.Add(Me.rdb44khz)
        Me.grpAudio.Controls.Add(Me.rdb22Khz)
        Me.grpAudio.ForeColor = System.Drawing.Color.White
        Me.grpAudio.Location = New System.Drawing.Point(481, 3)
        Me.grpAudio.Name = "grpAudio"
        Me.grpAudio.Size = New System.Drawing.Size(137, 66)
        Me.grpAudio.TabIndex = 17
        Me.grpAudio.TabStop = False
        Me.grpAudio.Text = "Audio"
        '
        'cbxBitRate
        '
        Me.cbxBitRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBitRate.FormattingEnabled = True
        Me.cbxBitRate.Items.AddRange(New Object() {"16", "32", "64", "96", "128", "192"})
        Me.cbxBitRate.Location = New System.Drawing.Point(6, 40)
        Me.cbxBitRate.Name = "cbxBitRate"
        Me.cbxBitRate.Size = New System.Drawing.Size(125, 21)
        Me.cbxBitRate.TabIndex = 3
        '
        'rdb44khz
        '
        Me.rdb44khz.AutoSize = True
        Me.rdb44khz.Checked = True
        Me.rdb44khz.Location = New System.Drawing.Point(67, 19)
        Me.rdb44khz.Name = "rdb44khz"
        Me.rdb44khz.Size = New System.Drawing.Size(55, 17)
        Me.rdb44khz.TabIndex = 2
        Me.rdb44khz.TabStop = True
        Me.rdb44khz.Text = "44Khz"
        Me.rdb44khz.UseVisualStyleBackColor = True
        '
        'rdb22Khz
        '
        Me.rdb22Khz.AutoSize = True
        Me.rdb22Khz.Location = New System.Drawing.Point(6, 19)
        Me.rdb22Khz.Name = "rdb22Khz"
        Me.rdb22Khz.Size = New System.Drawing.Size(55, 17)
        Me.rdb22Khz.TabIndex = 1
        Me.rdb22Khz.Text = "22Khz"
        Me.rdb22Khz.UseVisualStyleBackColor = True
        '
        'grpFrameRate
        '
        Me.grpFrameRate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.grpFrameRate.BackColor = System.Drawing.Color.Transparent
        Me.grpFrameRate.Controls.Add(Me.rdb30FPS)
        Me.grpFrameRate.Controls.Add(Me.rdbFPS15)
        Me.grpFrameRate.ForeColor = System.Drawing.Color.White
        Me.grpFrameRate.Location = New System.Drawing.Point(269, 3)
        Me.grpFrameRate.Name = "grpFrameRate"
        Me.grpFrameRate.Size = New System.Drawing.Size(102, 66)
        Me.grpFrameRate.TabIndex = 15
        Me.grpFrameRate.TabStop = False
        Me.grpFrameRate.Text = "Video Framerate"
        '
        'rdb30FPS
        '
        Me.rdb30FPS.AutoSize = True
        Me.rdb30FPS.Checked = True
        Me.rdb30FPS.Location = New System.Drawing.Point(6, 42)
        Me.rdb30FPS.Name = "rdb30FPS"
        Me.rdb30FPS.Size = New System.Drawing.Size(60, 17)
        Me.rdb30FPS.TabIndex = 2
        Me.rdb30FPS.TabStop = True
        Me.rdb30FPS.Text = "30 FPS"
        Me.rdb30FPS.UseVisualStyleBackColor = True
        '
        'rdbFPS15
        '
        Me.rdbFPS15.AutoSize = True
        Me.rdbFPS15.Location = New System.Drawing.Point(6, 19)
        Me.rdbFPS15.Name = "rdbFPS15"
        Me.rdbFPS15.Size = New System.Drawing.Size(60, 17)
        Me.rdbFPS15.TabIndex = 1
        Me.rdbFPS15.Text = "15 FPS"
        Me.rdbFPS15.UseVisualStyleBackColor = True
        '
        'grpQuality
        '
        Me.grpQuality.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.grpQuality.BackColor = System.Drawing.Color.Transparent
        Me.grpQuality.Controls.Add(Me.rdbVeryHigh)
        Me.grpQuality.Controls.Add(Me.rdbHigh)
        Me.grpQuality.Controls.Add(Me.rdbMedium)
        Me.grpQuality.Controls.Add(Me.rdbLow)
        Me.grpQuality.ForeColor = System.Drawing.Color.White
        Me.grpQuality.Location = New System.Drawing.Point(114, 3)
        Me.grpQuality.Name = "grpQuality"
        Me.grpQuality.Size = New System.Drawing.Size(149, 66)
        Me.grpQuality.TabIndex = 14
        Me.grpQuality.TabStop = False
        Me.grpQuality.Text = "Video Quality"
        '
        'rdbVeryHigh
        '
        Me.rdbVeryHigh.AutoSize = True
        Me.rdbVeryHigh.Location = New System.Drawing.Point(74, 43)
        Me.rdbVeryHigh.Name = "rdbVeryHigh"
        Me.rdbVeryHigh.Size = New System.Drawing.Size(71, 17)
        Me.rdbVeryHigh.TabIndex = 4
        Me.rdbVeryHigh.Text = "Very High"
        Me.rdbVeryHigh.UseVisualStyleBackColor = True
        '
        'rdbHigh
        '
        Me.rdbHigh.AutoSize = True
        Me.rdbHigh.Location = New System.Drawing.Point(74, 19)
        Me.rdbHigh.Name = "rdbHigh"
        Me.rdbHigh.Size = New System.Drawing.Size(47, 17)
        Me.rdbHigh.TabIndex = 3
        Me.rdbHigh.Text = "High"
        Me.rdbHigh.UseVisualStyleBackColor = True
        '
        'rdbMedium
        '
        Me.rdbMedium.AutoSize = True
        Me.rdbMedium.Checked = True
        Me.rdbMedium.Location = New System.Drawing.Point(6, 42)
        Me.rdbMedium.Name = "rdbMedium"
        Me.rdbMedium.Size = New System.Drawing.Size(62, 17)
        Me.rdbMedium.TabIndex = 2
        Me.rdbMedium.TabStop = True
        Me.rdbMedium.Text = "Medium"
        Me.rdbMedium.UseVisualStyleBackColor = True
        '
        'rdbLow
        '
        Me.rdbLow.AutoSize = True
        Me.rdbLow.Location = New System.Drawing.Point(6, 19)
        Me.rdbLow.Name = "rdbLow"
        Me.rdbLow.Size = New System.Drawing.Size(45, 17)
        Me.rdbLow.TabIndex = 1
        Me.rdbLow.Text = "Low"
        Me.rdbLow.UseVisualStyleBackColor = True
        '
        'grpRes
        '
        Me.grpRes.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.grpRes.BackColor = System.Drawing.Color.Transparent
        Me.grpRes.Controls.Add(Me.rdbRes480)
        Me.grpRes.Controls.Add(Me.rdbRes320)
        Me.grpRes.ForeColor = System.Drawing.Color.White
        Me.grpRes.Location = New System.Drawing.Point(4, 3)
        Me.grpRes.Name = "grpRes"
        Me.grpRes.Size = New System.Drawing.Size(104, 66)
        Me.grpRes.TabIndex = 13
        Me.grpRes.TabStop = False
        Me.grpRes.Text = "Video Resolution"
        '
        'rdbRes480
        '
        Me.rdbRes480.AutoSize = True
        Me.rdbRes480.Checked = True
        Me.rdbRes480.Location = New System.Drawing.Point(6, 42)
        Me.rdbRes480.Name = "rdbRes480"
        Me.rdbRes480.Size = New System.Drawing.Size(66, 17)
        Me.rdbRes480.TabIndex = 2
        Me.rdbRes480.TabStop = True
        Me.rdbRes480.Text = "400x192"
        Me.rdbRes480.UseVisualStyleBackColor = True
        '
        'rdbRes320
        '
        Me.rdbRes320.AutoSize = True
        Me.rdbRes320.Location = New System.Drawing.Point(6, 19)
        Me.rdbRes320.Name = "rdbRes320"
        Me.rdbRes320.Size = New System.Drawing.Size(66, 17)
        Me.rdbRes320.TabIndex = 1
        Me.rdbRes320.Text = "320x240"
        Me.rdbRes320.UseVisualStyleBackColor = True
        '
        'cbxCopyToPSPOnDone
        '
        Me.cbxCopyToPSPOnDone.ForeColor = System.Drawing.Color.White
        Me.cbxCopyToPSPOnDone.Location = New System.Drawing.Point(624, 49)
        Me.cbxCopyToPSPOnDone.Name = "cbxCopyToPSPOnDone"
        Me.cbxCopyToPSPOnDone.Size = New System.Drawing.Size(164, 24)
        Me.cbxCopyToPSPOnDone.TabIndex = 12
        Me.cbxCopyToPSPOnDone.Text = "Copy To PSP On Completion"
        Me.cbxCopyToPSPOnDone.UseVisualStyleBackColor = True
        '
        'btnConvert
        '
        Me.btnConvert.BackgroundImage = Global.GarleNex.My.Resources.Resources.ToolBar1
        Me.btnConvert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnConvert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnConvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.ForeColor = System.Drawing.Color.White
        Me.btnConvert.Location = New System.Drawing.Point(624, 6)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(156, 43)
        Me.btnConvert.TabIndex = 11
        Me.btnConvert.Text = "Convert Video"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'pnlConverting
        '
        Me.pnlConverting.BackColor = System.Drawing.Color.Transparent
        Me.pnlConverting.Controls.Add(Me.btnCancelConvert)
        Me.pnlConverting.Controls.Add(Me.txtConsole)
        Me.pnlConverting.Controls.Add(Me.pgbActive)
        Me.pnlConverting.Location = New System.Drawing.Point(0, 31)
        Me.pnlConverting.Name = "pnlConverting"
        Me.pnlConverting.Size = New System.Drawing.Size(800, 569)
        Me.pnlConverting.TabIndex = 5
        Me.pnlConverting.Visible = False
        '
        'btnCancelConvert
        '
        Me.btnCancelConvert.AutoSize = True
        Me.btnCancelConvert.BackColor = System.Drawing.Color.Black
        Me.btnCancelConvert.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelConvert.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnCancelConvert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelConvert.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelConvert.ForeColor = System.Drawing.Color.YellowGreen
        Me.btnCancelConvert.Location = New System.Drawing.Point(713, 512)
        Me.btnCancelConvert.Name = "btnCancelConvert"
        Me.btnCancelConvert.Size = New System.Drawing.Size(75, 27)
        Me.btnCancelConvert.TabIndex = 2
        Me.btnCancelConvert.Text = "Close"
        Me.btnCancelConvert.UseVisualStyleBackColor = False
        '
        'txtConsole
        '
        Me.txtConsole.BackColor = System.Drawing.Color.Black
        Me.txtConsole.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConsole.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsole.ForeColor = System.Drawing.Color.YellowGreen
        Me.txtConsole.Location = New System.Drawing.Point(12, 10)
        Me.txtConsole.Multiline = True
        Me.txtConsole.Name = "txtConsole"
        Me.txtConsole.Size = New System.Drawing.Size(776, 529)
        Me.txtConsole.TabIndex = 1
        Me.txtConsole.Text = "Beginning Conversion... Please Wait..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'pgbActive
        '
        Me.pgbActive.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbActive.Location = New System.Drawing.Point(0, 547)
        Me.pgbActive.Name = "pgbActive"
        Me.pgbActive.Size = New System.Drawing.Size(800, 22)
        Me.pgbActive.TabIndex = 0
        '
        'btnCopyToPSP
        '
        Me.btnCopyToPSP.BackColor = System.Drawing.Color.Transparent
        Me.btnCopyToPSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyToPSP.Location = New System.Drawing.Point(393, 200)
        Me.btnCopyToPSP.Name = "btnCopyToPSP"
        Me.btnCopyToPSP.Size = New System.Drawing.Size(28, 43)
        Me.btnCopyToPSP.TabIndex = 13
        Me.btnCopyToPSP.Text = ">"
        Me.Tips.SetToolTip(Me.btnCopyToPSP, "Copy selected files to the PSP")
        Me.btnCopyToPSP.UseVisualStyleBackColor = False
        Me.btnCopyToPSP.Visible = False
        '
        'btnCopyToPC
        '
        Me.btnCopyToPC.BackColor = System.Drawing.Color.Transparent
        Me.btnCopyToPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyToPC.Location = New System.Drawing.Point(393, 244)
        Me.btnCopyToPC.Name = "btnCopyToPC"
        Me.btnCopyToPC.Size = New System.Drawing.Size(28, 43)
        Me.btnCopyToPC.TabIndex = 14
        Me.btnCopyToPC.Text = "<"
        Me.Tips.SetToolTip(Me.btnCopyToPC, "Copy selected files to the computer")
        Me.btnCopyToPC.UseVisualStyleBackColor = False
        '
        'Tips
        '
        Me.Tips.IsBalloon = True
        Me.Tips.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Tips.ToolTipTitle = "Quick Tip"
        '
        'dlgAddVideo
        '
        Me.dlgAddVideo.Filter = "All Files (*.*)|*.*"
        Me.dlgAddVideo.Multiselect = True
        Me.dlgAddVideo.Title = "Please Select the files that you want to use."
        '
        'Version
        '
        Me.Version.AutoSize = True
        Me.Version.BackColor = System.Drawing.Color.Transparent
        Me.Version.ForeColor = System.Drawing.Color.White
        Me.Version.Location = New System.Drawing.Point(6, 581)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(293, 13)
        Me.Version.TabIndex = 15
        Me.Version.Text = "Version: {0}.{1}.{2} Build: {3}  FFMPEG Version: SVN-r11870"
        '
        'TmrCurrentProgress
        '
        Me.TmrCurrentProgress.Interval = 1000
        '
        'pnlWelcome
        '
        Me.pnlWelcome.BackColor = System.Drawing.Color.Transparent
        Me.pnlWelcome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWelcome.Controls.Add(Me.btnLater)
        Me.pnlWelcome.Controls.Add(Me.btnDone)
        Me.pnlWelcome.Controls.Add(Me.btnBrowse)
        Me.pnlWelcome.Controls.Add(Me.txtPSPVideoLocation)
        Me.pnlWelcome.Controls.Add(Me.Label2)
        Me.pnlWelcome.Controls.Add(Me.Panel2)
        Me.pnlWelcome.Location = New System.Drawing.Point(0, 30)
        Me.pnlWelcome.Name = "pnlWelcome"
        Me.pnlWelcome.Size = New System.Drawing.Size(800, 570)
        Me.pnlWelcome.TabIndex = 1000
        Me.pnlWelcome.Visible = False
        '
        'btnLater
        '
        Me.btnLater.BackgroundImage = Global.GarleNex.My.Resources.Resources.ToolBar2
        Me.btnLater.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLater.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLater.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLater.ForeColor = System.Drawing.Color.White
        Me.btnLater.Location = New System.Drawing.Point(137, 292)
        Me.btnLater.Name = "btnLater"
        Me.btnLater.Size = New System.Drawing.Size(276, 37)
        Me.btnLater.TabIndex = 6
        Me.btnLater.Text = "I'll do that later"
        Me.btnLater.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.BackgroundImage = Global.GarleNex.My.Resources.Resources.ToolBar2
        Me.btnDone.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.ForeColor = System.Drawing.Color.White
        Me.btnDone.Location = New System.Drawing.Point(413, 292)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(247, 37)
        Me.btnDone.TabIndex = 4
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        Me.btnDone.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackgroundImage = Global.GarleNex.My.Resources.Resources.ToolBar2
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.White
        Me.btnBrowse.Location = New System.Drawing.Point(587, 235)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(71, 23)
        Me.btnBrowse.TabIndex = 3
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtPSPVideoLocation
        '
        Me.txtPSPVideoLocation.Location = New System.Drawing.Point(139, 236)
        Me.txtPSPVideoLocation.Name = "txtPSPVideoLocation"
        Me.txtPSPVideoLocation.ReadOnly = True
        Me.txtPSPVideoLocation.Size = New System.Drawing.Size(449, 20)
        Me.txtPSPVideoLocation.TabIndex = 2
        Me.txtPSPVideoLocation.Text = "Click 'Browse' to select the location of the video folder on your PSP"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(139, 183)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(519, 47)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Before we can get started you need to specify the location of you VIDEO folder on" & _
            " you PSP. Please note that this can be set / changed in the Options Dialog."
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = Global.GarleNex.My.Resources.Resources.SplashIconRed
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(36, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(399, 116)
        Me.Panel2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(78, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(299, 73)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Welcome"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Magenta
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.pnlWelcome)
        Me.Controls.Add(Me.pnlConverting)
        Me.Controls.Add(Me.btnCopyToPC)
        Me.Controls.Add(Me.btnCopyToPSP)
        Me.Controls.Add(Me.splitterBase)
        Me.Controls.Add(Me.pnlToolBar)
        Me.Controls.Add(Me.pnlControlBar)
        Me.Controls.Add(Me.Version)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Welmeria PSP Video Converter"
        Me.TransparencyKey = System.Drawing.Color.Magenta
        Me.pnlControlBar.ResumeLayout(False)
        Me.pnlControlBar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlToolBar.ResumeLayout(False)
        Me.pnlToolBar.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.splitterBase.Panel1.ResumeLayout(False)
        Me.splitterBase.Panel2.ResumeLayout(False)
        Me.splitterBase.ResumeLayout(False)
        Me.splitFileLocations.Panel1.ResumeLayout(False)
        Me.splitFileLocations.Panel1.PerformLayout()
        Me.splitFileLocations.Panel2.ResumeLayout(False)
        Me.splitFileLocations.Panel2.PerformLayout()
        Me.splitFileLocations.ResumeLayout(False)
        Me.cmsLocalFiles.ResumeLayout(False)
        Me.cmsPSPFiles.ResumeLayout(False)
        Me.grpAspect.ResumeLayout(False)
        Me.grpAspect.PerformLayout()
        Me.grpAudio.ResumeLayout(False)
        Me.grpAudio.PerformLayout()
        Me.grpFrameRate.ResumeLayout(False)
        Me.grpFrameRate.PerformLayout()
        Me.grpQuality.ResumeLayout(False)
        Me.grpQuality.PerformLayout()
        Me.grpRes.ResumeLayout(False)
        Me.grpRes.PerformLayout()
        Me.pnlConverting.ResumeLayout(False)
        Me.pnlConverting.PerformLayout()
        Me.pnlWelcome.ResumeLayout(False)
        Me.pnlWelcome.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlControlBar As System.Windows.Forms.Panel
    Friend WithEvents lblApplicationName As System.Windows.Forms.Label
    Friend WithEvents pnlToolBar As System.Windows.Forms.Panel
    Friend WithEvents controlMinimise As System.Windows.Forms.Button
    Friend WithEvents controlClose As System.Windows.Forms.Button
    Friend WithEvents splitterBase As System.Windows.Forms.SplitContainer
    Friend WithEvents splitFileLocations As System.Windows.Forms.SplitContainer
    Friend WithEvents txtPSPInformationBar As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalInformationBar As System.Windows.Forms.TextBox
    Friend WithEvents lsvLocalFiles As System.Windows.Forms.ListView
    Friend WithEvents clmImage As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmType As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsvPSPFiles As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlConverting As System.Windows.Forms.Panel
    Friend WithEvents pgbActive As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancelConvert As System.Windows.Forms.Button
    Friend WithEvents txtConsole As System.Windows.Forms.TextBox
    Friend WithEvents cbxCopyToPSPOnDone As System.Windows.Forms.CheckBox
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents btnCopyToPSP As System.Windows.Forms.Button
    Friend WithEvents btnCopyToPC As System.Windows.Forms.Button
    Friend WithEvents FileThumbnails As System.Windows.Forms.ImageList
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Friend WithEvents dlgAddVideo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAddFileToList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHomeState As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents grpAspect As System.Windows.Forms.GroupBox
    Friend WithEvents rdb169 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb43 As System.Windows.Forms.RadioButton
    Friend WithEvents grpAudio As System.Windows.Forms.GroupBox
    Friend WithEvents rdb44khz As System.Windows.Forms.RadioButton
    Friend WithEvents rdb22Khz As System.Windows.Forms.RadioButton
    Friend WithEvents grpFrameRate As System.Windows.Forms.GroupBox
    Friend WithEvents rdb30FPS As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFPS15 As System.Windows.Forms.RadioButton
    Friend WithEvents grpQuality As System.Windows.Forms.GroupBox
    Friend WithEvents rdbVeryHigh As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHigh As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMedium As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLow As System.Windows.Forms.RadioButton
    Friend WithEvents grpRes As System.Windows.Forms.GroupBox
    Friend WithEvents rdbRes480 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbRes320 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Version As System.Windows.Forms.Label
    Friend WithEvents TmrCurrentProgress As System.Windows.Forms.Timer
    Friend WithEvents cmsLocalFiles As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsLocalDeleteFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPlayVideo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsLocalSplitRefreshDelete As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsLocalProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pgbPSPFreeVisualID As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbLocalFreeVisualID As System.Windows.Forms.ProgressBar
    Friend WithEvents cmsLocalrefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPSPFiles As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsPSPPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsPSPRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPSPDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsPSPProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dlgGetPSPVideoDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnLater As System.Windows.Forms.Button
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPSPVideoLocation As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbxBitRate As System.Windows.Forms.ComboBox

End Class
