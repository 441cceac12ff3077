Public Class Savegame 

        ''' <summary>
        ''' Each load takes a fresh game ID, so one opening of this dialog saves under one ID.
        ''' </summary>
        Private Sub Savegame_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            InitControls()
        End Sub

        Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
            ' Only an empty description is refused; a description of spaces passes this check.
            If Len(txt_description.Text) = 0 Then
                MsgBox(
                    "Please give this save game a description first.",
                    MsgBoxStyle.Exclamation,
                    "Backgammon says:")
                txt_description.Select()
                Exit Sub
            End If
            '' First disable the buttons, so no action can be taken during processing
            Cursor = Cursors.AppStarting
            ' Meld calls DoEvents, so clicks are still processed while the steps run.
            btn_save.Enabled = False
            btn_cancel.Enabled = False
            btn_exit.Enabled = False
            Dim SaveError As Boolean = False
            '' Save the GMESEQ id to the game ID and set the description

            '' This is a master meta game information line
            '' If this write fails - the system should not perform ANY inserts
            Meld("Step1: Save Meta Game Data")
            ' The meta row is written first; if it fails, no player or pawn inserts are attempted.
            If SQL.WriteToSaveGames(CInt(txt_game_id.Text), txt_description.Text) Then
                Meld("Step 1 complete")
                ' The log record is written only after the meta row succeeds.
                SQL.WriteLogRecord(CInt(txt_game_id.Text))
            Else
                '' If not - exit the entire procedure
                SaveError = True
                Cursor = Cursors.Default
                btn_exit.Enabled = True
                btn_cancel.Enabled = True
                MsgBox("Could not save Meta Game Data")
                Meld(
                    "Cannot continue save without correctly Stored Meta Game data.")
                Exit Sub
            End If
            '' Ready to save Players
            Meld("Step2: Saving Player Information")
            ' A failed player write does not stop the pawn step; both results are handled once at
            ' the end.
            If SQL.WritePlayer(CInt(txt_game_id.Text)) Then
                Meld("Step 2 complete")
            Else
                Cursor = Cursors.Default
                SaveError = True
                MsgBox("Could not save Player Information")
                Meld("")
            End If
            Meld("Step3: Saving Pawn Information")
            If SQL.WritePawns(CInt(txt_game_id.Text)) Then
                Meld("Step 3 complete")
            Else
                Cursor = Cursors.Default
                SaveError = True
                MsgBox("Could not save Pawn Information")
                Meld("")
                btn_cancel.Enabled = True
                btn_exit.Enabled = True
                btn_save.Enabled = False
            End If
            '' Enable the buttons, save processing done.
            If SaveError Then
                Cursor = Cursors.Default
                ' Any failed step from two onward ends in this single rollback, with Save disabled
                ' and Exit and Cancel enabled.
                SQL.doRollBack()
                btn_save.Enabled = False
                btn_exit.Enabled = True
                btn_cancel.Enabled = True
                Exit Sub
            End If
            Meld("Game succesfully saved with ID " + txt_game_id.Text + ". Press Exit to return to the game.")
            ' Save is disabled after success so the same game ID cannot be written twice.
            btn_save.Enabled = False
            btn_exit.Enabled = True
            Cursor = Cursors.Default
        End Sub

        '' =============================================================================================================
        ''
        '' BUTTON EXIT WAS PRESSED
        ''
        '' =============================================================================================================

        Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
            ' The shared connection is closed only when open, so closing after a failed connect
            ' does not throw.
            If Init.Connect.State = ConnectionState.Open Then
                Init.Connect.Close()
            End If
            txt_description.Text = ""
            MyBase.Close()
        End Sub

        '' =============================================================================================================
        ''
        '' BUTTON CANCEL WAS PRESSED
        ''
        ''  CANCEL also immediately EXITS from the Save process
        '' =============================================================================================================

        Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
            If Init.Connect.State = ConnectionState.Open Then
                Init.Connect.Close()
            End If
            '' Mark for the calling program the cancel event was fired.
            '' the description on the game gets reset.
            Init.CancelWasPressed = True
            txt_description.Text = ""
            MyBase.Close()
        End Sub

        '' =============================================================================================================
        ''
        '' PRIVATE FUNCTION TO POST PROGRESS ON THE STATUS BAR
        ''
        '' ============================================================================================================

        Private Sub Meld(txt As String)
            lbl_status.Items("status").Text = txt
            ' DoEvents lets the status text repaint while the save runs on the UI thread.
            Windows.Forms.Application.DoEvents()
        End Sub

        '' =============================================================================================================
        ''
        '' PROCEDURE TO INITIALIZE ALL CONTROLS
        ''
        '' =============================================================================================================
        Private Sub InitControls()
            btn_cancel.Enabled = True
            btn_exit.Enabled = True
            btn_save.Enabled = True
            Init.CancelWasPressed = False
            txt_game_id.Text = CStr(SQL.GME_SEQ1_NEXTVAL())
            txt_description.Select()
        End Sub
    End Class
