Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BOXPlaylist = New System.Windows.Forms.GroupBox()
        Me.GBPlaylist = New System.Windows.Forms.GroupBox()
        Me.BUTSaveCurPlaylist = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BUTOpenFolder = New System.Windows.Forms.Button()
        Me.TBCurrPlaylist = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButGenPlaylist = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TXTSelTotals = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadRandom = New System.Windows.Forms.RadioButton()
        Me.RadSequential = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TXTStatics = New System.Windows.Forms.TextBox()
        Me.LBStatics = New System.Windows.Forms.ListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabPlaylistLimit = New System.Windows.Forms.Label()
        Me.NUDPlaylistLimit = New System.Windows.Forms.NumericUpDown()
        Me.CBPlaylistDuration = New System.Windows.Forms.CheckBox()
        Me.BoxLeadEnd = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabTrackLen = New System.Windows.Forms.Label()
        Me.NUDTrackLen = New System.Windows.Forms.NumericUpDown()
        Me.CBLimitTrack = New System.Windows.Forms.CheckBox()
        Me.LabEndSecs = New System.Windows.Forms.Label()
        Me.NUDEndSecs = New System.Windows.Forms.NumericUpDown()
        Me.CBEndCut = New System.Windows.Forms.CheckBox()
        Me.LabLeadSecs = New System.Windows.Forms.Label()
        Me.CBLeadCut = New System.Windows.Forms.CheckBox()
        Me.NUDLeadSecs = New System.Windows.Forms.NumericUpDown()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButGetFiles = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButSelAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButSelNone = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButDelSelected = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DGVTracks = New System.Windows.Forms.DataGridView()
        Me.TFileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TLen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TLenSec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TFullPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButUpdatePlaylist = New System.Windows.Forms.Button()
        Me.ButUpdateOptions = New System.Windows.Forms.Button()
        Me.PBUpdateOptions = New System.Windows.Forms.PictureBox()
        Me.ButNewTransmission = New System.Windows.Forms.Button()
        Me.PBNewTransmission2 = New System.Windows.Forms.PictureBox()
        Me.PBNewTransmission1 = New System.Windows.Forms.PictureBox()
        Me.GBRadioOptions = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.RBCoalRed = New System.Windows.Forms.RadioButton()
        Me.RBCoalBlue = New System.Windows.Forms.RadioButton()
        Me.CBLoop = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUDFreq = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RBFM = New System.Windows.Forms.RadioButton()
        Me.RBAM = New System.Windows.Forms.RadioButton()
        Me.PBUpdatePlaylist = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TBSelectedFile = New System.Windows.Forms.TextBox()
        Me.SplitExplorer = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ButMissionBase = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ButCopyDelete = New System.Windows.Forms.Button()
        Me.LBSelPlaylist = New System.Windows.Forms.ListBox()
        Me.RBSelPlaylist = New System.Windows.Forms.RadioButton()
        Me.RBCurrPlaylist = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveCurrentTrackList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLoadTrackList = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteATrackListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRestoreLastTracklist = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveTracksDialog = New System.Windows.Forms.SaveFileDialog()
        Me.FBDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.FBDialogBRIVONOR = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.BOXPlaylist.SuspendLayout()
        Me.GBPlaylist.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NUDPlaylistLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BoxLeadEnd.SuspendLayout()
        CType(Me.NUDTrackLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDEndSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDLeadSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DGVTracks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBUpdateOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBNewTransmission2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBNewTransmission1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBRadioOptions.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.NUDFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBUpdatePlaylist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.SplitExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitExplorer.Panel1.SuspendLayout()
        Me.SplitExplorer.Panel2.SuspendLayout()
        Me.SplitExplorer.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(908, 651)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.DGVTracks)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(900, 622)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Track Selection & Playlist Generation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.BOXPlaylist)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(539, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(361, 619)
        Me.Panel1.TabIndex = 5
        '
        'BOXPlaylist
        '
        Me.BOXPlaylist.Controls.Add(Me.GBPlaylist)
        Me.BOXPlaylist.Controls.Add(Me.Label1)
        Me.BOXPlaylist.Controls.Add(Me.ButGenPlaylist)
        Me.BOXPlaylist.Location = New System.Drawing.Point(8, 414)
        Me.BOXPlaylist.Name = "BOXPlaylist"
        Me.BOXPlaylist.Size = New System.Drawing.Size(340, 198)
        Me.BOXPlaylist.TabIndex = 2
        Me.BOXPlaylist.TabStop = False
        Me.BOXPlaylist.Text = "Radio Playlist"
        '
        'GBPlaylist
        '
        Me.GBPlaylist.Controls.Add(Me.BUTSaveCurPlaylist)
        Me.GBPlaylist.Controls.Add(Me.TextBox1)
        Me.GBPlaylist.Controls.Add(Me.BUTOpenFolder)
        Me.GBPlaylist.Controls.Add(Me.TBCurrPlaylist)
        Me.GBPlaylist.Location = New System.Drawing.Point(12, 62)
        Me.GBPlaylist.Name = "GBPlaylist"
        Me.GBPlaylist.Size = New System.Drawing.Size(316, 130)
        Me.GBPlaylist.TabIndex = 2
        Me.GBPlaylist.TabStop = False
        Me.GBPlaylist.Text = "Current Playlist"
        '
        'BUTSaveCurPlaylist
        '
        Me.BUTSaveCurPlaylist.Location = New System.Drawing.Point(200, 84)
        Me.BUTSaveCurPlaylist.Name = "BUTSaveCurPlaylist"
        Me.BUTSaveCurPlaylist.Size = New System.Drawing.Size(83, 23)
        Me.BUTSaveCurPlaylist.TabIndex = 3
        Me.BUTSaveCurPlaylist.Text = "Save"
        Me.BUTSaveCurPlaylist.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(17, 86)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(171, 15)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "Save Copy of Current Playlist"
        '
        'BUTOpenFolder
        '
        Me.BUTOpenFolder.Location = New System.Drawing.Point(200, 31)
        Me.BUTOpenFolder.Name = "BUTOpenFolder"
        Me.BUTOpenFolder.Size = New System.Drawing.Size(83, 23)
        Me.BUTOpenFolder.TabIndex = 1
        Me.BUTOpenFolder.Text = "Open Folder"
        Me.BUTOpenFolder.UseVisualStyleBackColor = True
        '
        'TBCurrPlaylist
        '
        Me.TBCurrPlaylist.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TBCurrPlaylist.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBCurrPlaylist.Location = New System.Drawing.Point(17, 21)
        Me.TBCurrPlaylist.Multiline = True
        Me.TBCurrPlaylist.Name = "TBCurrPlaylist"
        Me.TBCurrPlaylist.ReadOnly = True
        Me.TBCurrPlaylist.Size = New System.Drawing.Size(171, 45)
        Me.TBCurrPlaylist.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Generate New Radio Playlist"
        '
        'ButGenPlaylist
        '
        Me.ButGenPlaylist.Location = New System.Drawing.Point(212, 22)
        Me.ButGenPlaylist.Name = "ButGenPlaylist"
        Me.ButGenPlaylist.Size = New System.Drawing.Size(83, 30)
        Me.ButGenPlaylist.TabIndex = 0
        Me.ButGenPlaylist.Text = "Calculate"
        Me.ButGenPlaylist.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.BoxLeadEnd)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(340, 405)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Radio Playlist File Generation Options"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox5.Controls.Add(Me.TXTSelTotals)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox5.Location = New System.Drawing.Point(219, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(109, 86)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Current Selection"
        '
        'TXTSelTotals
        '
        Me.TXTSelTotals.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXTSelTotals.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.TXTSelTotals.Location = New System.Drawing.Point(8, 33)
        Me.TXTSelTotals.Multiline = True
        Me.TXTSelTotals.Name = "TXTSelTotals"
        Me.TXTSelTotals.Size = New System.Drawing.Size(95, 34)
        Me.TXTSelTotals.TabIndex = 0
        Me.TXTSelTotals.Text = "325 Tracks" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "157 Minutes"
        Me.TXTSelTotals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadRandom)
        Me.GroupBox1.Controls.Add(Me.RadSequential)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(209, 86)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sequence"
        '
        'RadRandom
        '
        Me.RadRandom.AutoSize = True
        Me.RadRandom.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadRandom.Location = New System.Drawing.Point(8, 53)
        Me.RadRandom.Name = "RadRandom"
        Me.RadRandom.Size = New System.Drawing.Size(180, 17)
        Me.RadRandom.TabIndex = 1
        Me.RadRandom.Text = "Add Selected Tracks Randomly"
        Me.RadRandom.UseVisualStyleBackColor = True
        '
        'RadSequential
        '
        Me.RadSequential.AutoSize = True
        Me.RadSequential.Checked = True
        Me.RadSequential.Location = New System.Drawing.Point(9, 21)
        Me.RadSequential.Name = "RadSequential"
        Me.RadSequential.Size = New System.Drawing.Size(192, 17)
        Me.RadSequential.TabIndex = 0
        Me.RadSequential.TabStop = True
        Me.RadSequential.Text = "Add Selected Tracks Sequentially"
        Me.RadSequential.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TXTStatics)
        Me.GroupBox4.Controls.Add(Me.LBStatics)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 110)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(316, 102)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Static/Tuning Between Tracks"
        '
        'TXTStatics
        '
        Me.TXTStatics.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TXTStatics.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXTStatics.Location = New System.Drawing.Point(10, 21)
        Me.TXTStatics.Multiline = True
        Me.TXTStatics.Name = "TXTStatics"
        Me.TXTStatics.ReadOnly = True
        Me.TXTStatics.Size = New System.Drawing.Size(170, 69)
        Me.TXTStatics.TabIndex = 1
        '
        'LBStatics
        '
        Me.LBStatics.FormattingEnabled = True
        Me.LBStatics.Location = New System.Drawing.Point(188, 21)
        Me.LBStatics.Name = "LBStatics"
        Me.LBStatics.Size = New System.Drawing.Size(115, 69)
        Me.LBStatics.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabPlaylistLimit)
        Me.GroupBox3.Controls.Add(Me.NUDPlaylistLimit)
        Me.GroupBox3.Controls.Add(Me.CBPlaylistDuration)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 346)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(316, 48)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Playlist Duration"
        '
        'LabPlaylistLimit
        '
        Me.LabPlaylistLimit.AutoSize = True
        Me.LabPlaylistLimit.Enabled = False
        Me.LabPlaylistLimit.Location = New System.Drawing.Point(255, 23)
        Me.LabPlaylistLimit.Name = "LabPlaylistLimit"
        Me.LabPlaylistLimit.Size = New System.Drawing.Size(49, 13)
        Me.LabPlaylistLimit.TabIndex = 6
        Me.LabPlaylistLimit.Text = "Minutes"
        '
        'NUDPlaylistLimit
        '
        Me.NUDPlaylistLimit.Enabled = False
        Me.NUDPlaylistLimit.Location = New System.Drawing.Point(199, 19)
        Me.NUDPlaylistLimit.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUDPlaylistLimit.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUDPlaylistLimit.Name = "NUDPlaylistLimit"
        Me.NUDPlaylistLimit.Size = New System.Drawing.Size(50, 22)
        Me.NUDPlaylistLimit.TabIndex = 5
        Me.NUDPlaylistLimit.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'CBPlaylistDuration
        '
        Me.CBPlaylistDuration.AutoSize = True
        Me.CBPlaylistDuration.Location = New System.Drawing.Point(17, 19)
        Me.CBPlaylistDuration.Name = "CBPlaylistDuration"
        Me.CBPlaylistDuration.Size = New System.Drawing.Size(179, 17)
        Me.CBPlaylistDuration.TabIndex = 4
        Me.CBPlaylistDuration.Text = "Limit Total Playlist Duration to"
        Me.CBPlaylistDuration.UseVisualStyleBackColor = True
        '
        'BoxLeadEnd
        '
        Me.BoxLeadEnd.Controls.Add(Me.Label4)
        Me.BoxLeadEnd.Controls.Add(Me.LabTrackLen)
        Me.BoxLeadEnd.Controls.Add(Me.NUDTrackLen)
        Me.BoxLeadEnd.Controls.Add(Me.CBLimitTrack)
        Me.BoxLeadEnd.Controls.Add(Me.LabEndSecs)
        Me.BoxLeadEnd.Controls.Add(Me.NUDEndSecs)
        Me.BoxLeadEnd.Controls.Add(Me.CBEndCut)
        Me.BoxLeadEnd.Controls.Add(Me.LabLeadSecs)
        Me.BoxLeadEnd.Controls.Add(Me.CBLeadCut)
        Me.BoxLeadEnd.Controls.Add(Me.NUDLeadSecs)
        Me.BoxLeadEnd.Location = New System.Drawing.Point(12, 220)
        Me.BoxLeadEnd.Name = "BoxLeadEnd"
        Me.BoxLeadEnd.Size = New System.Drawing.Size(316, 122)
        Me.BoxLeadEnd.TabIndex = 2
        Me.BoxLeadEnd.TabStop = False
        Me.BoxLeadEnd.Text = "Apply Lead/End Track Cuts"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "OR"
        '
        'LabTrackLen
        '
        Me.LabTrackLen.AutoSize = True
        Me.LabTrackLen.Enabled = False
        Me.LabTrackLen.Location = New System.Drawing.Point(247, 88)
        Me.LabTrackLen.Name = "LabTrackLen"
        Me.LabTrackLen.Size = New System.Drawing.Size(50, 13)
        Me.LabTrackLen.TabIndex = 8
        Me.LabTrackLen.Text = "Seconds"
        '
        'NUDTrackLen
        '
        Me.NUDTrackLen.Enabled = False
        Me.NUDTrackLen.Location = New System.Drawing.Point(188, 83)
        Me.NUDTrackLen.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUDTrackLen.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDTrackLen.Name = "NUDTrackLen"
        Me.NUDTrackLen.Size = New System.Drawing.Size(51, 22)
        Me.NUDTrackLen.TabIndex = 7
        Me.NUDTrackLen.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'CBLimitTrack
        '
        Me.CBLimitTrack.AutoSize = True
        Me.CBLimitTrack.Location = New System.Drawing.Point(26, 84)
        Me.CBLimitTrack.Name = "CBLimitTrack"
        Me.CBLimitTrack.Size = New System.Drawing.Size(154, 17)
        Me.CBLimitTrack.TabIndex = 6
        Me.CBLimitTrack.Text = "Limit All Track Lengths To"
        Me.CBLimitTrack.UseVisualStyleBackColor = True
        '
        'LabEndSecs
        '
        Me.LabEndSecs.AutoSize = True
        Me.LabEndSecs.Enabled = False
        Me.LabEndSecs.Location = New System.Drawing.Point(148, 54)
        Me.LabEndSecs.Name = "LabEndSecs"
        Me.LabEndSecs.Size = New System.Drawing.Size(135, 13)
        Me.LabEndSecs.TabIndex = 5
        Me.LabEndSecs.Text = "Seconds From Each Track"
        '
        'NUDEndSecs
        '
        Me.NUDEndSecs.Enabled = False
        Me.NUDEndSecs.Location = New System.Drawing.Point(98, 52)
        Me.NUDEndSecs.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDEndSecs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDEndSecs.Name = "NUDEndSecs"
        Me.NUDEndSecs.Size = New System.Drawing.Size(39, 22)
        Me.NUDEndSecs.TabIndex = 4
        Me.NUDEndSecs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CBEndCut
        '
        Me.CBEndCut.AutoSize = True
        Me.CBEndCut.Location = New System.Drawing.Point(26, 53)
        Me.CBEndCut.Name = "CBEndCut"
        Me.CBEndCut.Size = New System.Drawing.Size(67, 17)
        Me.CBEndCut.TabIndex = 3
        Me.CBEndCut.Text = "Cut Last"
        Me.CBEndCut.UseVisualStyleBackColor = True
        '
        'LabLeadSecs
        '
        Me.LabLeadSecs.AutoSize = True
        Me.LabLeadSecs.Enabled = False
        Me.LabLeadSecs.Location = New System.Drawing.Point(131, 22)
        Me.LabLeadSecs.Name = "LabLeadSecs"
        Me.LabLeadSecs.Size = New System.Drawing.Size(135, 13)
        Me.LabLeadSecs.TabIndex = 2
        Me.LabLeadSecs.Text = "Seconds From Each Track"
        '
        'CBLeadCut
        '
        Me.CBLeadCut.AutoSize = True
        Me.CBLeadCut.Location = New System.Drawing.Point(9, 21)
        Me.CBLeadCut.Name = "CBLeadCut"
        Me.CBLeadCut.Size = New System.Drawing.Size(69, 17)
        Me.CBLeadCut.TabIndex = 1
        Me.CBLeadCut.Text = "Cut First"
        Me.CBLeadCut.UseVisualStyleBackColor = True
        '
        'NUDLeadSecs
        '
        Me.NUDLeadSecs.Enabled = False
        Me.NUDLeadSecs.Location = New System.Drawing.Point(82, 20)
        Me.NUDLeadSecs.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDLeadSecs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDLeadSecs.Name = "NUDLeadSecs"
        Me.NUDLeadSecs.Size = New System.Drawing.Size(39, 22)
        Me.NUDLeadSecs.TabIndex = 0
        Me.NUDLeadSecs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator17, Me.ButGetFiles, Me.ToolStripSeparator1, Me.ButSelAll, Me.ToolStripSeparator6, Me.ButSelNone, Me.ToolStripSeparator2, Me.ButDelSelected, Me.ToolStripSeparator3, Me.ButMoveUp, Me.ToolStripSeparator4, Me.ButMoveDown, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(472, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(74, 616)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(71, 6)
        '
        'ButGetFiles
        '
        Me.ButGetFiles.Image = My.Resources.Resources.AddToCollection_16x
        Me.ButGetFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButGetFiles.Name = "ButGetFiles"
        Me.ButGetFiles.Size = New System.Drawing.Size(71, 33)
        Me.ButGetFiles.Text = "Get Files"
        Me.ButGetFiles.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButGetFiles.ToolTipText = "Browse for Audio Files"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(71, 6)
        '
        'ButSelAll
        '
        Me.ButSelAll.Image = My.Resources.Resources.SelectAllItems_16x
        Me.ButSelAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButSelAll.Name = "ButSelAll"
        Me.ButSelAll.Size = New System.Drawing.Size(71, 33)
        Me.ButSelAll.Text = "Select All"
        Me.ButSelAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(71, 6)
        '
        'ButSelNone
        '
        Me.ButSelNone.Image = My.Resources.Resources.SelectNoItems_16x
        Me.ButSelNone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButSelNone.Name = "ButSelNone"
        Me.ButSelNone.Size = New System.Drawing.Size(71, 33)
        Me.ButSelNone.Text = "Select None"
        Me.ButSelNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(71, 6)
        '
        'ButDelSelected
        '
        Me.ButDelSelected.Image = My.Resources.Resources.DeleteListItem_16x
        Me.ButDelSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButDelSelected.Name = "ButDelSelected"
        Me.ButDelSelected.Size = New System.Drawing.Size(71, 33)
        Me.ButDelSelected.Text = "Remove"
        Me.ButDelSelected.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButDelSelected.ToolTipText = "Remove Selected Tracks"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(71, 6)
        '
        'ButMoveUp
        '
        Me.ButMoveUp.Image = My.Resources.Resources.ASX_Upload_blue_16x
        Me.ButMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButMoveUp.Name = "ButMoveUp"
        Me.ButMoveUp.Size = New System.Drawing.Size(71, 33)
        Me.ButMoveUp.Text = "Move Up"
        Me.ButMoveUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(71, 6)
        '
        'ButMoveDown
        '
        Me.ButMoveDown.Image = My.Resources.Resources.ASX_Download_blue_16x
        Me.ButMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButMoveDown.Name = "ButMoveDown"
        Me.ButMoveDown.Size = New System.Drawing.Size(71, 33)
        Me.ButMoveDown.Text = "Move Down"
        Me.ButMoveDown.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(71, 6)
        '
        'DGVTracks
        '
        Me.DGVTracks.AllowDrop = True
        Me.DGVTracks.AllowUserToAddRows = False
        Me.DGVTracks.AllowUserToDeleteRows = False
        Me.DGVTracks.AllowUserToResizeRows = False
        Me.DGVTracks.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGVTracks.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DGVTracks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVTracks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TFileName, Me.TName, Me.TLen, Me.TLenSec, Me.TFullPath})
        Me.DGVTracks.Dock = System.Windows.Forms.DockStyle.Left
        Me.DGVTracks.Location = New System.Drawing.Point(3, 3)
        Me.DGVTracks.Name = "DGVTracks"
        Me.DGVTracks.RowHeadersVisible = False
        Me.DGVTracks.RowTemplate.Height = 25
        Me.DGVTracks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVTracks.Size = New System.Drawing.Size(469, 616)
        Me.DGVTracks.TabIndex = 0
        '
        'TFileName
        '
        Me.TFileName.HeaderText = "Filename"
        Me.TFileName.Name = "TFileName"
        Me.TFileName.ReadOnly = True
        Me.TFileName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TName
        '
        Me.TName.HeaderText = "Track Name"
        Me.TName.Name = "TName"
        Me.TName.ReadOnly = True
        Me.TName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TName.Width = 94
        '
        'TLen
        '
        Me.TLen.HeaderText = "Len"
        Me.TLen.Name = "TLen"
        Me.TLen.ReadOnly = True
        Me.TLen.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TLen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TLen.Width = 55
        '
        'TLenSec
        '
        Me.TLenSec.HeaderText = "TLenSec"
        Me.TLenSec.Name = "TLenSec"
        Me.TLenSec.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TLenSec.Visible = False
        '
        'TFullPath
        '
        Me.TFullPath.HeaderText = "TFullPAth"
        Me.TFullPath.Name = "TFullPath"
        Me.TFullPath.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.ButUpdatePlaylist)
        Me.TabPage2.Controls.Add(Me.ButUpdateOptions)
        Me.TabPage2.Controls.Add(Me.PBUpdateOptions)
        Me.TabPage2.Controls.Add(Me.ButNewTransmission)
        Me.TabPage2.Controls.Add(Me.PBNewTransmission2)
        Me.TabPage2.Controls.Add(Me.PBNewTransmission1)
        Me.TabPage2.Controls.Add(Me.GBRadioOptions)
        Me.TabPage2.Controls.Add(Me.PBUpdatePlaylist)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(900, 622)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Manage & Export Radio BRIVONOR Playlists"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(659, 377)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(192, 214)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'ButUpdatePlaylist
        '
        Me.ButUpdatePlaylist.Location = New System.Drawing.Point(292, 103)
        Me.ButUpdatePlaylist.Name = "ButUpdatePlaylist"
        Me.ButUpdatePlaylist.Size = New System.Drawing.Size(75, 23)
        Me.ButUpdatePlaylist.TabIndex = 4
        Me.ButUpdatePlaylist.Text = "Update"
        Me.ButUpdatePlaylist.UseVisualStyleBackColor = True
        '
        'ButUpdateOptions
        '
        Me.ButUpdateOptions.Location = New System.Drawing.Point(557, 239)
        Me.ButUpdateOptions.Name = "ButUpdateOptions"
        Me.ButUpdateOptions.Size = New System.Drawing.Size(75, 23)
        Me.ButUpdateOptions.TabIndex = 11
        Me.ButUpdateOptions.Text = "Update"
        Me.ButUpdateOptions.UseVisualStyleBackColor = True
        '
        'PBUpdateOptions
        '
        Me.PBUpdateOptions.Image = CType(resources.GetObject("PBUpdateOptions.Image"), System.Drawing.Image)
        Me.PBUpdateOptions.Location = New System.Drawing.Point(533, 205)
        Me.PBUpdateOptions.Name = "PBUpdateOptions"
        Me.PBUpdateOptions.Size = New System.Drawing.Size(120, 48)
        Me.PBUpdateOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBUpdateOptions.TabIndex = 10
        Me.PBUpdateOptions.TabStop = False
        '
        'ButNewTransmission
        '
        Me.ButNewTransmission.Location = New System.Drawing.Point(417, 103)
        Me.ButNewTransmission.Name = "ButNewTransmission"
        Me.ButNewTransmission.Size = New System.Drawing.Size(75, 23)
        Me.ButNewTransmission.TabIndex = 9
        Me.ButNewTransmission.Text = "Create"
        Me.ButNewTransmission.UseVisualStyleBackColor = True
        '
        'PBNewTransmission2
        '
        Me.PBNewTransmission2.Image = CType(resources.GetObject("PBNewTransmission2.Image"), System.Drawing.Image)
        Me.PBNewTransmission2.Location = New System.Drawing.Point(438, 112)
        Me.PBNewTransmission2.Name = "PBNewTransmission2"
        Me.PBNewTransmission2.Size = New System.Drawing.Size(35, 77)
        Me.PBNewTransmission2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBNewTransmission2.TabIndex = 8
        Me.PBNewTransmission2.TabStop = False
        '
        'PBNewTransmission1
        '
        Me.PBNewTransmission1.Image = CType(resources.GetObject("PBNewTransmission1.Image"), System.Drawing.Image)
        Me.PBNewTransmission1.Location = New System.Drawing.Point(270, 20)
        Me.PBNewTransmission1.Name = "PBNewTransmission1"
        Me.PBNewTransmission1.Size = New System.Drawing.Size(502, 94)
        Me.PBNewTransmission1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBNewTransmission1.TabIndex = 6
        Me.PBNewTransmission1.TabStop = False
        '
        'GBRadioOptions
        '
        Me.GBRadioOptions.Controls.Add(Me.TextBox2)
        Me.GBRadioOptions.Controls.Add(Me.RBCoalRed)
        Me.GBRadioOptions.Controls.Add(Me.RBCoalBlue)
        Me.GBRadioOptions.Controls.Add(Me.CBLoop)
        Me.GBRadioOptions.Controls.Add(Me.GroupBox8)
        Me.GBRadioOptions.Location = New System.Drawing.Point(659, 120)
        Me.GBRadioOptions.Name = "GBRadioOptions"
        Me.GBRadioOptions.Size = New System.Drawing.Size(192, 236)
        Me.GBRadioOptions.TabIndex = 5
        Me.GBRadioOptions.TabStop = False
        Me.GBRadioOptions.Text = "Transmission Options"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Location = New System.Drawing.Point(20, 181)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(87, 45)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "F10 Start/Stop Transmission " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for Coalition "
        '
        'RBCoalRed
        '
        Me.RBCoalRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBCoalRed.AutoSize = True
        Me.RBCoalRed.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBCoalRed.Location = New System.Drawing.Point(119, 205)
        Me.RBCoalRed.Name = "RBCoalRed"
        Me.RBCoalRed.Size = New System.Drawing.Size(45, 17)
        Me.RBCoalRed.TabIndex = 6
        Me.RBCoalRed.TabStop = True
        Me.RBCoalRed.Text = "Red"
        Me.RBCoalRed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBCoalRed.UseVisualStyleBackColor = True
        '
        'RBCoalBlue
        '
        Me.RBCoalBlue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBCoalBlue.AutoSize = True
        Me.RBCoalBlue.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBCoalBlue.Checked = True
        Me.RBCoalBlue.Location = New System.Drawing.Point(117, 180)
        Me.RBCoalBlue.Name = "RBCoalBlue"
        Me.RBCoalBlue.Size = New System.Drawing.Size(47, 17)
        Me.RBCoalBlue.TabIndex = 5
        Me.RBCoalBlue.TabStop = True
        Me.RBCoalBlue.Text = "Blue"
        Me.RBCoalBlue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBCoalBlue.UseVisualStyleBackColor = True
        '
        'CBLoop
        '
        Me.CBLoop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CBLoop.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBLoop.Checked = True
        Me.CBLoop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBLoop.Location = New System.Drawing.Point(50, 140)
        Me.CBLoop.Name = "CBLoop"
        Me.CBLoop.Size = New System.Drawing.Size(114, 25)
        Me.CBLoop.TabIndex = 4
        Me.CBLoop.Text = "Loop broadcast ?"
        Me.CBLoop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBLoop.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.NUDFreq)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.RBFM)
        Me.GroupBox8.Controls.Add(Me.RBAM)
        Me.GroupBox8.Location = New System.Drawing.Point(16, 21)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(170, 102)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Broadcast"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(130, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "MHz"
        '
        'NUDFreq
        '
        Me.NUDFreq.Location = New System.Drawing.Point(76, 70)
        Me.NUDFreq.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUDFreq.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUDFreq.Name = "NUDFreq"
        Me.NUDFreq.Size = New System.Drawing.Size(48, 22)
        Me.NUDFreq.TabIndex = 5
        Me.NUDFreq.Value = New Decimal(New Integer() {135, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Frequency"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Band"
        '
        'RBFM
        '
        Me.RBFM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBFM.AutoSize = True
        Me.RBFM.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBFM.Location = New System.Drawing.Point(99, 41)
        Me.RBFM.Name = "RBFM"
        Me.RBFM.Size = New System.Drawing.Size(41, 17)
        Me.RBFM.TabIndex = 1
        Me.RBFM.TabStop = True
        Me.RBFM.Text = "FM"
        Me.RBFM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBFM.UseVisualStyleBackColor = True
        '
        'RBAM
        '
        Me.RBAM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBAM.AutoSize = True
        Me.RBAM.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBAM.Checked = True
        Me.RBAM.Location = New System.Drawing.Point(98, 18)
        Me.RBAM.Name = "RBAM"
        Me.RBAM.Size = New System.Drawing.Size(42, 17)
        Me.RBAM.TabIndex = 0
        Me.RBAM.TabStop = True
        Me.RBAM.Text = "AM"
        Me.RBAM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBAM.UseVisualStyleBackColor = True
        '
        'PBUpdatePlaylist
        '
        Me.PBUpdatePlaylist.Image = CType(resources.GetObject("PBUpdatePlaylist.Image"), System.Drawing.Image)
        Me.PBUpdatePlaylist.Location = New System.Drawing.Point(270, 20)
        Me.PBUpdatePlaylist.Name = "PBUpdatePlaylist"
        Me.PBUpdatePlaylist.Size = New System.Drawing.Size(125, 169)
        Me.PBUpdatePlaylist.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBUpdatePlaylist.TabIndex = 3
        Me.PBUpdatePlaylist.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TBSelectedFile)
        Me.GroupBox7.Controls.Add(Me.SplitExplorer)
        Me.GroupBox7.Controls.Add(Me.ButMissionBase)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 184)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(519, 430)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Select Mission File"
        '
        'TBSelectedFile
        '
        Me.TBSelectedFile.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TBSelectedFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBSelectedFile.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.TBSelectedFile.Location = New System.Drawing.Point(210, 21)
        Me.TBSelectedFile.Multiline = True
        Me.TBSelectedFile.Name = "TBSelectedFile"
        Me.TBSelectedFile.ReadOnly = True
        Me.TBSelectedFile.Size = New System.Drawing.Size(294, 35)
        Me.TBSelectedFile.TabIndex = 4
        '
        'SplitExplorer
        '
        Me.SplitExplorer.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.SplitExplorer.Location = New System.Drawing.Point(16, 64)
        Me.SplitExplorer.Name = "SplitExplorer"
        '
        'SplitExplorer.Panel1
        '
        Me.SplitExplorer.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitExplorer.Panel2
        '
        Me.SplitExplorer.Panel2.Controls.Add(Me.ListView1)
        Me.SplitExplorer.Size = New System.Drawing.Size(488, 353)
        Me.SplitExplorer.SplitterDistance = 189
        Me.SplitExplorer.TabIndex = 3
        '
        'TreeView1
        '
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(189, 353)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "FolderClosed_16x.png")
        Me.ImageList1.Images.SetKeyName(1, "Document_16x.png")
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(295, 353)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        '
        'ButMissionBase
        '
        Me.ButMissionBase.Location = New System.Drawing.Point(16, 19)
        Me.ButMissionBase.Name = "ButMissionBase"
        Me.ButMissionBase.Size = New System.Drawing.Size(78, 37)
        Me.ButMissionBase.TabIndex = 2
        Me.ButMissionBase.Text = "Select Base Folder"
        Me.ButMissionBase.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ButCopyDelete)
        Me.GroupBox6.Controls.Add(Me.LBSelPlaylist)
        Me.GroupBox6.Controls.Add(Me.RBSelPlaylist)
        Me.GroupBox6.Controls.Add(Me.RBCurrPlaylist)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(256, 172)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Select Playlist"
        '
        'ButCopyDelete
        '
        Me.ButCopyDelete.Location = New System.Drawing.Point(16, 31)
        Me.ButCopyDelete.Name = "ButCopyDelete"
        Me.ButCopyDelete.Size = New System.Drawing.Size(66, 23)
        Me.ButCopyDelete.TabIndex = 5
        Me.ButCopyDelete.Text = "Delete"
        Me.ButCopyDelete.UseVisualStyleBackColor = True
        Me.ButCopyDelete.Visible = False
        '
        'LBSelPlaylist
        '
        Me.LBSelPlaylist.Enabled = False
        Me.LBSelPlaylist.FormattingEnabled = True
        Me.LBSelPlaylist.Location = New System.Drawing.Point(16, 60)
        Me.LBSelPlaylist.Name = "LBSelPlaylist"
        Me.LBSelPlaylist.Size = New System.Drawing.Size(211, 95)
        Me.LBSelPlaylist.TabIndex = 4
        '
        'RBSelPlaylist
        '
        Me.RBSelPlaylist.AutoSize = True
        Me.RBSelPlaylist.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBSelPlaylist.Location = New System.Drawing.Point(132, 37)
        Me.RBSelPlaylist.Name = "RBSelPlaylist"
        Me.RBSelPlaylist.Size = New System.Drawing.Size(115, 17)
        Me.RBSelPlaylist.TabIndex = 3
        Me.RBSelPlaylist.Text = "Use a Saved Copy"
        Me.RBSelPlaylist.UseVisualStyleBackColor = True
        '
        'RBCurrPlaylist
        '
        Me.RBCurrPlaylist.AutoSize = True
        Me.RBCurrPlaylist.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RBCurrPlaylist.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBCurrPlaylist.Checked = True
        Me.RBCurrPlaylist.Location = New System.Drawing.Point(123, 14)
        Me.RBCurrPlaylist.Name = "RBCurrPlaylist"
        Me.RBCurrPlaylist.Size = New System.Drawing.Size(124, 17)
        Me.RBCurrPlaylist.TabIndex = 2
        Me.RBCurrPlaylist.TabStop = True
        Me.RBCurrPlaylist.Text = "Use Current Playlist"
        Me.RBCurrPlaylist.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Audio Files(*.mp3;*.m4a;*.ogg;*.wav)|*.mp3;*.m4a;*.ogg;*.wav"
        Me.OpenFileDialog1.Multiselect = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.SettingsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(908, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSaveCurrentTrackList, Me.MenuLoadTrackList, Me.DeleteATrackListToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "File"
        '
        'MenuSaveCurrentTrackList
        '
        Me.MenuSaveCurrentTrackList.Name = "MenuSaveCurrentTrackList"
        Me.MenuSaveCurrentTrackList.Size = New System.Drawing.Size(184, 22)
        Me.MenuSaveCurrentTrackList.Text = "Save Track List to File"
        '
        'MenuLoadTrackList
        '
        Me.MenuLoadTrackList.Name = "MenuLoadTrackList"
        Me.MenuLoadTrackList.Size = New System.Drawing.Size(184, 22)
        Me.MenuLoadTrackList.Text = "Load Track List"
        '
        'DeleteATrackListToolStripMenuItem
        '
        Me.DeleteATrackListToolStripMenuItem.Name = "DeleteATrackListToolStripMenuItem"
        Me.DeleteATrackListToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DeleteATrackListToolStripMenuItem.Text = "Delete a Track List"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuRestoreLastTracklist})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'MenuRestoreLastTracklist
        '
        Me.MenuRestoreLastTracklist.Checked = True
        Me.MenuRestoreLastTracklist.CheckOnClick = True
        Me.MenuRestoreLastTracklist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuRestoreLastTracklist.Name = "MenuRestoreLastTracklist"
        Me.MenuRestoreLastTracklist.Size = New System.Drawing.Size(226, 22)
        Me.MenuRestoreLastTracklist.Text = "Restore Last Tracklist on Start"
        '
        'FBDialog
        '
        '
        'FBDialogBRIVONOR
        '
        Me.FBDialogBRIVONOR.Description = "Select Folder to Save Created _BRIVONOR Mission Files"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(908, 675)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Radio BRIVONOR for DCS"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.BOXPlaylist.ResumeLayout(False)
        Me.BOXPlaylist.PerformLayout()
        Me.GBPlaylist.ResumeLayout(False)
        Me.GBPlaylist.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NUDPlaylistLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BoxLeadEnd.ResumeLayout(False)
        Me.BoxLeadEnd.PerformLayout()
        CType(Me.NUDTrackLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDEndSecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDLeadSecs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DGVTracks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBUpdateOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBNewTransmission2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBNewTransmission1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBRadioOptions.ResumeLayout(False)
        Me.GBRadioOptions.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.NUDFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBUpdatePlaylist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.SplitExplorer.Panel1.ResumeLayout(False)
        Me.SplitExplorer.Panel2.ResumeLayout(False)
        CType(Me.SplitExplorer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitExplorer.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
