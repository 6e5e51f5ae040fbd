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
        components = New ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ctMenuTracks = New System.Windows.Forms.ContextMenuStrip(components)
        Me.CopyToComputerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToITunesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddIntoITunesPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lvTrackImageList = New System.Windows.Forms.ImageList(components)
        Me.ilPlaylists = New System.Windows.Forms.ImageList(components)
        Me.ctMenuPhotos = New System.Windows.Forms.ContextMenuStrip(components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyToDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToComputerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.TransferLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitOurWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductInfoPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cbDevices = New System.Windows.Forms.ToolStripComboBox
        Me.searchbox = New System.Windows.Forms.ToolStripTextBox
        Me.Timer1 = New System.Windows.Forms.Timer(components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.btnPhotoTransferAll = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnPhotoCopyTo = New System.Windows.Forms.Button
        Me.TabControl1 = New CommonControls.FlatTabControl
        Me.tabSummary = New System.Windows.Forms.TabPage
        Me.Panel2 = New PodPhone2PC.DoubleBufferredPanel
        Me.labelTotalPhotos = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.labelTotalPlaylists = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.labelTotalVideos = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.labelTotalTracks = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.panelInfoDetails = New PodPhone2PC.DoubleBufferredPanel
        Me.btnTransferAll = New System.Windows.Forms.Button
        Me.devFree = New System.Windows.Forms.Label
        Me.labelFirmware = New PodPhone2PC.CopyLabel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.devUsed = New System.Windows.Forms.Label
        Me.labelModelNumber = New PodPhone2PC.CopyLabel
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.labelPhoneNumber = New PodPhone2PC.CopyLabel
        Me.labelSerialNumber = New PodPhone2PC.CopyLabel
        Me.labelCapacity = New System.Windows.Forms.Label
        Me.labelDeviceName = New PodPhone2PC.CopyLabel
        Me.cpCapacity = New PodPhone2PC.CapacityProgress
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pbDevice = New System.Windows.Forms.PictureBox
        Me.tabMedia = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.SplitContainer1 = New CommonControls.SplitContainerFix
        Me.tvPlaylists = New System.Windows.Forms.TreeView
        Me.splitTracks = New CommonControls.SplitContainerFix
        Me.lvTracks = New PodPhone2PC.BufferedListview
        Me.colNumber = New System.Windows.Forms.ColumnHeader
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colTime = New System.Windows.Forms.ColumnHeader
        Me.colGenre = New System.Windows.Forms.ColumnHeader
        Me.colArtist = New System.Windows.Forms.ColumnHeader
        Me.colAlbum = New System.Windows.Forms.ColumnHeader
        Me.colFileType = New System.Windows.Forms.ColumnHeader
        Me.colStars = New System.Windows.Forms.ColumnHeader
        Me.colFileSize = New System.Windows.Forms.ColumnHeader
        Me.panelTrackInfo = New PodPhone2PC.DoubleBufferredPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.DoubleBufferredPanel3 = New PodPhone2PC.DoubleBufferredPanel
        Me.ImageButton2 = New PodPhone2PC.ImageButton
        Me.ImageButton1 = New PodPhone2PC.ImageButton
        Me.tlpTrackInfo = New System.Windows.Forms.TableLayoutPanel
        Me.infoComments = New PodPhone2PC.CopyLabel
        Me.infoType = New PodPhone2PC.CopyLabel
        Me.infoFilesize = New PodPhone2PC.CopyLabel
        Me.infoBitRate = New PodPhone2PC.CopyLabel
        Me.infoDuration = New PodPhone2PC.CopyLabel
        Me.infoGenre = New PodPhone2PC.CopyLabel
        Me.infoAlbum = New PodPhone2PC.CopyLabel
        Me.infoTitle = New PodPhone2PC.CopyLabel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.infoArtist = New PodPhone2PC.CopyLabel
        Me.imageTrack = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.DoubleBufferredPanel1 = New PodPhone2PC.DoubleBufferredPanel
        Me.timeSlider = New PodPhone2PC.gTrackBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnMaxVolume = New PodPhone2PC.ImageButton
        Me.btnMute = New PodPhone2PC.ImageButton
        Me.btnMinVolume = New PodPhone2PC.ImageButton
        Me.labelPlayed = New System.Windows.Forms.Label
        Me.labelTotal = New System.Windows.Forms.Label
        Me.sliderVolume = New PodPhone2PC.gTrackBar
        Me.btnPlay = New PodPhone2PC.ImageButton
        Me.labelPlaying = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.labelStatusTracks = New System.Windows.Forms.Label
        Me.btnTransferSelected = New System.Windows.Forms.Button
        Me.btnSelectInverse = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.tabPhoto = New System.Windows.Forms.TabPage
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.ilvPhotos = New CommonControls.Windows.Forms.ImageListView
        Me.tvAlbums = New System.Windows.Forms.TreeView
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.btnPhotoSelectInverse = New System.Windows.Forms.Button
        Me.btnPhotoSelectAll = New System.Windows.Forms.Button
        Me.trackListViewImagelist = New System.Windows.Forms.ImageList(components)
        Me.ctMenuTracks.SuspendLayout()
        Me.ctMenuPhotos.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabSummary.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelInfoDetails.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMedia.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.splitTracks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitTracks.Panel1.SuspendLayout()
        Me.splitTracks.Panel2.SuspendLayout()
        Me.splitTracks.SuspendLayout()
        Me.panelTrackInfo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.DoubleBufferredPanel3.SuspendLayout()
        Me.tlpTrackInfo.SuspendLayout()
        CType(Me.imageTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.DoubleBufferredPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.tabPhoto.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctMenuTracks
        '
        Me.ctMenuTracks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToComputerToolStripMenuItem, Me.AddToITunesToolStripMenuItem, Me.AddIntoITunesPlaylistToolStripMenuItem})
        Me.ctMenuTracks.Name = "ctMenuTracks"
        Me.ctMenuTracks.Size = New System.Drawing.Size(208, 70)
        '
        'CopyToComputerToolStripMenuItem
        '
        Me.CopyToComputerToolStripMenuItem.Name = "CopyToComputerToolStripMenuItem"
        Me.CopyToComputerToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CopyToComputerToolStripMenuItem.Text = "Copy to Computer..."
        '
        'AddToITunesToolStripMenuItem
        '
        Me.AddToITunesToolStripMenuItem.Name = "AddToITunesToolStripMenuItem"
        Me.AddToITunesToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AddToITunesToolStripMenuItem.Text = "Add to iTunes"
        '
        'AddIntoITunesPlaylistToolStripMenuItem
        '
        Me.AddIntoITunesPlaylistToolStripMenuItem.Name = "AddIntoITunesPlaylistToolStripMenuItem"
        Me.AddIntoITunesPlaylistToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AddIntoITunesPlaylistToolStripMenuItem.Text = "Add into iTunes Playlist..."
        '
        'lvTrackImageList
        '
        Me.lvTrackImageList.ImageStream = CType(resources.GetObject("lvTrackImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.lvTrackImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.lvTrackImageList.Images.SetKeyName(0, "track16.png")
        Me.lvTrackImageList.Images.SetKeyName(1, "already-in-itunes.png")
        Me.lvTrackImageList.Images.SetKeyName(2, "downloading.png")
        Me.lvTrackImageList.Images.SetKeyName(3, "error.png")
        Me.lvTrackImageList.Images.SetKeyName(4, "addingToLibrary.png")
        Me.lvTrackImageList.Images.SetKeyName(5, "down")
        Me.lvTrackImageList.Images.SetKeyName(6, "up")
        '
        'ilPlaylists
        '
        Me.ilPlaylists.ImageStream = CType(resources.GetObject("ilPlaylists.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilPlaylists.TransparentColor = System.Drawing.Color.Transparent
        Me.ilPlaylists.Images.SetKeyName(0, "blank.png")
        Me.ilPlaylists.Images.SetKeyName(1, "movies")
        Me.ilPlaylists.Images.SetKeyName(2, "music")
        Me.ilPlaylists.Images.SetKeyName(3, "podcasts")
        Me.ilPlaylists.Images.SetKeyName(4, "voicememo")
        Me.ilPlaylists.Images.SetKeyName(5, "user playlist")
        Me.ilPlaylists.Images.SetKeyName(6, "ringtones")
        '
        'ctMenuPhotos
        '
        Me.ctMenuPhotos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.ToolStripMenuItem1, Me.CopyToDirectoryToolStripMenuItem, Me.CopyToComputerToolStripMenuItem1})
        Me.ctMenuPhotos.Name = "ctMenuPhotos"
        Me.ctMenuPhotos.Size = New System.Drawing.Size(177, 76)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(173, 6)
        '
        'CopyToDirectoryToolStripMenuItem
        '
        Me.CopyToDirectoryToolStripMenuItem.Name = "CopyToDirectoryToolStripMenuItem"
        Me.CopyToDirectoryToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.CopyToDirectoryToolStripMenuItem.Text = "Copy to Directory..."
        '
        'CopyToComputerToolStripMenuItem1
        '
        Me.CopyToComputerToolStripMenuItem1.Name = "CopyToComputerToolStripMenuItem1"
        Me.CopyToComputerToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.CopyToComputerToolStripMenuItem1.Text = "Copy to Computer"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Summary.png")
        Me.ImageList1.Images.SetKeyName(1, "media.png")
        Me.ImageList1.Images.SetKeyName(2, "photo.png")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(942, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegisterToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RegisterToolStripMenuItem.Text = "Register..."
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferencesToolStripMenuItem, Me.ToolStripMenuItem4, Me.TransferLogToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(141, 6)
        '
        'TransferLogToolStripMenuItem
        '
        Me.TransferLogToolStripMenuItem.Name = "TransferLogToolStripMenuItem"
        Me.TransferLogToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.TransferLogToolStripMenuItem.Text = "Transfer Log"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisitOurWebsiteToolStripMenuItem, Me.ProductInfoPageToolStripMenuItem, Me.ToolStripMenuItem3, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'VisitOurWebsiteToolStripMenuItem
        '
        Me.VisitOurWebsiteToolStripMenuItem.Name = "VisitOurWebsiteToolStripMenuItem"
        Me.VisitOurWebsiteToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.VisitOurWebsiteToolStripMenuItem.Text = "Visit Our Website..."
        '
        'ProductInfoPageToolStripMenuItem
        '
        Me.ProductInfoPageToolStripMenuItem.Name = "ProductInfoPageToolStripMenuItem"
        Me.ProductInfoPageToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ProductInfoPageToolStripMenuItem.Text = "Support"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(170, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cbDevices, Me.searchbox})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(942, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cbDevices
        '
        Me.cbDevices.BackColor = System.Drawing.SystemColors.Window
        Me.cbDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDevices.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cbDevices.Margin = New System.Windows.Forms.Padding(10, 0, 1, 0)
        Me.cbDevices.Name = "cbDevices"
        Me.cbDevices.Size = New System.Drawing.Size(180, 25)
        '
        'searchbox
        '
        Me.searchbox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.searchbox.AutoSize = False
        Me.searchbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.searchbox.ForeColor = System.Drawing.Color.LightGray
        Me.searchbox.Margin = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.searchbox.MaxLength = 80
        Me.searchbox.Name = "searchbox"
        Me.searchbox.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.searchbox.Size = New System.Drawing.Size(160, 23)
        Me.searchbox.Text = "Search"
        Me.searchbox.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'btnPhotoTransferAll
        '
        Me.btnPhotoTransferAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPhotoTransferAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPhotoTransferAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPhotoTransferAll.Location = New System.Drawing.Point(763, 6)
        Me.btnPhotoTransferAll.Name = "btnPhotoTransferAll"
        Me.btnPhotoTransferAll.Size = New System.Drawing.Size(160, 23)
        Me.btnPhotoTransferAll.TabIndex = 2
        Me.btnPhotoTransferAll.Text = "Copy  All"
        Me.ToolTip1.SetToolTip(Me.btnPhotoTransferAll, "Copy photos of all albums to predefined directory.")
        Me.btnPhotoTransferAll.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(467, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Copy to Computer"
        Me.ToolTip1.SetToolTip(Me.Button1, "Copy selected photos to predefined directory.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnPhotoCopyTo
        '
        Me.btnPhotoCopyTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPhotoCopyTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPhotoCopyTo.Location = New System.Drawing.Point(291, 7)
        Me.btnPhotoCopyTo.Name = "btnPhotoCopyTo"
        Me.btnPhotoCopyTo.Size = New System.Drawing.Size(160, 23)
        Me.btnPhotoCopyTo.TabIndex = 2
        Me.btnPhotoCopyTo.Text = "Copy to Directory..."
        Me.ToolTip1.SetToolTip(Me.btnPhotoCopyTo, "Copy selected photos to selected directory")
        Me.btnPhotoCopyTo.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabSummary)
        Me.TabControl1.Controls.Add(Me.tabMedia)
        Me.TabControl1.Controls.Add(Me.tabPhoto)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.ItemSize = New System.Drawing.Size(120, 26)
        Me.TabControl1.Location = New System.Drawing.Point(0, 49)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0, 12, 0, 0)
        Me.TabControl1.myBackColor = System.Drawing.Color.Transparent
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(942, 584)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'tabSummary
        '
        Me.tabSummary.BackColor = System.Drawing.Color.SteelBlue
        Me.tabSummary.BackgroundImage = Global.PodPhone2PC.My.Resources.Resources.bluebg
        Me.tabSummary.Controls.Add(Me.Panel2)
        Me.tabSummary.Controls.Add(Me.panelInfoDetails)
        Me.tabSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSummary.ForeColor = System.Drawing.Color.White
        Me.tabSummary.ImageIndex = 0
        Me.tabSummary.Location = New System.Drawing.Point(4, 30)
        Me.tabSummary.Margin = New System.Windows.Forms.Padding(0)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Size = New System.Drawing.Size(934, 550)
        Me.tabSummary.TabIndex = 0
        Me.tabSummary.Text = "Summary"
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.labelTotalPhotos)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.labelTotalPlaylists)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.labelTotalVideos)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.labelTotalTracks)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(97, 434)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(741, 93)
        Me.Panel2.TabIndex = 2
        '
        'labelTotalPhotos
        '
        Me.labelTotalPhotos.AutoSize = True
        Me.labelTotalPhotos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTotalPhotos.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.labelTotalPhotos.Location = New System.Drawing.Point(685, 55)
        Me.labelTotalPhotos.Name = "labelTotalPhotos"
        Me.labelTotalPhotos.Size = New System.Drawing.Size(14, 13)
        Me.labelTotalPhotos.TabIndex = 11
        Me.labelTotalPhotos.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label13.Location = New System.Drawing.Point(585, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 45)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Photos:"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.PodPhone2PC.My.Resources.Resources.photos
        Me.PictureBox4.Location = New System.Drawing.Point(536, 21)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(42, 42)
        Me.PictureBox4.TabIndex = 9
        Me.PictureBox4.TabStop = False
        '
        'labelTotalPlaylists
        '
        Me.labelTotalPlaylists.AutoSize = True
        Me.labelTotalPlaylists.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTotalPlaylists.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.labelTotalPlaylists.Location = New System.Drawing.Point(490, 56)
        Me.labelTotalPlaylists.Name = "labelTotalPlaylists"
        Me.labelTotalPlaylists.Size = New System.Drawing.Size(14, 13)
        Me.labelTotalPlaylists.TabIndex = 8
        Me.labelTotalPlaylists.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label11.Location = New System.Drawing.Point(420, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 45)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Playlists:"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.PodPhone2PC.My.Resources.Resources.playlist
        Me.PictureBox3.Location = New System.Drawing.Point(371, 21)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(42, 42)
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'labelTotalVideos
        '
        Me.labelTotalVideos.AutoSize = True
        Me.labelTotalVideos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTotalVideos.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.labelTotalVideos.Location = New System.Drawing.Point(318, 54)
        Me.labelTotalVideos.Name = "labelTotalVideos"
        Me.labelTotalVideos.Size = New System.Drawing.Size(14, 13)
        Me.labelTotalVideos.TabIndex = 5
        Me.labelTotalVideos.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label9.Location = New System.Drawing.Point(258, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 45)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Videos:"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.PodPhone2PC.My.Resources.Resources.videos
        Me.PictureBox2.Location = New System.Drawing.Point(209, 21)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(42, 42)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'labelTotalTracks
        '
        Me.labelTotalTracks.AutoSize = True
        Me.labelTotalTracks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTotalTracks.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.labelTotalTracks.Location = New System.Drawing.Point(165, 55)
        Me.labelTotalTracks.Name = "labelTotalTracks"
        Me.labelTotalTracks.Size = New System.Drawing.Size(14, 13)
        Me.labelTotalTracks.TabIndex = 2
        Me.labelTotalTracks.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label7.Location = New System.Drawing.Point(64, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 45)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Music Tracks:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.PodPhone2PC.My.Resources.Resources.music
        Me.PictureBox1.Location = New System.Drawing.Point(15, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(42, 42)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'panelInfoDetails
        '
        Me.panelInfoDetails.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.panelInfoDetails.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelInfoDetails.BackColor = System.Drawing.Color.Transparent
        Me.panelInfoDetails.BackgroundImage = Global.PodPhone2PC.My.Resources.Resources.info_bg
        Me.panelInfoDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelInfoDetails.Controls.Add(Me.btnTransferAll)
        Me.panelInfoDetails.Controls.Add(Me.devFree)
        Me.panelInfoDetails.Controls.Add(Me.labelFirmware)
        Me.panelInfoDetails.Controls.Add(Me.PictureBox6)
        Me.panelInfoDetails.Controls.Add(Me.devUsed)
        Me.panelInfoDetails.Controls.Add(Me.labelModelNumber)
        Me.panelInfoDetails.Controls.Add(Me.PictureBox5)
        Me.panelInfoDetails.Controls.Add(Me.labelPhoneNumber)
        Me.panelInfoDetails.Controls.Add(Me.labelSerialNumber)
        Me.panelInfoDetails.Controls.Add(Me.labelCapacity)
        Me.panelInfoDetails.Controls.Add(Me.labelDeviceName)
        Me.panelInfoDetails.Controls.Add(Me.cpCapacity)
        Me.panelInfoDetails.Controls.Add(Me.Label6)
        Me.panelInfoDetails.Controls.Add(Me.Label5)
        Me.panelInfoDetails.Controls.Add(Me.Label4)
        Me.panelInfoDetails.Controls.Add(Me.Label3)
        Me.panelInfoDetails.Controls.Add(Me.Label2)
        Me.panelInfoDetails.Controls.Add(Me.pbDevice)
        Me.panelInfoDetails.Location = New System.Drawing.Point(117, 13)
        Me.panelInfoDetails.Name = "panelInfoDetails"
        Me.panelInfoDetails.Size = New System.Drawing.Size(710, 350)
        Me.panelInfoDetails.TabIndex = 1
        '
        'btnTransferAll
        '
        Me.btnTransferAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTransferAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransferAll.ForeColor = System.Drawing.Color.DimGray
        Me.btnTransferAll.Image = Global.PodPhone2PC.My.Resources.Resources.sync1
        Me.btnTransferAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTransferAll.Location = New System.Drawing.Point(555, 282)
        Me.btnTransferAll.Name = "btnTransferAll"
        Me.btnTransferAll.Size = New System.Drawing.Size(129, 38)
        Me.btnTransferAll.TabIndex = 2
        Me.btnTransferAll.Text = "Transfer All"
        Me.btnTransferAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTransferAll.UseVisualStyleBackColor = True
        '
        'devFree
        '
        Me.devFree.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.devFree.AutoSize = True
        Me.devFree.BackColor = System.Drawing.Color.Transparent
        Me.devFree.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.devFree.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.devFree.Location = New System.Drawing.Point(414, 280)
        Me.devFree.Name = "devFree"
        Me.devFree.Size = New System.Drawing.Size(56, 15)
        Me.devFree.TabIndex = 6
        Me.devFree.Text = "Used n/a"
        '
        'labelFirmware
        '
        Me.labelFirmware.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelFirmware.BackColor = System.Drawing.Color.Transparent
        Me.labelFirmware.ForeColor = System.Drawing.Color.Black
        Me.labelFirmware.Location = New System.Drawing.Point(407, 80)
        Me.labelFirmware.Name = "labelFirmware"
        Me.labelFirmware.Size = New System.Drawing.Size(138, 17)
        Me.labelFirmware.TabIndex = 12
        Me.labelFirmware.Text = "iBoot-1072.61"
        Me.labelFirmware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.Image = Global.PodPhone2PC.My.Resources.Resources.free
        Me.PictureBox6.Location = New System.Drawing.Point(398, 282)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox6.TabIndex = 4
        Me.PictureBox6.TabStop = False
        '
        'devUsed
        '
        Me.devUsed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.devUsed.AutoSize = True
        Me.devUsed.BackColor = System.Drawing.Color.Transparent
        Me.devUsed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.devUsed.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.devUsed.Location = New System.Drawing.Point(200, 279)
        Me.devUsed.Name = "devUsed"
        Me.devUsed.Size = New System.Drawing.Size(56, 15)
        Me.devUsed.TabIndex = 5
        Me.devUsed.Text = "Used n/a"
        '
        'labelModelNumber
        '
        Me.labelModelNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelModelNumber.BackColor = System.Drawing.Color.Transparent
        Me.labelModelNumber.ForeColor = System.Drawing.Color.Black
        Me.labelModelNumber.Location = New System.Drawing.Point(407, 113)
        Me.labelModelNumber.Name = "labelModelNumber"
        Me.labelModelNumber.Size = New System.Drawing.Size(138, 17)
        Me.labelModelNumber.TabIndex = 11
        Me.labelModelNumber.Text = "MB792"
        Me.labelModelNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Image = Global.PodPhone2PC.My.Resources.Resources.used
        Me.PictureBox5.Location = New System.Drawing.Point(185, 281)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox5.TabIndex = 3
        Me.PictureBox5.TabStop = False
        '
        'labelPhoneNumber
        '
        Me.labelPhoneNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.labelPhoneNumber.ForeColor = System.Drawing.Color.Black
        Me.labelPhoneNumber.Location = New System.Drawing.Point(407, 146)
        Me.labelPhoneNumber.Name = "labelPhoneNumber"
        Me.labelPhoneNumber.Size = New System.Drawing.Size(277, 17)
        Me.labelPhoneNumber.TabIndex = 10
        Me.labelPhoneNumber.Text = "5550100"
        Me.labelPhoneNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelSerialNumber
        '
        Me.labelSerialNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelSerialNumber.BackColor = System.Drawing.Color.Transparent
        Me.labelSerialNumber.ForeColor = System.Drawing.Color.Black
        Me.labelSerialNumber.Location = New System.Drawing.Point(407, 47)
        Me.labelSerialNumber.Name = "labelSerialNumber"
        Me.labelSerialNumber.Size = New System.Drawing.Size(277, 17)
        Me.labelSerialNumber.TabIndex = 9
        Me.labelSerialNumber.Text = "GB013yVP238"
        Me.labelSerialNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelCapacity
        '
        Me.labelCapacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelCapacity.BackColor = System.Drawing.Color.Transparent
        Me.labelCapacity.ForeColor = System.Drawing.Color.Black
        Me.labelCapacity.Location = New System.Drawing.Point(407, 179)
        Me.labelCapacity.Name = "labelCapacity"
        Me.labelCapacity.Size = New System.Drawing.Size(162, 17)
        Me.labelCapacity.TabIndex = 8
        Me.labelCapacity.Text = "14.00 GB"
        Me.labelCapacity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelDeviceName
        '
        Me.labelDeviceName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelDeviceName.BackColor = System.Drawing.Color.Transparent
        Me.labelDeviceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelDeviceName.ForeColor = System.Drawing.Color.Black
        Me.labelDeviceName.Location = New System.Drawing.Point(269, 14)
        Me.labelDeviceName.Name = "labelDeviceName"
        Me.labelDeviceName.Size = New System.Drawing.Size(318, 25)
        Me.labelDeviceName.TabIndex = 7
        Me.labelDeviceName.Text = "device name"
        Me.labelDeviceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cpCapacity
        '
        Me.cpCapacity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cpCapacity.BackColor = System.Drawing.Color.Transparent
        Me.cpCapacity.CenterImage = Global.PodPhone2PC.My.Resources.Resources.progress_bg_center
        Me.cpCapacity.LeftCapImage = Global.PodPhone2PC.My.Resources.Resources.progres_bg_left
        Me.cpCapacity.Location = New System.Drawing.Point(13, 258)
        Me.cpCapacity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cpCapacity.MaxValue = CType(100, Long)
        Me.cpCapacity.MinValue = CType(0, Long)
        Me.cpCapacity.Name = "cpCapacity"
        Me.cpCapacity.Radius = CType(5, Long)
        Me.cpCapacity.RightCapImage = Global.PodPhone2PC.My.Resources.Resources.progress_bg_right
        Me.cpCapacity.Size = New System.Drawing.Size(677, 10)
        Me.cpCapacity.TabIndex = 0
        Me.cpCapacity.UsedImage = Global.PodPhone2PC.My.Resources.Resources.progress
        Me.cpCapacity.Value = CType(0, Long)
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(269, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Firmware Version:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(283, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "iOS Version:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(280, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Identifier (UUID):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(288, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Serial Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(305, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Capacity:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbDevice
        '
        Me.pbDevice.BackColor = System.Drawing.Color.Transparent
        Me.pbDevice.Location = New System.Drawing.Point(13, 16)
        Me.pbDevice.Name = "pbDevice"
        Me.pbDevice.Size = New System.Drawing.Size(192, 207)
        Me.pbDevice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbDevice.TabIndex = 0
        Me.pbDevice.TabStop = False
        '
        'tabMedia
        '
        Me.tabMedia.BackColor = System.Drawing.Color.Gainsboro
        Me.tabMedia.BackgroundImage = Global.PodPhone2PC.My.Resources.Resources.lightgraybg
        Me.tabMedia.Controls.Add(Me.TableLayoutPanel2)
        Me.tabMedia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMedia.ForeColor = System.Drawing.Color.Black
        Me.tabMedia.ImageIndex = 1
        Me.tabMedia.Location = New System.Drawing.Point(4, 30)
        Me.tabMedia.Margin = New System.Windows.Forms.Padding(0)
        Me.tabMedia.Name = "tabMedia"
        Me.tabMedia.Size = New System.Drawing.Size(934, 550)
        Me.tabMedia.TabIndex = 1
        Me.tabMedia.Text = "Media"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel6, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(934, 550)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 31)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvPlaylists)
        Me.SplitContainer1.Panel1MinSize = 60
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.splitTracks)
        Me.SplitContainer1.Panel2MinSize = 700
        Me.SplitContainer1.Size = New System.Drawing.Size(934, 478)
        Me.SplitContainer1.SplitterDistance = 180
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 0
        '
        'tvPlaylists
        '
        Me.tvPlaylists.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.tvPlaylists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvPlaylists.ForeColor = System.Drawing.Color.White
        Me.tvPlaylists.FullRowSelect = True
        Me.tvPlaylists.HideSelection = False
        Me.tvPlaylists.ImageIndex = 0
        Me.tvPlaylists.ImageList = Me.ilPlaylists
        Me.tvPlaylists.Indent = 16
        Me.tvPlaylists.ItemHeight = 22
        Me.tvPlaylists.LineColor = System.Drawing.Color.SteelBlue
        Me.tvPlaylists.Location = New System.Drawing.Point(0, 0)
        Me.tvPlaylists.Name = "tvPlaylists"
        Me.tvPlaylists.SelectedImageIndex = 0
        Me.tvPlaylists.ShowLines = False
        Me.tvPlaylists.ShowRootLines = False
        Me.tvPlaylists.Size = New System.Drawing.Size(180, 478)
        Me.tvPlaylists.TabIndex = 0
        '
        'splitTracks
        '
        Me.splitTracks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitTracks.Location = New System.Drawing.Point(0, 0)
        Me.splitTracks.Margin = New System.Windows.Forms.Padding(0)
        Me.splitTracks.Name = "splitTracks"
        '
        'splitTracks.Panel1
        '
        Me.splitTracks.Panel1.Controls.Add(Me.lvTracks)
        Me.splitTracks.Panel1MinSize = 300
        '
        'splitTracks.Panel2
        '
        Me.splitTracks.Panel2.Controls.Add(Me.panelTrackInfo)
        Me.splitTracks.Panel2MinSize = 160
        Me.splitTracks.Size = New System.Drawing.Size(752, 478)
        Me.splitTracks.SplitterDistance = 560
        Me.splitTracks.TabIndex = 1
        '
        'lvTracks
        '
        Me.lvTracks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNumber, Me.colName, Me.colTime, Me.colGenre, Me.colArtist, Me.colAlbum, Me.colFileType, Me.colStars, Me.colFileSize})
        Me.lvTracks.ContextMenuStrip = Me.ctMenuTracks
        Me.lvTracks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTracks.FullRowSelect = True
        Me.lvTracks.GridLines = True
        Me.lvTracks.HideSelection = False
        Me.lvTracks.Location = New System.Drawing.Point(0, 0)
        Me.lvTracks.Name = "lvTracks"
        Me.lvTracks.Size = New System.Drawing.Size(560, 478)
        Me.lvTracks.SmallImageList = Me.lvTrackImageList
        Me.lvTracks.TabIndex = 0
        Me.lvTracks.UseCompatibleStateImageBehavior = False
        Me.lvTracks.View = System.Windows.Forms.View.Details
        '
        'colNumber
        '
        Me.colNumber.Text = "Track #"
        Me.colNumber.Width = 65
        '
        'colName
        '
        Me.colName.Tag = "title"
        Me.colName.Text = "Name"
        Me.colName.Width = 114
        '
        'colTime
        '
        Me.colTime.Text = "Time"
        Me.colTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colTime.Width = 121
        '
        'colGenre
        '
        Me.colGenre.Tag = "genre"
        Me.colGenre.Text = "Genre"
        Me.colGenre.Width = 110
        '
        'colArtist
        '
        Me.colArtist.Tag = "artist"
        Me.colArtist.Text = "Artist"
        Me.colArtist.Width = 110
        '
        'colAlbum
        '
        Me.colAlbum.Tag = "album"
        Me.colAlbum.Text = "Album"
        Me.colAlbum.Width = 110
        '
        'colFileType
        '
        Me.colFileType.Tag = "fileType"
        Me.colFileType.Text = "File Type"
        Me.colFileType.Width = 80
        '
        'colStars
        '
        Me.colStars.Tag = "stars"
        Me.colStars.Text = "Star Rating"
        Me.colStars.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'colFileSize
        '
        Me.colFileSize.Tag = "size"
        Me.colFileSize.Text = "File Size"
        Me.colFileSize.Width = 100
        '
        'panelTrackInfo
        '
        Me.panelTrackInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.panelTrackInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelTrackInfo.Controls.Add(Me.TableLayoutPanel1)
        Me.panelTrackInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTrackInfo.Location = New System.Drawing.Point(0, 0)
        Me.panelTrackInfo.Name = "panelTrackInfo"
        Me.panelTrackInfo.Size = New System.Drawing.Size(188, 478)
        Me.panelTrackInfo.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DoubleBufferredPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpTrackInfo, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.imageTrack, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(188, 478)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'DoubleBufferredPanel3
        '
        Me.DoubleBufferredPanel3.BackColor = System.Drawing.Color.Transparent
        Me.DoubleBufferredPanel3.Controls.Add(Me.ImageButton2)
        Me.DoubleBufferredPanel3.Controls.Add(Me.ImageButton1)
        Me.DoubleBufferredPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DoubleBufferredPanel3.Location = New System.Drawing.Point(3, 178)
        Me.DoubleBufferredPanel3.Name = "DoubleBufferredPanel3"
        Me.DoubleBufferredPanel3.Size = New System.Drawing.Size(182, 34)
        Me.DoubleBufferredPanel3.TabIndex = 12
        Me.DoubleBufferredPanel3.Visible = False
        '
        'ImageButton2
        '
        Me.ImageButton2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ImageButton2.BackColor = System.Drawing.Color.Transparent
        Me.ImageButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageButton2.HoverImage = Nothing
        Me.ImageButton2.Image = Global.PodPhone2PC.My.Resources.Resources.track_add
        Me.ImageButton2.Location = New System.Drawing.Point(95, 6)
        Me.ImageButton2.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.ImageButton2.Name = "ImageButton2"
        Me.ImageButton2.PressedImage = Nothing
        Me.ImageButton2.Size = New System.Drawing.Size(22, 22)
        Me.ImageButton2.TabIndex = 1
        '
        'ImageButton1
        '
        Me.ImageButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ImageButton1.BackColor = System.Drawing.Color.Transparent
        Me.ImageButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageButton1.HoverImage = Nothing
        Me.ImageButton1.Image = Global.PodPhone2PC.My.Resources.Resources.track_play
        Me.ImageButton1.Location = New System.Drawing.Point(64, 6)
        Me.ImageButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ImageButton1.Name = "ImageButton1"
        Me.ImageButton1.PressedImage = Nothing
        Me.ImageButton1.Size = New System.Drawing.Size(22, 22)
        Me.ImageButton1.TabIndex = 0
        '
        'tlpTrackInfo
        '
        Me.tlpTrackInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpTrackInfo.AutoScroll = True
        Me.tlpTrackInfo.BackColor = System.Drawing.Color.Transparent
        Me.tlpTrackInfo.ColumnCount = 2
        Me.tlpTrackInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTrackInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTrackInfo.Controls.Add(Me.infoComments, 1, 8)
        Me.tlpTrackInfo.Controls.Add(Me.infoType, 1, 7)
        Me.tlpTrackInfo.Controls.Add(Me.infoFilesize, 1, 6)
        Me.tlpTrackInfo.Controls.Add(Me.infoBitRate, 1, 5)
        Me.tlpTrackInfo.Controls.Add(Me.infoDuration, 1, 4)
        Me.tlpTrackInfo.Controls.Add(Me.infoGenre, 1, 3)
        Me.tlpTrackInfo.Controls.Add(Me.infoAlbum, 1, 2)
        Me.tlpTrackInfo.Controls.Add(Me.infoTitle, 1, 1)
        Me.tlpTrackInfo.Controls.Add(Me.Label18, 0, 8)
        Me.tlpTrackInfo.Controls.Add(Me.Label17, 0, 7)
        Me.tlpTrackInfo.Controls.Add(Me.Label1, 0, 0)
        Me.tlpTrackInfo.Controls.Add(Me.Label8, 0, 1)
        Me.tlpTrackInfo.Controls.Add(Me.Label10, 0, 2)
        Me.tlpTrackInfo.Controls.Add(Me.Label12, 0, 3)
        Me.tlpTrackInfo.Controls.Add(Me.Label14, 0, 4)
        Me.tlpTrackInfo.Controls.Add(Me.Label15, 0, 5)
        Me.tlpTrackInfo.Controls.Add(Me.Label16, 0, 6)
        Me.tlpTrackInfo.Controls.Add(Me.infoArtist, 1, 0)
        Me.tlpTrackInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlpTrackInfo.ForeColor = System.Drawing.Color.DarkGray
        Me.tlpTrackInfo.Location = New System.Drawing.Point(3, 218)
        Me.tlpTrackInfo.Name = "tlpTrackInfo"
        Me.tlpTrackInfo.RowCount = 9
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTrackInfo.Size = New System.Drawing.Size(182, 210)
        Me.tlpTrackInfo.TabIndex = 2
        '
        'infoComments
        '
        Me.infoComments.AutoSize = True
        Me.infoComments.ForeColor = System.Drawing.Color.White
        Me.infoComments.Location = New System.Drawing.Point(94, 160)
        Me.infoComments.Name = "infoComments"
        Me.infoComments.Size = New System.Drawing.Size(82, 48)
        Me.infoComments.TabIndex = 17
        Me.infoComments.Text = "Label27 this is a test for long text"
        '
        'infoType
        '
        Me.infoType.AutoSize = True
        Me.infoType.ForeColor = System.Drawing.Color.White
        Me.infoType.Location = New System.Drawing.Point(94, 140)
        Me.infoType.Name = "infoType"
        Me.infoType.Size = New System.Drawing.Size(56, 16)
        Me.infoType.TabIndex = 16
        Me.infoType.Text = "Label26"
        '
        'infoFilesize
        '
        Me.infoFilesize.AutoSize = True
        Me.infoFilesize.ForeColor = System.Drawing.Color.White
        Me.infoFilesize.Location = New System.Drawing.Point(94, 120)
        Me.infoFilesize.Name = "infoFilesize"
        Me.infoFilesize.Size = New System.Drawing.Size(56, 16)
        Me.infoFilesize.TabIndex = 15
        Me.infoFilesize.Text = "Label25"
        '
        'infoBitRate
        '
        Me.infoBitRate.AutoSize = True
        Me.infoBitRate.ForeColor = System.Drawing.Color.White
        Me.infoBitRate.Location = New System.Drawing.Point(94, 100)
        Me.infoBitRate.Name = "infoBitRate"
        Me.infoBitRate.Size = New System.Drawing.Size(56, 16)
        Me.infoBitRate.TabIndex = 14
        Me.infoBitRate.Text = "Label24"
        '
        'infoDuration
        '
        Me.infoDuration.AutoSize = True
        Me.infoDuration.ForeColor = System.Drawing.Color.White
        Me.infoDuration.Location = New System.Drawing.Point(94, 80)
        Me.infoDuration.Name = "infoDuration"
        Me.infoDuration.Size = New System.Drawing.Size(56, 16)
        Me.infoDuration.TabIndex = 13
        Me.infoDuration.Text = "Label23"
        '
        'infoGenre
        '
        Me.infoGenre.AutoSize = True
        Me.infoGenre.ForeColor = System.Drawing.Color.White
        Me.infoGenre.Location = New System.Drawing.Point(94, 60)
        Me.infoGenre.Name = "infoGenre"
        Me.infoGenre.Size = New System.Drawing.Size(56, 16)
        Me.infoGenre.TabIndex = 12
        Me.infoGenre.Text = "Label22"
        '
        'infoAlbum
        '
        Me.infoAlbum.AutoSize = True
        Me.infoAlbum.ForeColor = System.Drawing.Color.White
        Me.infoAlbum.Location = New System.Drawing.Point(94, 40)
        Me.infoAlbum.Name = "infoAlbum"
        Me.infoAlbum.Size = New System.Drawing.Size(56, 16)
        Me.infoAlbum.TabIndex = 11
        Me.infoAlbum.Text = "Label21"
        '
        'infoTitle
        '
        Me.infoTitle.AutoSize = True
        Me.infoTitle.ForeColor = System.Drawing.Color.White
        Me.infoTitle.Location = New System.Drawing.Point(94, 20)
        Me.infoTitle.Name = "infoTitle"
        Me.infoTitle.Size = New System.Drawing.Size(56, 16)
        Me.infoTitle.TabIndex = 10
        Me.infoTitle.Text = "Label20"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 16)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Comments:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(45, 140)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 16)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Type:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Artist:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(51, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Title:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(39, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Album:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(40, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 16)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Genre:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(27, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 16)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Duration:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(30, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 16)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Bit Rate:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(26, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 16)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "File Size:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'infoArtist
        '
        Me.infoArtist.AutoSize = True
        Me.infoArtist.ForeColor = System.Drawing.Color.White
        Me.infoArtist.Location = New System.Drawing.Point(94, 0)
        Me.infoArtist.Name = "infoArtist"
        Me.infoArtist.Size = New System.Drawing.Size(56, 16)
        Me.infoArtist.TabIndex = 9
        Me.infoArtist.Text = "Label19"
        '
        'imageTrack
        '
        Me.imageTrack.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imageTrack.BackColor = System.Drawing.Color.Transparent
        Me.imageTrack.Image = Global.PodPhone2PC.My.Resources.Resources.artwork
        Me.imageTrack.InitialImage = Nothing
        Me.imageTrack.Location = New System.Drawing.Point(3, 3)
        Me.imageTrack.Name = "imageTrack"
        Me.imageTrack.Padding = New System.Windows.Forms.Padding(20)
        Me.imageTrack.Size = New System.Drawing.Size(182, 169)
        Me.imageTrack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imageTrack.TabIndex = 10
        Me.imageTrack.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.BackgroundImage = Global.PodPhone2PC.My.Resources.Resources.playerbackground
        Me.Panel4.Controls.Add(Me.DoubleBufferredPanel1)
        Me.Panel4.Controls.Add(Me.labelPlaying)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(934, 31)
        Me.Panel4.TabIndex = 1
        '
        'DoubleBufferredPanel1
        '
        Me.DoubleBufferredPanel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DoubleBufferredPanel1.BackColor = System.Drawing.Color.Transparent
        Me.DoubleBufferredPanel1.Controls.Add(Me.timeSlider)
        Me.DoubleBufferredPanel1.Controls.Add(Me.GroupBox1)
        Me.DoubleBufferredPanel1.Controls.Add(Me.btnMaxVolume)
        Me.DoubleBufferredPanel1.Controls.Add(Me.btnMute)
        Me.DoubleBufferredPanel1.Controls.Add(Me.btnMinVolume)
        Me.DoubleBufferredPanel1.Controls.Add(Me.labelPlayed)
        Me.DoubleBufferredPanel1.Controls.Add(Me.labelTotal)
        Me.DoubleBufferredPanel1.Controls.Add(Me.sliderVolume)
        Me.DoubleBufferredPanel1.Controls.Add(Me.btnPlay)
        Me.DoubleBufferredPanel1.Location = New System.Drawing.Point(186, 0)
        Me.DoubleBufferredPanel1.Name = "DoubleBufferredPanel1"
        Me.DoubleBufferredPanel1.Size = New System.Drawing.Size(498, 31)
        Me.DoubleBufferredPanel1.TabIndex = 11
        '
        'timeSlider
        '
        Me.timeSlider.AButColorA = System.Drawing.Color.Transparent
        Me.timeSlider.AButColorB = System.Drawing.Color.Lavender
        Me.timeSlider.AButColorBorder = System.Drawing.Color.SteelBlue
        Me.timeSlider.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.timeSlider.ArrowColorDown = System.Drawing.Color.GhostWhite
        Me.timeSlider.ArrowColorHover = System.Drawing.Color.DarkBlue
        Me.timeSlider.ArrowColorUp = System.Drawing.Color.LightSteelBlue
        Me.timeSlider.BackColor = System.Drawing.Color.Transparent
        Me.timeSlider.BorderColor = System.Drawing.Color.Black
        Me.timeSlider.BorderShow = False
        Me.timeSlider.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.timeSlider.BrushStyle = PodPhone2PC.gTrackBar.eBrushStyle.Path
        Me.timeSlider.ChangeLarge = 10
        Me.timeSlider.ChangeSmall = 1
        Me.timeSlider.ColorDown = System.Drawing.Color.CornflowerBlue
        Me.timeSlider.ColorDownBorder = System.Drawing.Color.DarkSlateBlue
        Me.timeSlider.ColorDownHiLt = System.Drawing.Color.AliceBlue
        Me.timeSlider.ColorHover = System.Drawing.Color.RoyalBlue
        Me.timeSlider.ColorHoverBorder = System.Drawing.SystemColors.ControlDarkDark
        Me.timeSlider.ColorHoverHiLt = System.Drawing.Color.White
        Me.timeSlider.ColorUp = System.Drawing.SystemColors.ControlDarkDark
        Me.timeSlider.ColorUpBorder = System.Drawing.Color.DarkBlue
        Me.timeSlider.ColorUpHiLt = System.Drawing.Color.AliceBlue
        Me.timeSlider.FloatValue = False
        Me.timeSlider.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.timeSlider.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.timeSlider.Label = Nothing
        Me.timeSlider.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.timeSlider.LabelColor = System.Drawing.Color.MediumBlue
        Me.timeSlider.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.timeSlider.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.timeSlider.LabelShow = False
        Me.timeSlider.Location = New System.Drawing.Point(127, 9)
        Me.timeSlider.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.timeSlider.MaxValue = 50
        Me.timeSlider.MinValue = 0
        Me.timeSlider.Name = "timeSlider"
        Me.timeSlider.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.timeSlider.ShowFocus = False
        Me.timeSlider.Size = New System.Drawing.Size(131, 12)
        Me.timeSlider.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.timeSlider.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.timeSlider.SliderColorHigh = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.timeSlider.SliderColorLow = System.Drawing.Color.DodgerBlue
        Me.timeSlider.SliderFocalPt = CType(resources.GetObject("timeSlider.SliderFocalPt"), System.Drawing.PointF)
        Me.timeSlider.SliderHighlightPt = CType(resources.GetObject("timeSlider.SliderHighlightPt"), System.Drawing.PointF)
        Me.timeSlider.SliderImage = Nothing
        Me.timeSlider.SliderShape = PodPhone2PC.gTrackBar.eShape.Ellipse
        Me.timeSlider.SliderSize = New System.Drawing.Size(1, 1)
        Me.timeSlider.SliderWidthHigh = 4
        Me.timeSlider.SliderWidthLow = 4
        Me.timeSlider.TabIndex = 4
        Me.timeSlider.TabStop = False
        Me.timeSlider.TickColor = System.Drawing.Color.DarkGray
        Me.timeSlider.TickInterval = 10
        Me.timeSlider.TickType = PodPhone2PC.gTrackBar.eTickType.None
        Me.timeSlider.TickWidth = 5
        Me.timeSlider.UpDownAutoWidth = True
        Me.timeSlider.UpDownShow = False
        Me.timeSlider.UpDownWidth = 30
        Me.timeSlider.Value = 0
        Me.timeSlider.ValueBox = PodPhone2PC.gTrackBar.eValueBox.None
        Me.timeSlider.ValueBoxBackColor = System.Drawing.Color.White
        Me.timeSlider.ValueBoxBorder = System.Drawing.SystemColors.ControlDarkDark
        Me.timeSlider.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.timeSlider.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.timeSlider.ValueBoxShape = PodPhone2PC.gTrackBar.eShape.Ellipse
        Me.timeSlider.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(68, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1, 34)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'btnMaxVolume
        '
        Me.btnMaxVolume.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMaxVolume.BackColor = System.Drawing.Color.Transparent
        Me.btnMaxVolume.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMaxVolume.HoverImage = Nothing
        Me.btnMaxVolume.Image = Global.PodPhone2PC.My.Resources.Resources.maxvolume
        Me.btnMaxVolume.Location = New System.Drawing.Point(475, 10)
        Me.btnMaxVolume.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnMaxVolume.Name = "btnMaxVolume"
        Me.btnMaxVolume.PressedImage = Nothing
        Me.btnMaxVolume.Size = New System.Drawing.Size(11, 11)
        Me.btnMaxVolume.TabIndex = 10
        '
        'btnMute
        '
        Me.btnMute.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMute.BackColor = System.Drawing.Color.Transparent
        Me.btnMute.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMute.HoverImage = Nothing
        Me.btnMute.Image = Global.PodPhone2PC.My.Resources.Resources.volume
        Me.btnMute.Location = New System.Drawing.Point(325, 6)
        Me.btnMute.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnMute.Name = "btnMute"
        Me.btnMute.PressedImage = Nothing
        Me.btnMute.Size = New System.Drawing.Size(19, 17)
        Me.btnMute.TabIndex = 0
        '
        'btnMinVolume
        '
        Me.btnMinVolume.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMinVolume.BackColor = System.Drawing.Color.Transparent
        Me.btnMinVolume.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinVolume.HoverImage = Nothing
        Me.btnMinVolume.Image = Global.PodPhone2PC.My.Resources.Resources.minvolume
        Me.btnMinVolume.Location = New System.Drawing.Point(363, 9)
        Me.btnMinVolume.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnMinVolume.Name = "btnMinVolume"
        Me.btnMinVolume.PressedImage = Nothing
        Me.btnMinVolume.Size = New System.Drawing.Size(11, 11)
        Me.btnMinVolume.TabIndex = 9
        '
        'labelPlayed
        '
        Me.labelPlayed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.labelPlayed.BackColor = System.Drawing.Color.Transparent
        Me.labelPlayed.ForeColor = System.Drawing.Color.White
        Me.labelPlayed.Location = New System.Drawing.Point(73, 6)
        Me.labelPlayed.Margin = New System.Windows.Forms.Padding(0)
        Me.labelPlayed.Name = "labelPlayed"
        Me.labelPlayed.Size = New System.Drawing.Size(52, 15)
        Me.labelPlayed.TabIndex = 2
        Me.labelPlayed.Text = "00:00:00"
        Me.labelPlayed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labelTotal
        '
        Me.labelTotal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.labelTotal.BackColor = System.Drawing.Color.Transparent
        Me.labelTotal.ForeColor = System.Drawing.Color.White
        Me.labelTotal.Location = New System.Drawing.Point(260, 7)
        Me.labelTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.labelTotal.Name = "labelTotal"
        Me.labelTotal.Size = New System.Drawing.Size(52, 13)
        Me.labelTotal.TabIndex = 3
        Me.labelTotal.Text = "00:00:00"
        Me.labelTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sliderVolume
        '
        Me.sliderVolume.AButColorA = System.Drawing.Color.CornflowerBlue
        Me.sliderVolume.AButColorB = System.Drawing.Color.Lavender
        Me.sliderVolume.AButColorBorder = System.Drawing.Color.SteelBlue
        Me.sliderVolume.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.sliderVolume.ArrowColorDown = System.Drawing.Color.GhostWhite
        Me.sliderVolume.ArrowColorHover = System.Drawing.Color.DarkBlue
        Me.sliderVolume.ArrowColorUp = System.Drawing.Color.LightSteelBlue
        Me.sliderVolume.BackColor = System.Drawing.Color.Transparent
        Me.sliderVolume.BorderColor = System.Drawing.Color.Black
        Me.sliderVolume.BorderShow = False
        Me.sliderVolume.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.sliderVolume.BrushStyle = PodPhone2PC.gTrackBar.eBrushStyle.Path
        Me.sliderVolume.ChangeLarge = 10
        Me.sliderVolume.ChangeSmall = 1
        Me.sliderVolume.ColorDown = System.Drawing.Color.CornflowerBlue
        Me.sliderVolume.ColorDownBorder = System.Drawing.Color.DarkSlateBlue
        Me.sliderVolume.ColorDownHiLt = System.Drawing.Color.AliceBlue
        Me.sliderVolume.ColorHover = System.Drawing.Color.RoyalBlue
        Me.sliderVolume.ColorHoverBorder = System.Drawing.Color.Blue
        Me.sliderVolume.ColorHoverHiLt = System.Drawing.Color.White
        Me.sliderVolume.ColorUp = System.Drawing.SystemColors.ControlDarkDark
        Me.sliderVolume.ColorUpBorder = System.Drawing.Color.DarkBlue
        Me.sliderVolume.ColorUpHiLt = System.Drawing.Color.AliceBlue
        Me.sliderVolume.FloatValue = True
        Me.sliderVolume.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.sliderVolume.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.sliderVolume.Label = Nothing
        Me.sliderVolume.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.sliderVolume.LabelColor = System.Drawing.Color.MediumBlue
        Me.sliderVolume.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.sliderVolume.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.sliderVolume.LabelShow = False
        Me.sliderVolume.Location = New System.Drawing.Point(376, 9)
        Me.sliderVolume.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.sliderVolume.MaxValue = 50
        Me.sliderVolume.MinValue = 0
        Me.sliderVolume.Name = "sliderVolume"
        Me.sliderVolume.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.sliderVolume.ShowFocus = False
        Me.sliderVolume.Size = New System.Drawing.Size(95, 12)
        Me.sliderVolume.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.sliderVolume.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.sliderVolume.SliderColorHigh = System.Drawing.Color.DarkGray
        Me.sliderVolume.SliderColorLow = System.Drawing.SystemColors.ControlDarkDark
        Me.sliderVolume.SliderFocalPt = CType(resources.GetObject("sliderVolume.SliderFocalPt"), System.Drawing.PointF)
        Me.sliderVolume.SliderHighlightPt = CType(resources.GetObject("sliderVolume.SliderHighlightPt"), System.Drawing.PointF)
        Me.sliderVolume.SliderImage = Nothing
        Me.sliderVolume.SliderShape = PodPhone2PC.gTrackBar.eShape.Rectangle
        Me.sliderVolume.SliderSize = New System.Drawing.Size(6, 12)
        Me.sliderVolume.SliderWidthHigh = 8
        Me.sliderVolume.SliderWidthLow = 6
        Me.sliderVolume.TabIndex = 8
        Me.sliderVolume.TickColor = System.Drawing.Color.DarkGray
        Me.sliderVolume.TickInterval = 10
        Me.sliderVolume.TickType = PodPhone2PC.gTrackBar.eTickType.None
        Me.sliderVolume.TickWidth = 5
        Me.sliderVolume.UpDownAutoWidth = True
        Me.sliderVolume.UpDownShow = False
        Me.sliderVolume.UpDownWidth = 30
        Me.sliderVolume.Value = 0
        Me.sliderVolume.ValueBox = PodPhone2PC.gTrackBar.eValueBox.None
        Me.sliderVolume.ValueBoxBackColor = System.Drawing.Color.White
        Me.sliderVolume.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.sliderVolume.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.sliderVolume.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.sliderVolume.ValueBoxShape = PodPhone2PC.gTrackBar.eShape.Rectangle
        Me.sliderVolume.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnPlay.BackColor = System.Drawing.Color.Transparent
        Me.btnPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlay.HoverImage = Nothing
        Me.btnPlay.Image = Global.PodPhone2PC.My.Resources.Resources.transparent_play
        Me.btnPlay.Location = New System.Drawing.Point(37, -2)
        Me.btnPlay.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.PressedImage = Nothing
        Me.btnPlay.Size = New System.Drawing.Size(31, 31)
        Me.btnPlay.TabIndex = 2
        '
        'labelPlaying
        '
        Me.labelPlaying.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelPlaying.BackColor = System.Drawing.Color.Transparent
        Me.labelPlaying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelPlaying.ForeColor = System.Drawing.Color.GhostWhite
        Me.labelPlaying.Location = New System.Drawing.Point(754, 9)
        Me.labelPlaying.Margin = New System.Windows.Forms.Padding(0)
        Me.labelPlaying.Name = "labelPlaying"
        Me.labelPlaying.Size = New System.Drawing.Size(175, 13)
        Me.labelPlaying.TabIndex = 1
        Me.labelPlaying.Text = "Double Click Track to Play"
        Me.labelPlaying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.labelStatusTracks)
        Me.Panel6.Controls.Add(Me.btnTransferSelected)
        Me.Panel6.Controls.Add(Me.btnSelectInverse)
        Me.Panel6.Controls.Add(Me.btnSelectAll)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel6.Location = New System.Drawing.Point(0, 509)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(934, 41)
        Me.Panel6.TabIndex = 2
        '
        'labelStatusTracks
        '
        Me.labelStatusTracks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelStatusTracks.AutoSize = True
        Me.labelStatusTracks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.labelStatusTracks.Location = New System.Drawing.Point(259, 12)
        Me.labelStatusTracks.Name = "labelStatusTracks"
        Me.labelStatusTracks.Size = New System.Drawing.Size(80, 16)
        Me.labelStatusTracks.TabIndex = 3
        Me.labelStatusTracks.Text = "soem status"
        Me.labelStatusTracks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTransferSelected
        '
        Me.btnTransferSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTransferSelected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTransferSelected.Location = New System.Drawing.Point(800, 9)
        Me.btnTransferSelected.Name = "btnTransferSelected"
        Me.btnTransferSelected.Size = New System.Drawing.Size(120, 23)
        Me.btnTransferSelected.TabIndex = 2
        Me.btnTransferSelected.Text = "Transfer Selected"
        Me.btnTransferSelected.UseVisualStyleBackColor = True
        '
        'btnSelectInverse
        '
        Me.btnSelectInverse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectInverse.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectInverse.FlatAppearance.BorderSize = 0
        Me.btnSelectInverse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectInverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelectInverse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelectInverse.Location = New System.Drawing.Point(649, 8)
        Me.btnSelectInverse.Name = "btnSelectInverse"
        Me.btnSelectInverse.Size = New System.Drawing.Size(129, 24)
        Me.btnSelectInverse.TabIndex = 1
        Me.btnSelectInverse.Text = "Select Inverse"
        Me.btnSelectInverse.UseVisualStyleBackColor = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectAll.FlatAppearance.BorderSize = 0
        Me.btnSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelectAll.Location = New System.Drawing.Point(526, 8)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(97, 24)
        Me.btnSelectAll.TabIndex = 0
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'tabPhoto
        '
        Me.tabPhoto.BackColor = System.Drawing.Color.Gainsboro
        Me.tabPhoto.BackgroundImage = Global.PodPhone2PC.My.Resources.Resources.lightgraybg
        Me.tabPhoto.Controls.Add(Me.SplitContainer2)
        Me.tabPhoto.Controls.Add(Me.Panel7)
        Me.tabPhoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPhoto.ForeColor = System.Drawing.Color.Black
        Me.tabPhoto.ImageIndex = 2
        Me.tabPhoto.Location = New System.Drawing.Point(4, 30)
        Me.tabPhoto.Name = "tabPhoto"
        Me.tabPhoto.Size = New System.Drawing.Size(934, 550)
        Me.tabPhoto.TabIndex = 2
        Me.tabPhoto.Text = "Photo"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ilvPhotos)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.tvAlbums)
        Me.SplitContainer2.Size = New System.Drawing.Size(934, 508)
        Me.SplitContainer2.SplitterDistance = 727
        Me.SplitContainer2.SplitterWidth = 2
        Me.SplitContainer2.TabIndex = 0
        '
        'ilvPhotos
        '
        Me.ilvPhotos.ContextMenuStrip = Me.ctMenuPhotos
        Me.ilvPhotos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilvPhotos.IconPadding = New System.Drawing.Size(4, 4)
        Me.ilvPhotos.Location = New System.Drawing.Point(0, 0)
        Me.ilvPhotos.Name = "ilvPhotos"
        Me.ilvPhotos.Padding = New System.Windows.Forms.Padding(4)
        Me.ilvPhotos.Size = New System.Drawing.Size(727, 508)
        Me.ilvPhotos.TabIndex = 0
        Me.ilvPhotos.ThumbnailSize = New System.Drawing.Size(100, 100)
        '
        'tvAlbums
        '
        Me.tvAlbums.BackColor = System.Drawing.Color.White
        Me.tvAlbums.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvAlbums.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvAlbums.HideSelection = False
        Me.tvAlbums.ItemHeight = 22
        Me.tvAlbums.Location = New System.Drawing.Point(0, 0)
        Me.tvAlbums.Name = "tvAlbums"
        Me.tvAlbums.ShowLines = False
        Me.tvAlbums.Size = New System.Drawing.Size(205, 508)
        Me.tvAlbums.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Controls.Add(Me.btnPhotoTransferAll)
        Me.Panel7.Controls.Add(Me.Button1)
        Me.Panel7.Controls.Add(Me.btnPhotoCopyTo)
        Me.Panel7.Controls.Add(Me.btnPhotoSelectInverse)
        Me.Panel7.Controls.Add(Me.btnPhotoSelectAll)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 508)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(934, 42)
        Me.Panel7.TabIndex = 3
        '
        'btnPhotoSelectInverse
        '
        Me.btnPhotoSelectInverse.BackColor = System.Drawing.Color.Transparent
        Me.btnPhotoSelectInverse.FlatAppearance.BorderSize = 0
        Me.btnPhotoSelectInverse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPhotoSelectInverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPhotoSelectInverse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPhotoSelectInverse.Location = New System.Drawing.Point(139, 7)
        Me.btnPhotoSelectInverse.Name = "btnPhotoSelectInverse"
        Me.btnPhotoSelectInverse.Size = New System.Drawing.Size(129, 24)
        Me.btnPhotoSelectInverse.TabIndex = 1
        Me.btnPhotoSelectInverse.Text = "Select Inverse"
        Me.btnPhotoSelectInverse.UseVisualStyleBackColor = False
        '
        'btnPhotoSelectAll
        '
        Me.btnPhotoSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.btnPhotoSelectAll.FlatAppearance.BorderSize = 0
        Me.btnPhotoSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPhotoSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPhotoSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPhotoSelectAll.Location = New System.Drawing.Point(16, 7)
        Me.btnPhotoSelectAll.Name = "btnPhotoSelectAll"
        Me.btnPhotoSelectAll.Size = New System.Drawing.Size(97, 24)
        Me.btnPhotoSelectAll.TabIndex = 0
        Me.btnPhotoSelectAll.Text = "Select All"
        Me.btnPhotoSelectAll.UseVisualStyleBackColor = False
        '
        'trackListViewImagelist
        '
        Me.trackListViewImagelist.ImageStream = CType(resources.GetObject("trackListViewImagelist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.trackListViewImagelist.TransparentColor = System.Drawing.Color.Transparent
        Me.trackListViewImagelist.Images.SetKeyName(0, "up.png")
        Me.trackListViewImagelist.Images.SetKeyName(1, "down.png")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(942, 633)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(958, 617)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PodPhone to PC"
        Me.ctMenuTracks.ResumeLayout(False)
        Me.ctMenuPhotos.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabSummary.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelInfoDetails.ResumeLayout(False)
        Me.panelInfoDetails.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMedia.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.splitTracks.Panel1.ResumeLayout(False)
        Me.splitTracks.Panel2.ResumeLayout(False)
        CType(Me.splitTracks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitTracks.ResumeLayout(False)
        Me.panelTrackInfo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.DoubleBufferredPanel3.ResumeLayout(False)
        Me.tlpTrackInfo.ResumeLayout(False)
        Me.tlpTrackInfo.PerformLayout()
        CType(Me.imageTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.DoubleBufferredPanel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.tabPhoto.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As CommonControls.FlatTabControl
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Friend WithEvents panelInfoDetails As PodPhone2PC.DoubleBufferredPanel
    Friend WithEvents tabMedia As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As CommonControls.SplitContainerFix
    Friend WithEvents tabPhoto As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents colGenre As System.Windows.Forms.ColumnHeader
    Friend WithEvents colArtist As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAlbum As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFileType As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStars As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFileSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents tvPlaylists As System.Windows.Forms.TreeView
    Friend WithEvents labelSerialNumber As PodPhone2PC.CopyLabel
    Friend WithEvents labelCapacity As System.Windows.Forms.Label
    Friend WithEvents labelDeviceName As PodPhone2PC.CopyLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbDevice As System.Windows.Forms.PictureBox
    Friend WithEvents labelFirmware As PodPhone2PC.CopyLabel
    Friend WithEvents labelModelNumber As PodPhone2PC.CopyLabel
    Friend WithEvents labelPhoneNumber As PodPhone2PC.CopyLabel
    Friend WithEvents labelTotalPhotos As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents labelTotalPlaylists As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents labelTotalVideos As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents labelTotalTracks As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnPlay As ImageButton
    Friend WithEvents labelTotal As System.Windows.Forms.Label
    Friend WithEvents labelPlayed As System.Windows.Forms.Label
    Friend WithEvents labelPlaying As System.Windows.Forms.Label
    Friend WithEvents btnMute As ImageButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnTransferSelected As System.Windows.Forms.Button
    Friend WithEvents btnSelectInverse As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents lvTrackImageList As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvAlbums As System.Windows.Forms.TreeView
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnPhotoCopyTo As System.Windows.Forms.Button
    Friend WithEvents btnPhotoSelectInverse As System.Windows.Forms.Button
    Friend WithEvents btnPhotoSelectAll As System.Windows.Forms.Button
    Friend WithEvents ilvPhotos As CommonControls.Windows.Forms.ImageListView
    Friend WithEvents ilPlaylists As System.Windows.Forms.ImageList
    Friend WithEvents timeSlider As PodPhone2PC.gTrackBar
    Friend WithEvents sliderVolume As PodPhone2PC.gTrackBar
    Friend WithEvents btnMaxVolume As ImageButton
    Friend WithEvents btnMinVolume As ImageButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents searchbox As System.Windows.Forms.ToolStripTextBox

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cpCapacity As PodPhone2PC.CapacityProgress
    Friend WithEvents devFree As System.Windows.Forms.Label
    Friend WithEvents devUsed As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTransferAll As System.Windows.Forms.Button
    Friend WithEvents cbDevices As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lvTracks As PodPhone2PC.BufferedListview
    Friend WithEvents ctMenuTracks As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToComputerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToITunesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddIntoITunesPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctMenuPhotos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToComputerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPhotoTransferAll As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TransferLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitOurWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductInfoPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As PodPhone2PC.DoubleBufferredPanel
    Friend WithEvents splitTracks As CommonControls.SplitContainerFix
    Friend WithEvents panelTrackInfo As PodPhone2PC.DoubleBufferredPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DoubleBufferredPanel3 As PodPhone2PC.DoubleBufferredPanel
    Friend WithEvents ImageButton2 As PodPhone2PC.ImageButton
    Friend WithEvents ImageButton1 As PodPhone2PC.ImageButton
    Friend WithEvents tlpTrackInfo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents infoComments As PodPhone2PC.CopyLabel
    Friend WithEvents infoType As PodPhone2PC.CopyLabel
    Friend WithEvents infoFilesize As PodPhone2PC.CopyLabel
    Friend WithEvents infoBitRate As PodPhone2PC.CopyLabel
    Friend WithEvents infoDuration As PodPhone2PC.CopyLabel
    Friend WithEvents infoGenre As PodPhone2PC.CopyLabel
    Friend WithEvents infoAlbum As PodPhone2PC.CopyLabel
    Friend WithEvents infoTitle As PodPhone2PC.CopyLabel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents infoArtist As PodPhone2PC.CopyLabel
    Friend WithEvents imageTrack As System.Windows.Forms.PictureBox
    Friend WithEvents DoubleBufferredPanel1 As PodPhone2PC.DoubleBufferredPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents labelStatusTracks As System.Windows.Forms.Label
    Friend WithEvents trackListViewImagelist As System.Windows.Forms.ImageList
End Class
