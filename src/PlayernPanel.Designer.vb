<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayernPanel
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
        Me.lblPlaylist = New System.Windows.Forms.Label()
        Me.txtPlaylist = New System.Windows.Forms.Label()
        Me.lblTrack = New System.Windows.Forms.Label()
        Me.txtTrack = New System.Windows.Forms.Label()
        Me.lblVolume = New System.Windows.Forms.Label()
        Me.txtVolume = New System.Windows.Forms.Label()
        Me.picPlayState = New System.Windows.Forms.PictureBox()
        Me.btnSonglist = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.serRemote = New System.IO.Ports.SerialPort(Me.components)
        Me.timReceive = New System.Windows.Forms.Timer(Me.components)
        Me.timInvert = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picPlayState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPlaylist
        '
        Me.lblPlaylist.AutoSize = True
        Me.lblPlaylist.Location = New System.Drawing.Point(12, 9)
        Me.lblPlaylist.Name = "lblPlaylist"
        Me.lblPlaylist.Text = "Playlist"
        '
        'txtPlaylist
        '
        Me.txtPlaylist.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold)
        Me.txtPlaylist.Location = New System.Drawing.Point(12, 27)
        Me.txtPlaylist.Name = "txtPlaylist"
        Me.txtPlaylist.Size = New System.Drawing.Size(90, 55)
        Me.txtPlaylist.Text = "00"
        '
        'lblTrack
        '
        Me.lblTrack.AutoSize = True
        Me.lblTrack.Location = New System.Drawing.Point(112, 9)
        Me.lblTrack.Name = "lblTrack"
        Me.lblTrack.Text = "Track"
        '
        'txtTrack
        '
        Me.txtTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold)
        Me.txtTrack.Location = New System.Drawing.Point(112, 27)
        Me.txtTrack.Name = "txtTrack"
        Me.txtTrack.Size = New System.Drawing.Size(90, 55)
        Me.txtTrack.Text = "00"
        '
        'lblVolume
        '
        Me.lblVolume.AutoSize = True
        Me.lblVolume.Location = New System.Drawing.Point(212, 9)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Text = "Volume"
        '
        'txtVolume
        '
        Me.txtVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold)
        Me.txtVolume.Location = New System.Drawing.Point(212, 27)
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.Size = New System.Drawing.Size(120, 55)
        Me.txtVolume.Text = "000"
        '
        'picPlayState
        '
        Me.picPlayState.Location = New System.Drawing.Point(342, 37)
        Me.picPlayState.Name = "picPlayState"
        Me.picPlayState.Size = New System.Drawing.Size(32, 32)
        Me.picPlayState.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPlayState.TabStop = False
        '
        'btnSonglist
        '
        Me.btnSonglist.BackColor = System.Drawing.SystemColors.Control
        Me.btnSonglist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSonglist.Location = New System.Drawing.Point(12, 90)
        Me.btnSonglist.Name = "btnSonglist"
        Me.btnSonglist.Size = New System.Drawing.Size(90, 28)
        Me.btnSonglist.TabIndex = 0
        Me.btnSonglist.Text = "Songlist"
        Me.btnSonglist.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.BackColor = System.Drawing.SystemColors.Control
        Me.btnOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOptions.Location = New System.Drawing.Point(112, 90)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(90, 28)
        Me.btnOptions.TabIndex = 1
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'PlayernPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.MenuText
        Me.ClientSize = New System.Drawing.Size(386, 128)
        Me.Controls.Add(Me.lblPlaylist)
        Me.Controls.Add(Me.txtPlaylist)
        Me.Controls.Add(Me.lblTrack)
        Me.Controls.Add(Me.txtTrack)
        Me.Controls.Add(Me.lblVolume)
        Me.Controls.Add(Me.txtVolume)
        Me.Controls.Add(Me.picPlayState)
        Me.Controls.Add(Me.btnSonglist)
        Me.Controls.Add(Me.btnOptions)
        Me.ForeColor = System.Drawing.SystemColors.Info
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "PlayernPanel"
        Me.Text = "Sound Control"
        CType(Me.picPlayState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPlaylist As System.Windows.Forms.Label
    Friend WithEvents txtPlaylist As System.Windows.Forms.Label
    Friend WithEvents lblTrack As System.Windows.Forms.Label
    Friend WithEvents txtTrack As System.Windows.Forms.Label
    Friend WithEvents lblVolume As System.Windows.Forms.Label
    Friend WithEvents txtVolume As System.Windows.Forms.Label
    Friend WithEvents picPlayState As System.Windows.Forms.PictureBox
    Friend WithEvents btnSonglist As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents serRemote As System.IO.Ports.SerialPort
    Friend WithEvents timReceive As System.Windows.Forms.Timer
    Friend WithEvents timInvert As System.Windows.Forms.Timer
End Class
