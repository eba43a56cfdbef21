Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.tabSettings = New System.Windows.Forms.TabControl()
        Me.tabpPlaylists = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnCopyPlaylist = New System.Windows.Forms.Button()
        Me.imlTrackVolume = New System.Windows.Forms.ImageList(Me.components)
        Me.livPlaylists = New System.Windows.Forms.ListView()
        Me.colhPlaylistNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colhPlaylistName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnAddPlaylist = New System.Windows.Forms.Button()
        Me.btnDeletePlaylist = New System.Windows.Forms.Button()
        Me.btnSetKeyCode = New System.Windows.Forms.Button()
        Me.btnSwitchAutoPlay = New System.Windows.Forms.Button()
        Me.btnRemoveTrackVolume = New System.Windows.Forms.Button()
        Me.btnSetTrackVolume = New System.Windows.Forms.Button()
        Me.livMediaList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnAddFile = New System.Windows.Forms.Button()
        Me.btnDeleteFile = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.tabpRemote = New System.Windows.Forms.TabPage()
        Me.picLock1 = New System.Windows.Forms.PictureBox()
        Me.btnTest2 = New System.Windows.Forms.Button()
        Me.btnTest4 = New System.Windows.Forms.Button()
        Me.btnTest6 = New System.Windows.Forms.Button()
        Me.btnTest5 = New System.Windows.Forms.Button()
        Me.btnTest3 = New System.Windows.Forms.Button()
        Me.btnTest1 = New System.Windows.Forms.Button()
        Me.cmbControl5 = New System.Windows.Forms.ComboBox()
        Me.lblControl1 = New System.Windows.Forms.Label()
        Me.cmbControl3 = New System.Windows.Forms.ComboBox()
        Me.cmbControl4 = New System.Windows.Forms.ComboBox()
        Me.cmbControl6 = New System.Windows.Forms.ComboBox()
        Me.lblControl2 = New System.Windows.Forms.Label()
        Me.txtVolume = New System.Windows.Forms.Label()
        Me.txtTrack = New System.Windows.Forms.Label()
        Me.txtPlaylist = New System.Windows.Forms.Label()
        Me.lblVolume = New System.Windows.Forms.Label()
        Me.lblTrack = New System.Windows.Forms.Label()
        Me.lblPlaylist = New System.Windows.Forms.Label()
        Me.picRemoteControl = New System.Windows.Forms.PictureBox()
        Me.tabpPedals = New System.Windows.Forms.TabPage()
        Me.cmbImpulse12 = New System.Windows.Forms.ComboBox()
        Me.cmbImpulse10 = New System.Windows.Forms.ComboBox()
        Me.cmbImpulse8 = New System.Windows.Forms.ComboBox()
        Me.cmbImpulse11 = New System.Windows.Forms.ComboBox()
        Me.cmbImpulse9 = New System.Windows.Forms.ComboBox()
        Me.cmbImpulse7 = New System.Windows.Forms.ComboBox()
        Me.btnTest12 = New System.Windows.Forms.Button()
        Me.btnTest11 = New System.Windows.Forms.Button()
        Me.cmbControl11 = New System.Windows.Forms.ComboBox()
        Me.cmbControl12 = New System.Windows.Forms.ComboBox()
        Me.btnTest10 = New System.Windows.Forms.Button()
        Me.btnTest9 = New System.Windows.Forms.Button()
        Me.cmbControl9 = New System.Windows.Forms.ComboBox()
        Me.cmbControl10 = New System.Windows.Forms.ComboBox()
        Me.btnTest8 = New System.Windows.Forms.Button()
        Me.btnTest7 = New System.Windows.Forms.Button()
        Me.cmbControl7 = New System.Windows.Forms.ComboBox()
        Me.cmbControl8 = New System.Windows.Forms.ComboBox()
        Me.txtVolume2 = New System.Windows.Forms.Label()
        Me.txtTrack2 = New System.Windows.Forms.Label()
        Me.txtPlaylist2 = New System.Windows.Forms.Label()
        Me.lblVolume2 = New System.Windows.Forms.Label()
        Me.lblTrack2 = New System.Windows.Forms.Label()
        Me.lblPlaylist2 = New System.Windows.Forms.Label()
        Me.picLock2 = New System.Windows.Forms.PictureBox()
        Me.picPedal2 = New System.Windows.Forms.PictureBox()
        Me.picPedal1 = New System.Windows.Forms.PictureBox()
        Me.tabRemote2 = New System.Windows.Forms.TabPage()
        Me.cmbImpulse100 = New System.Windows.Forms.ComboBox()
        Me.btnTest100 = New System.Windows.Forms.Button()
        Me.cmbControl100 = New System.Windows.Forms.ComboBox()
        Me.txtVolume3 = New System.Windows.Forms.Label()
        Me.txtTrack3 = New System.Windows.Forms.Label()
        Me.txtPlaylist3 = New System.Windows.Forms.Label()
        Me.lblVolume3 = New System.Windows.Forms.Label()
        Me.lblTrack3 = New System.Windows.Forms.Label()
        Me.lblPlaylist3 = New System.Windows.Forms.Label()
        Me.tabPcControl = New System.Windows.Forms.TabPage()
        Me.grvPcControl = New System.Windows.Forms.DataGridView()
        Me.colButton = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabpSettings = New System.Windows.Forms.TabPage()
        Me.grpSound = New System.Windows.Forms.GroupBox()
        Me.txtPeakIncrease = New System.Windows.Forms.TextBox()
        Me.cmbPeakInDuration = New System.Windows.Forms.ComboBox()
        Me.cmbPeakDuration = New System.Windows.Forms.ComboBox()
        Me.lblPeakInDuration = New System.Windows.Forms.Label()
        Me.lblPeakIncrease = New System.Windows.Forms.Label()
        Me.lblPeakDuration = New System.Windows.Forms.Label()
        Me.lblVolumeStep = New System.Windows.Forms.Label()
        Me.lblAutoPlayNext = New System.Windows.Forms.Label()
        Me.cmbFadeTime = New System.Windows.Forms.ComboBox()
        Me.cmbAutoPlayNext = New System.Windows.Forms.ComboBox()
        Me.lblFadeTime = New System.Windows.Forms.Label()
        Me.cmbVolumeStep = New System.Windows.Forms.ComboBox()
        Me.grpSystem = New System.Windows.Forms.GroupBox()
        Me.lblInvertTimer = New System.Windows.Forms.Label()
        Me.cmbInvertTimer = New System.Windows.Forms.ComboBox()
        Me.txtPlaylistPrefix = New System.Windows.Forms.TextBox()
        Me.lblPlaylistPrefix = New System.Windows.Forms.Label()
        Me.txtReceiveTimer = New System.Windows.Forms.TextBox()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.lblReceiveTimer = New System.Windows.Forms.Label()
        Me.cmbComPort = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSendConfirmation = New System.Windows.Forms.Label()
        Me.cmbSendConfirmation = New System.Windows.Forms.ComboBox()
        Me.tabSettings.SuspendLayout()
        Me.tabpPlaylists.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tabpRemote.SuspendLayout()
        CType(Me.picLock1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoteControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpPedals.SuspendLayout()
        CType(Me.picLock2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPedal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPedal1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRemote2.SuspendLayout()
        Me.tabPcControl.SuspendLayout()
        CType(Me.grvPcControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpSettings.SuspendLayout()
        Me.grpSound.SuspendLayout()
        Me.grpSystem.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.tabpPlaylists)
        Me.tabSettings.Controls.Add(Me.tabpRemote)
        Me.tabSettings.Controls.Add(Me.tabpPedals)
        Me.tabSettings.Controls.Add(Me.tabRemote2)
        Me.tabSettings.Controls.Add(Me.tabPcControl)
        Me.tabSettings.Controls.Add(Me.tabpSettings)
        Me.tabSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSettings.Location = New System.Drawing.Point(15, 15)
        Me.tabSettings.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.SelectedIndex = 0
        Me.tabSettings.Size = New System.Drawing.Size(1240, 570)
        Me.tabSettings.TabIndex = 0
        '
        'tabpPlaylists
        '
        Me.tabpPlaylists.Controls.Add(Me.SplitContainer1)
        Me.tabpPlaylists.Location = New System.Drawing.Point(4, 47)
        Me.tabpPlaylists.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabpPlaylists.Name = "tabpPlaylists"
        Me.tabpPlaylists.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabpPlaylists.Size = New System.Drawing.Size(1232, 519)
        Me.tabpPlaylists.TabIndex = 0
        Me.tabpPlaylists.Text = "Playlists"
        Me.tabpPlaylists.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(10, 8)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnCopyPlaylist)
        Me.SplitContainer1.Panel1.Controls.Add(Me.livPlaylists)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnAddPlaylist)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnDeletePlaylist)
        Me.SplitContainer1.Panel1MinSize = 150
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSetKeyCode)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSwitchAutoPlay)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnRemoveTrackVolume)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSetTrackVolume)
        Me.SplitContainer1.Panel2.Controls.Add(Me.livMediaList)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnUp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnAddFile)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDeleteFile)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDown)
        Me.SplitContainer1.Panel2MinSize = 370
        Me.SplitContainer1.Size = New System.Drawing.Size(1212, 500)
        Me.SplitContainer1.SplitterDistance = 374
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 8
        Me.SplitContainer1.TabStop = False
        '
        'btnCopyPlaylist
        '
        Me.btnCopyPlaylist.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyPlaylist.ImageIndex = 3
        Me.btnCopyPlaylist.ImageList = Me.imlTrackVolume
        Me.btnCopyPlaylist.Location = New System.Drawing.Point(278, 434)
        Me.btnCopyPlaylist.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCopyPlaylist.Name = "btnCopyPlaylist"
        Me.btnCopyPlaylist.Size = New System.Drawing.Size(62, 62)
        Me.btnCopyPlaylist.TabIndex = 3
        Me.btnCopyPlaylist.UseVisualStyleBackColor = True
        '
        'imlTrackVolume
        '
        Me.imlTrackVolume.ImageStream = CType(resources.GetObject("imlTrackVolume.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTrackVolume.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTrackVolume.Images.SetKeyName(0, "SetVolume.gif")
        Me.imlTrackVolume.Images.SetKeyName(1, "ResetVolume.gif")
        Me.imlTrackVolume.Images.SetKeyName(2, "Autoplay.gif")
        Me.imlTrackVolume.Images.SetKeyName(3, "copy.gif")
        Me.imlTrackVolume.Images.SetKeyName(4, "key.gif")
        '
        'livPlaylists
        '
        Me.livPlaylists.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhPlaylistNo, Me.colhPlaylistName})
        Me.livPlaylists.Dock = System.Windows.Forms.DockStyle.Top
        Me.livPlaylists.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.livPlaylists.FullRowSelect = True
        Me.livPlaylists.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.livPlaylists.HideSelection = False
        Me.livPlaylists.Location = New System.Drawing.Point(0, 0)
        Me.livPlaylists.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.livPlaylists.MultiSelect = False
        Me.livPlaylists.Name = "livPlaylists"
        Me.livPlaylists.Size = New System.Drawing.Size(374, 429)
        Me.livPlaylists.TabIndex = 1
        Me.livPlaylists.TabStop = False
        Me.livPlaylists.UseCompatibleStateImageBehavior = False
        Me.livPlaylists.View = System.Windows.Forms.View.Details
        '
        'colhPlaylistNo
        '
        Me.colhPlaylistNo.Text = "No."
        '
        'colhPlaylistName
        '
        Me.colhPlaylistName.Text = "Name"
        Me.colhPlaylistName.Width = 400
        '
        'btnAddPlaylist
        '
        Me.btnAddPlaylist.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPlaylist.Location = New System.Drawing.Point(4, 434)
        Me.btnAddPlaylist.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAddPlaylist.Name = "btnAddPlaylist"
        Me.btnAddPlaylist.Size = New System.Drawing.Size(81, 62)
        Me.btnAddPlaylist.TabIndex = 1
        Me.btnAddPlaylist.Text = "+"
        Me.btnAddPlaylist.UseVisualStyleBackColor = True
        '
        'btnDeletePlaylist
        '
        Me.btnDeletePlaylist.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeletePlaylist.Location = New System.Drawing.Point(92, 434)
        Me.btnDeletePlaylist.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDeletePlaylist.Name = "btnDeletePlaylist"
        Me.btnDeletePlaylist.Size = New System.Drawing.Size(81, 62)
        Me.btnDeletePlaylist.TabIndex = 2
        Me.btnDeletePlaylist.Text = "-"
        Me.btnDeletePlaylist.UseVisualStyleBackColor = True
        '
        'btnSetKeyCode
        '
        Me.btnSetKeyCode.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte), True)
        Me.btnSetKeyCode.ImageList = Me.imlTrackVolume
        Me.btnSetKeyCode.Location = New System.Drawing.Point(712, 434)
        Me.btnSetKeyCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSetKeyCode.Name = "btnSetKeyCode"
        Me.btnSetKeyCode.Size = New System.Drawing.Size(62, 62)
        Me.btnSetKeyCode.TabIndex = 10
        Me.btnSetKeyCode.Text = "Key"
        Me.btnSetKeyCode.UseVisualStyleBackColor = True
        '
        'btnSwitchAutoPlay
        '
        Me.btnSwitchAutoPlay.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSwitchAutoPlay.ImageIndex = 2
        Me.btnSwitchAutoPlay.ImageList = Me.imlTrackVolume
        Me.btnSwitchAutoPlay.Location = New System.Drawing.Point(625, 434)
        Me.btnSwitchAutoPlay.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSwitchAutoPlay.Name = "btnSwitchAutoPlay"
        Me.btnSwitchAutoPlay.Size = New System.Drawing.Size(62, 62)
        Me.btnSwitchAutoPlay.TabIndex = 9
        Me.btnSwitchAutoPlay.UseVisualStyleBackColor = True
        '
        'btnRemoveTrackVolume
        '
        Me.btnRemoveTrackVolume.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveTrackVolume.ImageIndex = 1
        Me.btnRemoveTrackVolume.ImageList = Me.imlTrackVolume
        Me.btnRemoveTrackVolume.Location = New System.Drawing.Point(538, 434)
        Me.btnRemoveTrackVolume.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRemoveTrackVolume.Name = "btnRemoveTrackVolume"
        Me.btnRemoveTrackVolume.Size = New System.Drawing.Size(62, 62)
        Me.btnRemoveTrackVolume.TabIndex = 8
        Me.btnRemoveTrackVolume.UseVisualStyleBackColor = True
        '
        'btnSetTrackVolume
        '
        Me.btnSetTrackVolume.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetTrackVolume.ImageIndex = 0
        Me.btnSetTrackVolume.ImageList = Me.imlTrackVolume
        Me.btnSetTrackVolume.Location = New System.Drawing.Point(538, 434)
        Me.btnSetTrackVolume.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSetTrackVolume.Name = "btnSetTrackVolume"
        Me.btnSetTrackVolume.Size = New System.Drawing.Size(62, 62)
        Me.btnSetTrackVolume.TabIndex = 7
        Me.btnSetTrackVolume.UseVisualStyleBackColor = True
        '
        'livMediaList
        '
        Me.livMediaList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader4, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.livMediaList.Dock = System.Windows.Forms.DockStyle.Top
        Me.livMediaList.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.livMediaList.FullRowSelect = True
        Me.livMediaList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.livMediaList.HideSelection = False
        Me.livMediaList.Location = New System.Drawing.Point(0, 0)
        Me.livMediaList.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.livMediaList.MultiSelect = False
        Me.livMediaList.Name = "livMediaList"
        Me.livMediaList.Size = New System.Drawing.Size(833, 429)
        Me.livMediaList.TabIndex = 7
        Me.livMediaList.TabStop = False
        Me.livMediaList.UseCompatibleStateImageBehavior = False
        Me.livMediaList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Track"
        Me.ColumnHeader1.Width = 75
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Title"
        Me.ColumnHeader2.Width = 360
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Volume"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 95
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Time"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Play next"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Keycode"
        Me.ColumnHeader6.Width = 180
        '
        'btnUp
        '
        Me.btnUp.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp.Location = New System.Drawing.Point(181, 434)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(125, 62)
        Me.btnUp.TabIndex = 5
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnAddFile
        '
        Me.btnAddFile.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddFile.Location = New System.Drawing.Point(4, 434)
        Me.btnAddFile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAddFile.Name = "btnAddFile"
        Me.btnAddFile.Size = New System.Drawing.Size(81, 62)
        Me.btnAddFile.TabIndex = 3
        Me.btnAddFile.Text = "+"
        Me.btnAddFile.UseVisualStyleBackColor = True
        '
        'btnDeleteFile
        '
        Me.btnDeleteFile.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteFile.Location = New System.Drawing.Point(92, 434)
        Me.btnDeleteFile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDeleteFile.Name = "btnDeleteFile"
        Me.btnDeleteFile.Size = New System.Drawing.Size(81, 62)
        Me.btnDeleteFile.TabIndex = 4
        Me.btnDeleteFile.Text = "-"
        Me.btnDeleteFile.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.Location = New System.Drawing.Point(314, 434)
        Me.btnDown.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(125, 62)
        Me.btnDown.TabIndex = 6
        Me.btnDown.Text = "Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'tabpRemote
        '
        Me.tabpRemote.Controls.Add(Me.picLock1)
        Me.tabpRemote.Controls.Add(Me.btnTest2)
        Me.tabpRemote.Controls.Add(Me.btnTest4)
        Me.tabpRemote.Controls.Add(Me.btnTest6)
        Me.tabpRemote.Controls.Add(Me.btnTest5)
        Me.tabpRemote.Controls.Add(Me.btnTest3)
        Me.tabpRemote.Controls.Add(Me.btnTest1)
        Me.tabpRemote.Controls.Add(Me.cmbControl5)
        Me.tabpRemote.Controls.Add(Me.lblControl1)
        Me.tabpRemote.Controls.Add(Me.cmbControl3)
        Me.tabpRemote.Controls.Add(Me.cmbControl4)
        Me.tabpRemote.Controls.Add(Me.cmbControl6)
        Me.tabpRemote.Controls.Add(Me.lblControl2)
        Me.tabpRemote.Controls.Add(Me.txtVolume)
        Me.tabpRemote.Controls.Add(Me.txtTrack)
        Me.tabpRemote.Controls.Add(Me.txtPlaylist)
        Me.tabpRemote.Controls.Add(Me.lblVolume)
        Me.tabpRemote.Controls.Add(Me.lblTrack)
        Me.tabpRemote.Controls.Add(Me.lblPlaylist)
        Me.tabpRemote.Controls.Add(Me.picRemoteControl)
        Me.tabpRemote.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabpRemote.Location = New System.Drawing.Point(4, 47)
        Me.tabpRemote.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabpRemote.Name = "tabpRemote"
        Me.tabpRemote.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabpRemote.Size = New System.Drawing.Size(1232, 519)
        Me.tabpRemote.TabIndex = 1
        Me.tabpRemote.Text = "Control 1"
        Me.tabpRemote.UseVisualStyleBackColor = True
        '
        'picLock1
        '
        Me.picLock1.Image = My.Resources.Resources.Locked1
        Me.picLock1.Location = New System.Drawing.Point(1126, 432)
        Me.picLock1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picLock1.Name = "picLock1"
        Me.picLock1.Size = New System.Drawing.Size(75, 75)
        Me.picLock1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLock1.TabIndex = 36
        Me.picLock1.TabStop = False
        Me.picLock1.Visible = False
        '
        'btnTest2
        '
        Me.btnTest2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest2.Location = New System.Drawing.Point(738, 198)
        Me.btnTest2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest2.Name = "btnTest2"
        Me.btnTest2.Size = New System.Drawing.Size(56, 49)
        Me.btnTest2.TabIndex = 9
        Me.btnTest2.Tag = "2"
        Me.btnTest2.Text = "2"
        Me.btnTest2.UseVisualStyleBackColor = True
        '
        'btnTest4
        '
        Me.btnTest4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest4.Location = New System.Drawing.Point(738, 271)
        Me.btnTest4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest4.Name = "btnTest4"
        Me.btnTest4.Size = New System.Drawing.Size(56, 49)
        Me.btnTest4.TabIndex = 12
        Me.btnTest4.Tag = "4"
        Me.btnTest4.Text = "4"
        Me.btnTest4.UseVisualStyleBackColor = True
        '
        'btnTest6
        '
        Me.btnTest6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest6.Location = New System.Drawing.Point(738, 345)
        Me.btnTest6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest6.Name = "btnTest6"
        Me.btnTest6.Size = New System.Drawing.Size(56, 49)
        Me.btnTest6.TabIndex = 16
        Me.btnTest6.Tag = "6"
        Me.btnTest6.Text = "6"
        Me.btnTest6.UseVisualStyleBackColor = True
        '
        'btnTest5
        '
        Me.btnTest5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest5.Location = New System.Drawing.Point(436, 345)
        Me.btnTest5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest5.Name = "btnTest5"
        Me.btnTest5.Size = New System.Drawing.Size(56, 49)
        Me.btnTest5.TabIndex = 15
        Me.btnTest5.Tag = "5"
        Me.btnTest5.Text = "5"
        Me.btnTest5.UseVisualStyleBackColor = True
        '
        'btnTest3
        '
        Me.btnTest3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest3.Location = New System.Drawing.Point(436, 271)
        Me.btnTest3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest3.Name = "btnTest3"
        Me.btnTest3.Size = New System.Drawing.Size(56, 49)
        Me.btnTest3.TabIndex = 11
        Me.btnTest3.Tag = "3"
        Me.btnTest3.Text = "3"
        Me.btnTest3.UseVisualStyleBackColor = True
        '
        'btnTest1
        '
        Me.btnTest1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest1.Location = New System.Drawing.Point(436, 198)
        Me.btnTest1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest1.Name = "btnTest1"
        Me.btnTest1.Size = New System.Drawing.Size(56, 49)
        Me.btnTest1.TabIndex = 8
        Me.btnTest1.Tag = "1"
        Me.btnTest1.Text = "1"
        Me.btnTest1.UseVisualStyleBackColor = True
        '
        'cmbControl5
        '
        Me.cmbControl5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl5.FormattingEnabled = True
        Me.cmbControl5.Location = New System.Drawing.Point(32, 345)
        Me.cmbControl5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl5.Name = "cmbControl5"
        Me.cmbControl5.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl5.TabIndex = 14
        '
        'lblControl1
        '
        Me.lblControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControl1.Location = New System.Drawing.Point(32, 198)
        Me.lblControl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblControl1.Name = "lblControl1"
        Me.lblControl1.Size = New System.Drawing.Size(392, 49)
        Me.lblControl1.TabIndex = 11
        Me.lblControl1.Text = "Volume down"
        '
        'cmbControl3
        '
        Me.cmbControl3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl3.FormattingEnabled = True
        Me.cmbControl3.Location = New System.Drawing.Point(32, 271)
        Me.cmbControl3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl3.Name = "cmbControl3"
        Me.cmbControl3.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl3.TabIndex = 10
        '
        'cmbControl4
        '
        Me.cmbControl4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl4.FormattingEnabled = True
        Me.cmbControl4.Location = New System.Drawing.Point(806, 271)
        Me.cmbControl4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl4.Name = "cmbControl4"
        Me.cmbControl4.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl4.TabIndex = 13
        '
        'cmbControl6
        '
        Me.cmbControl6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl6.FormattingEnabled = True
        Me.cmbControl6.Location = New System.Drawing.Point(806, 345)
        Me.cmbControl6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl6.Name = "cmbControl6"
        Me.cmbControl6.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl6.TabIndex = 17
        '
        'lblControl2
        '
        Me.lblControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControl2.Location = New System.Drawing.Point(806, 198)
        Me.lblControl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblControl2.Name = "lblControl2"
        Me.lblControl2.Size = New System.Drawing.Size(392, 49)
        Me.lblControl2.TabIndex = 7
        Me.lblControl2.Text = "Volume up"
        '
        'txtVolume
        '
        Me.txtVolume.BackColor = System.Drawing.Color.LightGray
        Me.txtVolume.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolume.Location = New System.Drawing.Point(709, 51)
        Me.txtVolume.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.Size = New System.Drawing.Size(83, 50)
        Me.txtVolume.TabIndex = 5
        Me.txtVolume.Text = "000"
        Me.txtVolume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTrack
        '
        Me.txtTrack.BackColor = System.Drawing.Color.LightGray
        Me.txtTrack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrack.Location = New System.Drawing.Point(579, 51)
        Me.txtTrack.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtTrack.Name = "txtTrack"
        Me.txtTrack.Size = New System.Drawing.Size(74, 50)
        Me.txtTrack.TabIndex = 4
        Me.txtTrack.Text = "00"
        Me.txtTrack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPlaylist
        '
        Me.txtPlaylist.BackColor = System.Drawing.Color.LightGray
        Me.txtPlaylist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlaylist.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaylist.Location = New System.Drawing.Point(442, 51)
        Me.txtPlaylist.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtPlaylist.Name = "txtPlaylist"
        Me.txtPlaylist.Size = New System.Drawing.Size(74, 50)
        Me.txtPlaylist.TabIndex = 3
        Me.txtPlaylist.Text = "00"
        Me.txtPlaylist.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVolume
        '
        Me.lblVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume.Location = New System.Drawing.Point(689, 5)
        Me.lblVolume.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(131, 50)
        Me.lblVolume.TabIndex = 2
        Me.lblVolume.Text = "Volume"
        Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTrack
        '
        Me.lblTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrack.Location = New System.Drawing.Point(565, 5)
        Me.lblTrack.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTrack.Name = "lblTrack"
        Me.lblTrack.Size = New System.Drawing.Size(104, 50)
        Me.lblTrack.TabIndex = 1
        Me.lblTrack.Text = "Track"
        Me.lblTrack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaylist
        '
        Me.lblPlaylist.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaylist.Location = New System.Drawing.Point(420, 5)
        Me.lblPlaylist.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPlaylist.Name = "lblPlaylist"
        Me.lblPlaylist.Size = New System.Drawing.Size(126, 50)
        Me.lblPlaylist.TabIndex = 0
        Me.lblPlaylist.Text = "Playlist"
        Me.lblPlaylist.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picRemoteControl
        '
        Me.picRemoteControl.Image = CType(resources.GetObject("picRemoteControl.Image"), System.Drawing.Image)
        Me.picRemoteControl.Location = New System.Drawing.Point(505, 115)
        Me.picRemoteControl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picRemoteControl.Name = "picRemoteControl"
        Me.picRemoteControl.Size = New System.Drawing.Size(222, 391)
        Me.picRemoteControl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRemoteControl.TabIndex = 6
        Me.picRemoteControl.TabStop = False
        '
        'tabpPedals
        '
        Me.tabpPedals.Controls.Add(Me.cmbImpulse12)
        Me.tabpPedals.Controls.Add(Me.cmbImpulse10)
        Me.tabpPedals.Controls.Add(Me.cmbImpulse8)
        Me.tabpPedals.Controls.Add(Me.cmbImpulse11)
        Me.tabpPedals.Controls.Add(Me.cmbImpulse9)
        Me.tabpPedals.Controls.Add(Me.cmbImpulse7)
        Me.tabpPedals.Controls.Add(Me.btnTest12)
        Me.tabpPedals.Controls.Add(Me.btnTest11)
        Me.tabpPedals.Controls.Add(Me.cmbControl11)
        Me.tabpPedals.Controls.Add(Me.cmbControl12)
        Me.tabpPedals.Controls.Add(Me.btnTest10)
        Me.tabpPedals.Controls.Add(Me.btnTest9)
        Me.tabpPedals.Controls.Add(Me.cmbControl9)
        Me.tabpPedals.Controls.Add(Me.cmbControl10)
        Me.tabpPedals.Controls.Add(Me.btnTest8)
        Me.tabpPedals.Controls.Add(Me.btnTest7)
        Me.tabpPedals.Controls.Add(Me.cmbControl7)
        Me.tabpPedals.Controls.Add(Me.cmbControl8)
        Me.tabpPedals.Controls.Add(Me.txtVolume2)
        Me.tabpPedals.Controls.Add(Me.txtTrack2)
        Me.tabpPedals.Controls.Add(Me.txtPlaylist2)
        Me.tabpPedals.Controls.Add(Me.lblVolume2)
        Me.tabpPedals.Controls.Add(Me.lblTrack2)
        Me.tabpPedals.Controls.Add(Me.lblPlaylist2)
        Me.tabpPedals.Controls.Add(Me.picLock2)
        Me.tabpPedals.Controls.Add(Me.picPedal2)
        Me.tabpPedals.Controls.Add(Me.picPedal1)
        Me.tabpPedals.Location = New System.Drawing.Point(4, 47)
        Me.tabpPedals.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabpPedals.Name = "tabpPedals"
        Me.tabpPedals.Size = New System.Drawing.Size(1232, 519)
        Me.tabpPedals.TabIndex = 3
        Me.tabpPedals.Text = "Control 2"
        Me.tabpPedals.UseVisualStyleBackColor = True
        '
        'cmbImpulse12
        '
        Me.cmbImpulse12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpulse12.FormattingEnabled = True
        Me.cmbImpulse12.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbImpulse12.Location = New System.Drawing.Point(806, 439)
        Me.cmbImpulse12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbImpulse12.Name = "cmbImpulse12"
        Me.cmbImpulse12.Size = New System.Drawing.Size(68, 46)
        Me.cmbImpulse12.TabIndex = 35
        Me.cmbImpulse12.Tag = "12"
        '
        'cmbImpulse10
        '
        Me.cmbImpulse10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpulse10.FormattingEnabled = True
        Me.cmbImpulse10.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbImpulse10.Location = New System.Drawing.Point(806, 328)
        Me.cmbImpulse10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbImpulse10.Name = "cmbImpulse10"
        Me.cmbImpulse10.Size = New System.Drawing.Size(68, 46)
        Me.cmbImpulse10.TabIndex = 29
        Me.cmbImpulse10.Tag = "10"
        '
        'cmbImpulse8
        '
        Me.cmbImpulse8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpulse8.FormattingEnabled = True
        Me.cmbImpulse8.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbImpulse8.Location = New System.Drawing.Point(806, 216)
        Me.cmbImpulse8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbImpulse8.Name = "cmbImpulse8"
        Me.cmbImpulse8.Size = New System.Drawing.Size(68, 46)
        Me.cmbImpulse8.TabIndex = 23
        Me.cmbImpulse8.Tag = "8"
        '
        'cmbImpulse11
        '
        Me.cmbImpulse11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpulse11.FormattingEnabled = True
        Me.cmbImpulse11.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbImpulse11.Location = New System.Drawing.Point(356, 439)
        Me.cmbImpulse11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbImpulse11.Name = "cmbImpulse11"
        Me.cmbImpulse11.Size = New System.Drawing.Size(68, 46)
        Me.cmbImpulse11.TabIndex = 31
        Me.cmbImpulse11.Tag = "11"
        '
        'cmbImpulse9
        '
        Me.cmbImpulse9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpulse9.FormattingEnabled = True
        Me.cmbImpulse9.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbImpulse9.Location = New System.Drawing.Point(356, 328)
        Me.cmbImpulse9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbImpulse9.Name = "cmbImpulse9"
        Me.cmbImpulse9.Size = New System.Drawing.Size(68, 46)
        Me.cmbImpulse9.TabIndex = 25
        Me.cmbImpulse9.Tag = "9"
        '
        'cmbImpulse7
        '
        Me.cmbImpulse7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpulse7.FormattingEnabled = True
        Me.cmbImpulse7.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbImpulse7.Location = New System.Drawing.Point(356, 216)
        Me.cmbImpulse7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbImpulse7.Name = "cmbImpulse7"
        Me.cmbImpulse7.Size = New System.Drawing.Size(68, 46)
        Me.cmbImpulse7.TabIndex = 19
        Me.cmbImpulse7.Tag = "7"
        '
        'btnTest12
        '
        Me.btnTest12.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest12.Location = New System.Drawing.Point(738, 410)
        Me.btnTest12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest12.Name = "btnTest12"
        Me.btnTest12.Size = New System.Drawing.Size(56, 49)
        Me.btnTest12.TabIndex = 33
        Me.btnTest12.Tag = "12"
        Me.btnTest12.Text = "12"
        Me.btnTest12.UseVisualStyleBackColor = True
        '
        'btnTest11
        '
        Me.btnTest11.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest11.Location = New System.Drawing.Point(436, 410)
        Me.btnTest11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest11.Name = "btnTest11"
        Me.btnTest11.Size = New System.Drawing.Size(56, 49)
        Me.btnTest11.TabIndex = 32
        Me.btnTest11.Tag = "11"
        Me.btnTest11.Text = "11"
        Me.btnTest11.UseVisualStyleBackColor = True
        '
        'cmbControl11
        '
        Me.cmbControl11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl11.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl11.FormattingEnabled = True
        Me.cmbControl11.Location = New System.Drawing.Point(32, 382)
        Me.cmbControl11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl11.Name = "cmbControl11"
        Me.cmbControl11.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl11.TabIndex = 30
        '
        'cmbControl12
        '
        Me.cmbControl12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl12.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl12.FormattingEnabled = True
        Me.cmbControl12.Location = New System.Drawing.Point(806, 382)
        Me.cmbControl12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl12.Name = "cmbControl12"
        Me.cmbControl12.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl12.TabIndex = 34
        '
        'btnTest10
        '
        Me.btnTest10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest10.Location = New System.Drawing.Point(742, 299)
        Me.btnTest10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest10.Name = "btnTest10"
        Me.btnTest10.Size = New System.Drawing.Size(56, 49)
        Me.btnTest10.TabIndex = 27
        Me.btnTest10.Tag = "10"
        Me.btnTest10.Text = "10"
        Me.btnTest10.UseVisualStyleBackColor = True
        '
        'btnTest9
        '
        Me.btnTest9.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest9.Location = New System.Drawing.Point(436, 299)
        Me.btnTest9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest9.Name = "btnTest9"
        Me.btnTest9.Size = New System.Drawing.Size(56, 49)
        Me.btnTest9.TabIndex = 26
        Me.btnTest9.Tag = "9"
        Me.btnTest9.Text = "9"
        Me.btnTest9.UseVisualStyleBackColor = True
        '
        'cmbControl9
        '
        Me.cmbControl9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl9.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl9.FormattingEnabled = True
        Me.cmbControl9.Location = New System.Drawing.Point(32, 271)
        Me.cmbControl9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl9.Name = "cmbControl9"
        Me.cmbControl9.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl9.TabIndex = 24
        '
        'cmbControl10
        '
        Me.cmbControl10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl10.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl10.FormattingEnabled = True
        Me.cmbControl10.Location = New System.Drawing.Point(806, 271)
        Me.cmbControl10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl10.Name = "cmbControl10"
        Me.cmbControl10.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl10.TabIndex = 28
        '
        'btnTest8
        '
        Me.btnTest8.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest8.Location = New System.Drawing.Point(738, 188)
        Me.btnTest8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest8.Name = "btnTest8"
        Me.btnTest8.Size = New System.Drawing.Size(56, 49)
        Me.btnTest8.TabIndex = 21
        Me.btnTest8.Tag = "8"
        Me.btnTest8.Text = "8"
        Me.btnTest8.UseVisualStyleBackColor = True
        '
        'btnTest7
        '
        Me.btnTest7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest7.Location = New System.Drawing.Point(436, 188)
        Me.btnTest7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest7.Name = "btnTest7"
        Me.btnTest7.Size = New System.Drawing.Size(56, 49)
        Me.btnTest7.TabIndex = 20
        Me.btnTest7.Tag = "7"
        Me.btnTest7.Text = "7"
        Me.btnTest7.UseVisualStyleBackColor = True
        '
        'cmbControl7
        '
        Me.cmbControl7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl7.FormattingEnabled = True
        Me.cmbControl7.Location = New System.Drawing.Point(32, 160)
        Me.cmbControl7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl7.Name = "cmbControl7"
        Me.cmbControl7.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl7.TabIndex = 18
        '
        'cmbControl8
        '
        Me.cmbControl8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl8.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl8.FormattingEnabled = True
        Me.cmbControl8.Location = New System.Drawing.Point(806, 160)
        Me.cmbControl8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl8.Name = "cmbControl8"
        Me.cmbControl8.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl8.TabIndex = 22
        '
        'txtVolume2
        '
        Me.txtVolume2.BackColor = System.Drawing.Color.LightGray
        Me.txtVolume2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVolume2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolume2.Location = New System.Drawing.Point(709, 51)
        Me.txtVolume2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtVolume2.Name = "txtVolume2"
        Me.txtVolume2.Size = New System.Drawing.Size(83, 50)
        Me.txtVolume2.TabIndex = 11
        Me.txtVolume2.Text = "000"
        Me.txtVolume2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTrack2
        '
        Me.txtTrack2.BackColor = System.Drawing.Color.LightGray
        Me.txtTrack2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrack2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrack2.Location = New System.Drawing.Point(579, 51)
        Me.txtTrack2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtTrack2.Name = "txtTrack2"
        Me.txtTrack2.Size = New System.Drawing.Size(74, 50)
        Me.txtTrack2.TabIndex = 10
        Me.txtTrack2.Text = "00"
        Me.txtTrack2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPlaylist2
        '
        Me.txtPlaylist2.BackColor = System.Drawing.Color.LightGray
        Me.txtPlaylist2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlaylist2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaylist2.Location = New System.Drawing.Point(442, 51)
        Me.txtPlaylist2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtPlaylist2.Name = "txtPlaylist2"
        Me.txtPlaylist2.Size = New System.Drawing.Size(74, 50)
        Me.txtPlaylist2.TabIndex = 9
        Me.txtPlaylist2.Text = "00"
        Me.txtPlaylist2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVolume2
        '
        Me.lblVolume2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume2.Location = New System.Drawing.Point(689, 5)
        Me.lblVolume2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVolume2.Name = "lblVolume2"
        Me.lblVolume2.Size = New System.Drawing.Size(131, 50)
        Me.lblVolume2.TabIndex = 8
        Me.lblVolume2.Text = "Volume"
        Me.lblVolume2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTrack2
        '
        Me.lblTrack2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrack2.Location = New System.Drawing.Point(565, 5)
        Me.lblTrack2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTrack2.Name = "lblTrack2"
        Me.lblTrack2.Size = New System.Drawing.Size(104, 50)
        Me.lblTrack2.TabIndex = 7
        Me.lblTrack2.Text = "Track"
        Me.lblTrack2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaylist2
        '
        Me.lblPlaylist2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaylist2.Location = New System.Drawing.Point(420, 5)
        Me.lblPlaylist2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPlaylist2.Name = "lblPlaylist2"
        Me.lblPlaylist2.Size = New System.Drawing.Size(126, 50)
        Me.lblPlaylist2.TabIndex = 6
        Me.lblPlaylist2.Text = "Playlist"
        Me.lblPlaylist2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLock2
        '
        Me.picLock2.Image = My.Resources.Resources.Locked1
        Me.picLock2.Location = New System.Drawing.Point(1124, 436)
        Me.picLock2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picLock2.Name = "picLock2"
        Me.picLock2.Size = New System.Drawing.Size(75, 75)
        Me.picLock2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLock2.TabIndex = 37
        Me.picLock2.TabStop = False
        Me.picLock2.Visible = False
        '
        'picPedal2
        '
        Me.picPedal2.Image = CType(resources.GetObject("picPedal2.Image"), System.Drawing.Image)
        Me.picPedal2.Location = New System.Drawing.Point(630, 205)
        Me.picPedal2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPedal2.Name = "picPedal2"
        Me.picPedal2.Size = New System.Drawing.Size(78, 99)
        Me.picPedal2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPedal2.TabIndex = 25
        Me.picPedal2.TabStop = False
        '
        'picPedal1
        '
        Me.picPedal1.Image = CType(resources.GetObject("picPedal1.Image"), System.Drawing.Image)
        Me.picPedal1.Location = New System.Drawing.Point(505, 205)
        Me.picPedal1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPedal1.Name = "picPedal1"
        Me.picPedal1.Size = New System.Drawing.Size(78, 99)
        Me.picPedal1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPedal1.TabIndex = 24
        Me.picPedal1.TabStop = False
        '
        'tabRemote2
        '
        Me.tabRemote2.Controls.Add(Me.cmbImpulse100)
        Me.tabRemote2.Controls.Add(Me.btnTest100)
        Me.tabRemote2.Controls.Add(Me.cmbControl100)
        Me.tabRemote2.Controls.Add(Me.txtVolume3)
        Me.tabRemote2.Controls.Add(Me.txtTrack3)
        Me.tabRemote2.Controls.Add(Me.txtPlaylist3)
        Me.tabRemote2.Controls.Add(Me.lblVolume3)
        Me.tabRemote2.Controls.Add(Me.lblTrack3)
        Me.tabRemote2.Controls.Add(Me.lblPlaylist3)
        Me.tabRemote2.Location = New System.Drawing.Point(4, 47)
        Me.tabRemote2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabRemote2.Name = "tabRemote2"
        Me.tabRemote2.Size = New System.Drawing.Size(1232, 519)
        Me.tabRemote2.TabIndex = 4
        Me.tabRemote2.Text = "Control 3"
        Me.tabRemote2.UseVisualStyleBackColor = True
        '
        'cmbImpulse100
        '
        Me.cmbImpulse100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpulse100.FormattingEnabled = True
        Me.cmbImpulse100.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbImpulse100.Location = New System.Drawing.Point(749, 160)
        Me.cmbImpulse100.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbImpulse100.Name = "cmbImpulse100"
        Me.cmbImpulse100.Size = New System.Drawing.Size(68, 46)
        Me.cmbImpulse100.TabIndex = 28
        Me.cmbImpulse100.Tag = "100"
        '
        'btnTest100
        '
        Me.btnTest100.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest100.Location = New System.Drawing.Point(825, 160)
        Me.btnTest100.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTest100.Name = "btnTest100"
        Me.btnTest100.Size = New System.Drawing.Size(56, 49)
        Me.btnTest100.TabIndex = 29
        Me.btnTest100.Tag = "100"
        Me.btnTest100.Text = "?"
        Me.btnTest100.UseVisualStyleBackColor = True
        '
        'cmbControl100
        '
        Me.cmbControl100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControl100.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControl100.FormattingEnabled = True
        Me.cmbControl100.Location = New System.Drawing.Point(349, 160)
        Me.cmbControl100.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbControl100.Name = "cmbControl100"
        Me.cmbControl100.Size = New System.Drawing.Size(392, 47)
        Me.cmbControl100.TabIndex = 27
        '
        'txtVolume3
        '
        Me.txtVolume3.BackColor = System.Drawing.Color.LightGray
        Me.txtVolume3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVolume3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolume3.Location = New System.Drawing.Point(709, 51)
        Me.txtVolume3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtVolume3.Name = "txtVolume3"
        Me.txtVolume3.Size = New System.Drawing.Size(83, 50)
        Me.txtVolume3.TabIndex = 26
        Me.txtVolume3.Text = "000"
        Me.txtVolume3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTrack3
        '
        Me.txtTrack3.BackColor = System.Drawing.Color.LightGray
        Me.txtTrack3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrack3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrack3.Location = New System.Drawing.Point(579, 51)
        Me.txtTrack3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtTrack3.Name = "txtTrack3"
        Me.txtTrack3.Size = New System.Drawing.Size(74, 50)
        Me.txtTrack3.TabIndex = 25
        Me.txtTrack3.Text = "00"
        Me.txtTrack3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPlaylist3
        '
        Me.txtPlaylist3.BackColor = System.Drawing.Color.LightGray
        Me.txtPlaylist3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlaylist3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaylist3.Location = New System.Drawing.Point(442, 51)
        Me.txtPlaylist3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtPlaylist3.Name = "txtPlaylist3"
        Me.txtPlaylist3.Size = New System.Drawing.Size(74, 50)
        Me.txtPlaylist3.TabIndex = 24
        Me.txtPlaylist3.Text = "00"
        Me.txtPlaylist3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVolume3
        '
        Me.lblVolume3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume3.Location = New System.Drawing.Point(689, 5)
        Me.lblVolume3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVolume3.Name = "lblVolume3"
        Me.lblVolume3.Size = New System.Drawing.Size(131, 50)
        Me.lblVolume3.TabIndex = 23
        Me.lblVolume3.Text = "Volume"
        Me.lblVolume3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTrack3
        '
        Me.lblTrack3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrack3.Location = New System.Drawing.Point(565, 5)
        Me.lblTrack3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTrack3.Name = "lblTrack3"
        Me.lblTrack3.Size = New System.Drawing.Size(104, 50)
        Me.lblTrack3.TabIndex = 22
        Me.lblTrack3.Text = "Track"
        Me.lblTrack3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaylist3
        '
        Me.lblPlaylist3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaylist3.Location = New System.Drawing.Point(420, 5)
        Me.lblPlaylist3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPlaylist3.Name = "lblPlaylist3"
        Me.lblPlaylist3.Size = New System.Drawing.Size(126, 50)
        Me.lblPlaylist3.TabIndex = 21
        Me.lblPlaylist3.Text = "Playlist"
        Me.lblPlaylist3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabPcControl
        '
        Me.tabPcControl.Controls.Add(Me.grvPcControl)
        Me.tabPcControl.Location = New System.Drawing.Point(4, 47)
        Me.tabPcControl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabPcControl.Name = "tabPcControl"
        Me.tabPcControl.Size = New System.Drawing.Size(1232, 519)
        Me.tabPcControl.TabIndex = 5
        Me.tabPcControl.Text = "PC Control"
        Me.tabPcControl.UseVisualStyleBackColor = True
        '
        'grvPcControl
        '
        Me.grvPcControl.AllowUserToAddRows = False
        Me.grvPcControl.AllowUserToDeleteRows = False
        Me.grvPcControl.AllowUserToResizeColumns = False
        Me.grvPcControl.AllowUserToResizeRows = False
        Me.grvPcControl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grvPcControl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colButton, Me.colValue})
        Me.grvPcControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grvPcControl.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grvPcControl.Location = New System.Drawing.Point(0, 0)
        Me.grvPcControl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grvPcControl.Name = "grvPcControl"
        Me.grvPcControl.RowTemplate.Height = 35
        Me.grvPcControl.Size = New System.Drawing.Size(1232, 519)
        Me.grvPcControl.TabIndex = 0
        '
        'colButton
        '
        Me.colButton.HeaderText = "RC Button"
        Me.colButton.Name = "colButton"
        Me.colButton.ReadOnly = True
        Me.colButton.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colButton.Width = 180
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.HeaderText = "Keycode"
        Me.colValue.Name = "colValue"
        '
        'tabpSettings
        '
        Me.tabpSettings.Controls.Add(Me.grpSound)
        Me.tabpSettings.Controls.Add(Me.grpSystem)
        Me.tabpSettings.Location = New System.Drawing.Point(4, 47)
        Me.tabpSettings.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabpSettings.Name = "tabpSettings"
        Me.tabpSettings.Size = New System.Drawing.Size(1232, 519)
        Me.tabpSettings.TabIndex = 2
        Me.tabpSettings.Text = "Settings"
        Me.tabpSettings.UseVisualStyleBackColor = True
        '
        'grpSound
        '
        Me.grpSound.Controls.Add(Me.txtPeakIncrease)
        Me.grpSound.Controls.Add(Me.cmbPeakInDuration)
        Me.grpSound.Controls.Add(Me.cmbPeakDuration)
        Me.grpSound.Controls.Add(Me.lblPeakInDuration)
        Me.grpSound.Controls.Add(Me.lblPeakIncrease)
        Me.grpSound.Controls.Add(Me.lblPeakDuration)
        Me.grpSound.Controls.Add(Me.lblVolumeStep)
        Me.grpSound.Controls.Add(Me.lblAutoPlayNext)
        Me.grpSound.Controls.Add(Me.cmbFadeTime)
        Me.grpSound.Controls.Add(Me.cmbAutoPlayNext)
        Me.grpSound.Controls.Add(Me.lblFadeTime)
        Me.grpSound.Controls.Add(Me.cmbVolumeStep)
        Me.grpSound.ForeColor = System.Drawing.Color.Black
        Me.grpSound.Location = New System.Drawing.Point(616, 4)
        Me.grpSound.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSound.Name = "grpSound"
        Me.grpSound.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSound.Size = New System.Drawing.Size(600, 508)
        Me.grpSound.TabIndex = 26
        Me.grpSound.TabStop = False
        Me.grpSound.Text = "Sound"
        '
        'txtPeakIncrease
        '
        Me.txtPeakIncrease.Location = New System.Drawing.Point(369, 239)
        Me.txtPeakIncrease.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPeakIncrease.Name = "txtPeakIncrease"
        Me.txtPeakIncrease.Size = New System.Drawing.Size(199, 45)
        Me.txtPeakIncrease.TabIndex = 37
        '
        'cmbPeakInDuration
        '
        Me.cmbPeakInDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeakInDuration.FormattingEnabled = True
        Me.cmbPeakInDuration.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40"})
        Me.cmbPeakInDuration.Location = New System.Drawing.Point(369, 346)
        Me.cmbPeakInDuration.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbPeakInDuration.Name = "cmbPeakInDuration"
        Me.cmbPeakInDuration.Size = New System.Drawing.Size(199, 46)
        Me.cmbPeakInDuration.TabIndex = 39
        '
        'cmbPeakDuration
        '
        Me.cmbPeakDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeakDuration.FormattingEnabled = True
        Me.cmbPeakDuration.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40"})
        Me.cmbPeakDuration.Location = New System.Drawing.Point(369, 292)
        Me.cmbPeakDuration.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbPeakDuration.Name = "cmbPeakDuration"
        Me.cmbPeakDuration.Size = New System.Drawing.Size(199, 46)
        Me.cmbPeakDuration.TabIndex = 38
        '
        'lblPeakInDuration
        '
        Me.lblPeakInDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeakInDuration.Location = New System.Drawing.Point(22, 350)
        Me.lblPeakInDuration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeakInDuration.Name = "lblPeakInDuration"
        Me.lblPeakInDuration.Size = New System.Drawing.Size(349, 50)
        Me.lblPeakInDuration.TabIndex = 27
        Me.lblPeakInDuration.Text = "Peak in/out duration (sec.)"
        '
        'lblPeakIncrease
        '
        Me.lblPeakIncrease.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeakIncrease.Location = New System.Drawing.Point(22, 239)
        Me.lblPeakIncrease.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeakIncrease.Name = "lblPeakIncrease"
        Me.lblPeakIncrease.Size = New System.Drawing.Size(349, 50)
        Me.lblPeakIncrease.TabIndex = 26
        Me.lblPeakIncrease.Text = "Peak increase (%)"
        '
        'lblPeakDuration
        '
        Me.lblPeakDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeakDuration.Location = New System.Drawing.Point(22, 296)
        Me.lblPeakDuration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeakDuration.Name = "lblPeakDuration"
        Me.lblPeakDuration.Size = New System.Drawing.Size(349, 50)
        Me.lblPeakDuration.TabIndex = 25
        Me.lblPeakDuration.Text = "Peak duration (sec.)"
        '
        'lblVolumeStep
        '
        Me.lblVolumeStep.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumeStep.Location = New System.Drawing.Point(22, 42)
        Me.lblVolumeStep.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVolumeStep.Name = "lblVolumeStep"
        Me.lblVolumeStep.Size = New System.Drawing.Size(250, 50)
        Me.lblVolumeStep.TabIndex = 13
        Me.lblVolumeStep.Text = "Volume step"
        '
        'lblAutoPlayNext
        '
        Me.lblAutoPlayNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoPlayNext.Location = New System.Drawing.Point(22, 148)
        Me.lblAutoPlayNext.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAutoPlayNext.Name = "lblAutoPlayNext"
        Me.lblAutoPlayNext.Size = New System.Drawing.Size(250, 50)
        Me.lblAutoPlayNext.TabIndex = 14
        Me.lblAutoPlayNext.Text = "Auto play next"
        '
        'cmbFadeTime
        '
        Me.cmbFadeTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFadeTime.FormattingEnabled = True
        Me.cmbFadeTime.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40"})
        Me.cmbFadeTime.Location = New System.Drawing.Point(369, 92)
        Me.cmbFadeTime.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbFadeTime.Name = "cmbFadeTime"
        Me.cmbFadeTime.Size = New System.Drawing.Size(199, 46)
        Me.cmbFadeTime.TabIndex = 35
        '
        'cmbAutoPlayNext
        '
        Me.cmbAutoPlayNext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoPlayNext.FormattingEnabled = True
        Me.cmbAutoPlayNext.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbAutoPlayNext.Location = New System.Drawing.Point(369, 144)
        Me.cmbAutoPlayNext.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbAutoPlayNext.Name = "cmbAutoPlayNext"
        Me.cmbAutoPlayNext.Size = New System.Drawing.Size(199, 46)
        Me.cmbAutoPlayNext.TabIndex = 36
        '
        'lblFadeTime
        '
        Me.lblFadeTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFadeTime.Location = New System.Drawing.Point(22, 96)
        Me.lblFadeTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFadeTime.Name = "lblFadeTime"
        Me.lblFadeTime.Size = New System.Drawing.Size(349, 50)
        Me.lblFadeTime.TabIndex = 19
        Me.lblFadeTime.Text = "Fade duration (sec.)"
        '
        'cmbVolumeStep
        '
        Me.cmbVolumeStep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVolumeStep.FormattingEnabled = True
        Me.cmbVolumeStep.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40", "45", "50"})
        Me.cmbVolumeStep.Location = New System.Drawing.Point(369, 39)
        Me.cmbVolumeStep.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbVolumeStep.Name = "cmbVolumeStep"
        Me.cmbVolumeStep.Size = New System.Drawing.Size(199, 46)
        Me.cmbVolumeStep.TabIndex = 34
        '
        'grpSystem
        '
        Me.grpSystem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.grpSystem.Controls.Add(Me.cmbSendConfirmation)
        Me.grpSystem.Controls.Add(Me.lblSendConfirmation)
        Me.grpSystem.Controls.Add(Me.lblInvertTimer)
        Me.grpSystem.Controls.Add(Me.cmbInvertTimer)
        Me.grpSystem.Controls.Add(Me.txtPlaylistPrefix)
        Me.grpSystem.Controls.Add(Me.lblPlaylistPrefix)
        Me.grpSystem.Controls.Add(Me.txtReceiveTimer)
        Me.grpSystem.Controls.Add(Me.lblComPort)
        Me.grpSystem.Controls.Add(Me.lblReceiveTimer)
        Me.grpSystem.Controls.Add(Me.cmbComPort)
        Me.grpSystem.ForeColor = System.Drawing.Color.Black
        Me.grpSystem.Location = New System.Drawing.Point(9, 4)
        Me.grpSystem.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSystem.Name = "grpSystem"
        Me.grpSystem.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSystem.Size = New System.Drawing.Size(600, 508)
        Me.grpSystem.TabIndex = 25
        Me.grpSystem.TabStop = False
        Me.grpSystem.Text = "System"
        '
        'lblInvertTimer
        '
        Me.lblInvertTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvertTimer.Location = New System.Drawing.Point(22, 204)
        Me.lblInvertTimer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInvertTimer.Name = "lblInvertTimer"
        Me.lblInvertTimer.Size = New System.Drawing.Size(296, 50)
        Me.lblInvertTimer.TabIndex = 33
        Me.lblInvertTimer.Text = "Show command"
        '
        'cmbInvertTimer
        '
        Me.cmbInvertTimer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvertTimer.FormattingEnabled = True
        Me.cmbInvertTimer.Items.AddRange(New Object() {"0", "1", "3", "5", "10"})
        Me.cmbInvertTimer.Location = New System.Drawing.Point(369, 201)
        Me.cmbInvertTimer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbInvertTimer.Name = "cmbInvertTimer"
        Me.cmbInvertTimer.Size = New System.Drawing.Size(199, 46)
        Me.cmbInvertTimer.TabIndex = 33
        '
        'txtPlaylistPrefix
        '
        Me.txtPlaylistPrefix.Location = New System.Drawing.Point(369, 146)
        Me.txtPlaylistPrefix.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPlaylistPrefix.MaxLength = 5
        Me.txtPlaylistPrefix.Name = "txtPlaylistPrefix"
        Me.txtPlaylistPrefix.Size = New System.Drawing.Size(199, 45)
        Me.txtPlaylistPrefix.TabIndex = 32
        '
        'lblPlaylistPrefix
        '
        Me.lblPlaylistPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaylistPrefix.Location = New System.Drawing.Point(22, 150)
        Me.lblPlaylistPrefix.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPlaylistPrefix.Name = "lblPlaylistPrefix"
        Me.lblPlaylistPrefix.Size = New System.Drawing.Size(329, 50)
        Me.lblPlaylistPrefix.TabIndex = 32
        Me.lblPlaylistPrefix.Text = "Playlist prefix"
        '
        'txtReceiveTimer
        '
        Me.txtReceiveTimer.Location = New System.Drawing.Point(369, 92)
        Me.txtReceiveTimer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtReceiveTimer.Name = "txtReceiveTimer"
        Me.txtReceiveTimer.Size = New System.Drawing.Size(199, 45)
        Me.txtReceiveTimer.TabIndex = 31
        '
        'lblComPort
        '
        Me.lblComPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComPort.Location = New System.Drawing.Point(22, 42)
        Me.lblComPort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(250, 50)
        Me.lblComPort.TabIndex = 12
        Me.lblComPort.Text = "COM Port"
        '
        'lblReceiveTimer
        '
        Me.lblReceiveTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceiveTimer.Location = New System.Drawing.Point(22, 96)
        Me.lblReceiveTimer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReceiveTimer.Name = "lblReceiveTimer"
        Me.lblReceiveTimer.Size = New System.Drawing.Size(329, 50)
        Me.lblReceiveTimer.TabIndex = 22
        Me.lblReceiveTimer.Text = "Receive timer (ms)"
        '
        'cmbComPort
        '
        Me.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbComPort.FormattingEnabled = True
        Me.cmbComPort.Location = New System.Drawing.Point(369, 39)
        Me.cmbComPort.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbComPort.Name = "cmbComPort"
        Me.cmbComPort.Size = New System.Drawing.Size(199, 46)
        Me.cmbComPort.Sorted = True
        Me.cmbComPort.TabIndex = 30
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(1062, 588)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(188, 62)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblSendConfirmation
        '
        Me.lblSendConfirmation.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendConfirmation.Location = New System.Drawing.Point(22, 256)
        Me.lblSendConfirmation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSendConfirmation.Name = "lblSendConfirmation"
        Me.lblSendConfirmation.Size = New System.Drawing.Size(296, 50)
        Me.lblSendConfirmation.TabIndex = 34
        Me.lblSendConfirmation.Text = "Confirmation"
        '
        'cmbSendConfirmation
        '
        Me.cmbSendConfirmation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSendConfirmation.FormattingEnabled = True
        Me.cmbSendConfirmation.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbSendConfirmation.Location = New System.Drawing.Point(369, 256)
        Me.cmbSendConfirmation.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSendConfirmation.Name = "cmbSendConfirmation"
        Me.cmbSendConfirmation.Size = New System.Drawing.Size(199, 46)
        Me.cmbSendConfirmation.TabIndex = 37
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1258, 641)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tabSettings)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1276, 688)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1276, 688)
        Me.Name = "frmSettings"
        Me.Text = "Options"
        Me.tabSettings.ResumeLayout(False)
        Me.tabpPlaylists.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tabpRemote.ResumeLayout(False)
        CType(Me.picLock1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoteControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpPedals.ResumeLayout(False)
        Me.tabpPedals.PerformLayout()
        CType(Me.picLock2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPedal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPedal1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRemote2.ResumeLayout(False)
        Me.tabPcControl.ResumeLayout(False)
        CType(Me.grvPcControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpSettings.ResumeLayout(False)
        Me.grpSound.ResumeLayout(False)
        Me.grpSound.PerformLayout()
        Me.grpSystem.ResumeLayout(False)
        Me.grpSystem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
