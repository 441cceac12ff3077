''' <summary>
''' Help > About Professor Irving Finkel: a read-only text and a button that closes it.
''' </summary>
Public Class Finkel

    Private Sub Finkel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_about.Text = "Professor Irving Finkel is a British Assyriologist and for many years a curator at the British Museum, " &
            "in charge of its cuneiform tablets." & vbCrLf & vbCrLf &
            "He studies the board games of the ancient Near East and has worked out how several of them may have been played " &
            "from boards, pieces and the few texts that survive. His reading of Senet, the game of thirty houses of ancient " &
            "Egypt, is the basis for the rules of this program."
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub

End Class
