Public Class ChoosePlayers
    Private FormStartingUp As Boolean = True
    Private Sub ChoosePlayers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the controls from the shared player data and option flags when the form loads.
        VulWaardenIn()
    End Sub

    'Pas de te tonen waarden aan.
    Private Sub VulWaardenIn()
        'Toon de niet wijzigbare velden
        If (PlayerSequence(0).myTypeOfPlayer = HumanOpponent) Then
            ' Index 0 of each player combo box stands for a human opponent and index 1 for any
            ' other type. The OK handler stores the combo's text, so that text must equal
            ' HumanOpponent for index 0 to be chosen again on reopening.
            cmb_red.SelectedIndex = 0
        Else
            cmb_red.SelectedIndex = 1
        End If

        ' Slot 1 is the purple player and uses the same index mapping as red.
        If (PlayerSequence(1).myTypeOfPlayer = HumanOpponent) Then
            cmb_purple.SelectedIndex = 0
        Else
            cmb_purple.SelectedIndex = 1
        End If

        chk_MoveBackWards.Checked = MoveBackWards
        chk_LastFiveSave.Checked = LastFiveSave
        chk_MoveBackWards.Checked = MoveBackWards


        'Toon de wijzigbare velden
        txt_alias_player1.Text = PlayerSequence(0).myAlias
        txt_alias_player2.Text = PlayerSequence(1).myAlias

        FormStartingUp = False
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        ' Cancel only sets the shared flag and closes, leaving settings, players and GameStage
        ' unchanged.
        CancelWasPressed = True
        Me.Close()
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' Each checkbox is saved as the string "1" or "0", mirrored in its shared flag, and shown
        ' by swapping the matching lamp image on MainFrm.
        If chk_LastFiveSave.Checked Then
            My.Settings.LastFiveSave = "1"
            LastFiveSave = True
            MainFrm.lamp.Image = Graphics.pb_lampaan.Image
        Else
            My.Settings.LastFiveSave = "0"
            LastFiveSave = False
            MainFrm.lamp.Image = Graphics.pb_lampuit.Image
        End If

        If chk_MoveBackWards.Checked Then
            My.Settings.MoveBackWards = "1"
            MainFrm.lamp_backwards.Image = Graphics.pb_lampaan.Image
            MoveBackWards = True
        Else
            My.Settings.MoveBackWards = "0"
            MainFrm.lamp_backwards.Image = Graphics.pb_lampuit.Image
            MoveBackWards = False
        End If
        ' Saves once, after both settings have been assigned.
        My.Settings.Save()

        'Werk de tonen de spelers

        'player0 (Red)
        PlayerSequence(0).myAlias = txt_alias_player1.Text
        ' The player type is taken from the combo's displayed text, not its index.
        PlayerSequence(0).myTypeOfPlayer = cmb_red.Text
        'player1 (Purple)
        PlayerSequence(1).myAlias = txt_alias_player2.Text
        PlayerSequence(1).myTypeOfPlayer = cmb_purple.Text

        'Werk het beeld bij
        MainFrm.pctCurrPlayer.Image = Graphics.pb_cone_50.Image
        'Start het spel zelf
        GameStage = "Starting"
        ' Closing comes last, so every shared value, setting and image is updated before the
        ' dialog goes away.
        Me.Close()
    End Sub

End Class
