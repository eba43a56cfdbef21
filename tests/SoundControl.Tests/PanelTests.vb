Public Class PanelTests

    <Fact>
    Public Sub Start_ShowsTheSavedPlaylistTrackVolumeAndState()
        Ui.Run(Sub()
                   Ui.Start(3, 2)
                   My.Settings.UserCurrentPlaylistIndex = 1
                   My.Settings.UserCurrentTrack = 2
                   Ui.Restart()

                   Assert.Equal("List 2", Ui.Player.CurrentPlaylist.name)
                   Assert.Equal("02", Ui.Panel.txtPlaylist.Text)
                   Assert.Equal("02", Ui.Panel.txtTrack.Text)
                   Assert.Equal("050", Ui.Panel.txtVolume.Text)
                   Assert.Equal(Color.FromArgb(220, 0, 0).ToArgb(), CType(Ui.Panel.picPlayState.Image, Bitmap).GetPixel(8, 8).ToArgb())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
