''' <summary>
''' Help > About Senet: a read-only text and a button that closes it.
''' </summary>
Public Class frmAbout

    ''' <summary>
    ''' The text is set in code on load, so it replaces anything the designer put in the box. Each
    ''' pair of vbCrLf ends a paragraph and leaves one blank line before the next.
    ''' </summary>
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_about.Text = "Senet is one of the oldest known board games. It was played in Egypt from about 3000 BC, and boards " &
            "have been found in tombs, among them that of Tutankhamun." & vbCrLf & vbCrLf &
            "The board has thirty houses in three rows of ten, and each player has five pieces, here Cones and Spools. " &
            "Throw sticks, here a spinner, give a score of one to five. The pieces travel along the houses in a winding " &
            "path, through the House of Happiness and past the House of Water, and are borne off the board. The first player " &
            "to bring all five pieces home wins." & vbCrLf & vbCrLf &
            "In later times the game came to stand for the journey of the soul through the afterlife."
    End Sub

    ''' <summary>
    ''' The main form opens this dialog with ShowDialog, so closing it ends the modal loop and
    ''' returns control to that menu handler.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub

End Class
