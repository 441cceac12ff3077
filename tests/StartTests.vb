''' <summary>
''' Checks that a newly created MainFrm reads LastFiveSave and MoveBackWards from the settings "0"
''' and "1", shows the matching lamp images, and places piece i on house c_(i+1).
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFrmLoadsWithTheLampsOfTheSettingsAndTenPieces()
        My.Settings.LastFiveSave = "0"
        My.Settings.MoveBackWards = "1"
        My.Forms.MainFrm = Nothing
        Dim frm As MainFrm = Board.Main()
        Assert.False(LastFiveSave)
        Assert.True(MoveBackWards)
        Assert.Same(My.Forms.Graphics.pb_lampuit.Image, frm.lamp.Image)
        Assert.Same(My.Forms.Graphics.pb_lampaan.Image, frm.lamp_backwards.Image)
        For i As Integer = 0 To 9
            Assert.Equal("c_" & (i + 1).ToString("00"), Pawns(i).MyCurrentLocation.Name)
        Next
    End Sub

End Class
