''' <summary>
''' Lets the player edit the game options. On load it copies the current values from Init into the
''' combo boxes, check boxes and alias text boxes, and OK writes them back to Init. The two on/off
''' flags are also stored in My.Settings as "1" or "0", and the matching lamp images on MainFrm are
''' switched. Ticking the last-five-save box previews its lamp at once, so Cancel resets that lamp
''' from the unchanged Init value.
''' </summary>
Public Class Settings

    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VulWaardenIn()
    End Sub


    Private Sub VulWaardenIn()
        ' Combo index 0 stands for a human player and 1 for the computer, so any type other than
        ' human shows as index 1.
        If Init.PlayerSequence(0).myTypeOfPlayer = Init.HumanOpponent Then
            cmb_red.SelectedIndex = 0
        Else : cmb_red.SelectedIndex = 1
        End If
        If Init.PlayerSequence(1).myTypeOfPlayer = Init.HumanOpponent Then
            cmb_purple.SelectedIndex = 0
        Else : cmb_purple.SelectedIndex = 1
        End If

        ' Changing Checked here may raise the CheckedChanged handler, which only shows the lamp
        ' for the value already stored.
        chk_LastFiveSave.Checked = Init.LastFiveSave
        chk_MoveBackWards.Checked = Init.MoveBackWards

        txt_alias_player1.Text = Init.PlayerSequence(0).myAlias
        txt_alias_player2.Text = Init.PlayerSequence(1).myAlias

    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        ' Undoes any lamp preview from the check box handler, because Init.LastFiveSave is only
        ' changed by OK.
        If Init.LastFiveSave Then MainFrm.lamp.Image = Graphics.pb_lampaan.Image Else MainFrm.lamp.Image = Graphics.pb_lampuit.Image
        Me.Close()
    End Sub


    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' opslaan in mySettings 
        Init.LastFiveSave = chk_LastFiveSave.Checked
        If Init.LastFiveSave Then My.Settings.LastFiveSave = "1" : MainFrm.lamp.Image = Graphics.pb_lampaan.Image Else My.Settings.LastFiveSave = "0" : MainFrm.lamp.Image = Graphics.pb_lampuit.Image

        ' A SelectedIndex of -1 matches neither case and leaves the player type unchanged.
        Select Case cmb_red.SelectedIndex
            Case 0 : Init.PlayerSequence(0).myTypeOfPlayer = Init.HumanOpponent
            Case 1 : Init.PlayerSequence(0).myTypeOfPlayer = Init.ComputerOpponent
        End Select
        Select Case cmb_purple.SelectedIndex
            Case 0 : Init.PlayerSequence(1).myTypeOfPlayer = Init.HumanOpponent
            Case 1 : Init.PlayerSequence(1).myTypeOfPlayer = Init.ComputerOpponent
        End Select

        If chk_MoveBackWards.Checked Then
            ' True
            My.Settings.MoveBackWards = "1"
            MainFrm.lamp_backwards.Image = Graphics.pb_lampaan.Image
            Init.MoveBackWards = True
        Else
            My.Settings.MoveBackWards = "0"
            MainFrm.lamp_backwards.Image = Graphics.pb_lampuit.Image
            Init.MoveBackWards = False

        End If
        ' Writes both flags to the user settings so they are kept after a restart.
        My.Settings.Save()

        ' opslaan namen spelers 
        Init.PlayerSequence(0).myAlias = txt_alias_player1.Text
        Init.PlayerSequence(1).myAlias = txt_alias_player2.Text

        ' en  sluiten 
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only changes the lamp image, and the flag itself waits for OK.
    ''' </summary>
    Private Sub chk_option_CheckedChanged(sender As Object, e As EventArgs) Handles chk_LastFiveSave.CheckedChanged
        If chk_LastFiveSave.Checked Then MainFrm.lamp.Image = Graphics.pb_lampaan.Image Else MainFrm.lamp.Image = Graphics.pb_lampuit.Image
    End Sub

End Class
