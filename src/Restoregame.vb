' Lists the saved games stored in the SQLite database and rebuilds the main game board from the
' one the user picks. On load, Vul_lv fills the list, newest save first, and preselects that row;
' clicking a row refreshes the detail fields and enables the restore button. A restore runs in a
' fixed order: it clears the board and reloads the log, then loads the save's meta data, the
' players and the pawns, and finally redraws the pawn images. Any failed load stops the restore
' with a message. The connection, game stage, current player, save array and pawn list are not
' declared in this class but are read and written here.
Imports System.Data.SQLite

Public Class Restoregame


    Private Sub Restoregame_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The busy cursor covers the database query in Vul_lv and is reset once the status text is
        ' set.
        Me.Cursor = Cursors.AppStarting
        InitControls()
        Vul_lv()
        ' Vul_lv catches its own errors, so a failed query also ends here with an empty list and
        ' the "no saved games" message.
        If lv.Items.Count = 0 Then
            Meld("There are no Saved Games in the database.")
        Else
            Meld("Select Row to restore the Saved game")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        If Connect.State = ConnectionState.Open Then Connect.Close()
        txt_game_id.Text = ""
        txt_date.Text = ""
        txt_description.Text = ""
        ' Only Cancel sets this flag; Exit closes with the False value left by InitControls, so
        ' callers can tell the two apart.
        CancelWasPressed = True
        Me.Close()
    End Sub

    Private Sub InitControls()

        btn_cancel.Enabled = True
        btn_exit.Enabled = True
        ' Restore stays disabled until Vul_lv preselects a row or the user clicks one.
        btn_restore.Enabled = False
        CancelWasPressed = False
    End Sub

    Private Sub Meld(txt As String)
        lbl_status.Items("status").Text = txt
        ' DoEvents lets the status text repaint while the restore runs step by step on the UI
        ' thread.
        Application.DoEvents()
    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        If Connect.State = ConnectionState.Open Then Connect.Close()
        txt_game_id.Text = ""
        txt_date.Text = ""
        txt_description.Text = ""
        Me.Close()
    End Sub

    Private Sub btn_restore_Click(sender As Object, e As EventArgs) Handles btn_restore.Click
        Dim ok As Boolean = True
        Me.Cursor = Cursors.AppStarting
        Dim retrieved As Boolean = False
        Dim sql As String = ""
        Dim txt As String = ""

        Meld("Step 1: Resetting Game Board")

        GameStage = "SetUp"

        For Each p As PictureBox In MainFrm.Controls.OfType(Of PictureBox)()

            ' InStr returns a position, and any nonzero position counts as True, so a name such as
            ' "c12" gives 1 and is cleared. An empty name is also cleared, because InStr with a
            ' zero-length search string returns the start position.
            If InStr("cxz", Strings.Left(p.Name, 1)) Then

                p.Image = Nothing
                p.Tag = ""
            End If
        Next

        ' CInt throws if the ID field is not numeric; the field is normally filled from the list's
        ' ID column.
        sql = "select * from Logrecord where MHN_ID =" & CInt(txt_game_id.Text) & " order by REGELNR desc"
        MainFrm.lst_log.Items.Clear()
        Get_LogRecord(sql)

        Meld("Step 1: Complete")
        Meld("Step 2: Restoring Meta Game data")
        sql = "select * from SaveGames where ID =" & CInt(txt_game_id.Text)
        SaveGameArray(0) = Get_SaveGames(sql, retrieved)
        ' A failure here leaves the board cleared with GameStage still "SetUp", and the form stays
        ' open.
        If Not retrieved Then
            Me.Cursor = Cursors.Default
            MsgBox("Could not retrieve Meta Game Data, restore not possible")
            Exit Sub
        End If

        Meld("Step 2: Complete")
        ' RestoreMetaData sets CurrentPlayer and the spinner state, which the player, pawn and
        ' resume steps below rely on.
        Call RestoreMetaData()
        Meld("Step 3: Restoring Player Information")
        sql = "select * from Player where GME_ID =" & CInt(txt_game_id.Text)
        retrieved = Get_player(sql)
        If Not retrieved Then
            Me.Cursor = Cursors.Default
            MsgBox("Could not retrieve Player Information, restore not possible")
            Exit Sub
        End If
        Meld("Step 3: Complete")

        ' This runs only after the players are loaded, since it depends on both the player data
        ' and CurrentPlayer.
        Call SetCurrentPlayerPawnImage()
        Meld("Step 4: Restoring Pawn Locations")
        sql = "select * from Pawns where GME_ID =" & CInt(txt_game_id.Text)
        retrieved = Get_Pawns(sql)
        If Not retrieved Then
            Me.Cursor = Cursors.Default
            MsgBox("Could not retrieve Pawn Information, restore not possible")
            Exit Sub

        End If

        ' Get_Pawns has filled Pawns; RestorePawns only redraws images from it and returns False
        ' if drawing throws.
        retrieved = RestorePawns()

        If retrieved Then
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            ' The stored stage is overwritten with "Running", so the stage tests below always
            ' pass.
            GameStage = "Running"
            UserBreaksOffGame = False
            MainFrm.StopGame.Enabled = True
            txt = "Game Restored, player " & PlayerSequence(CurrentPlayer).myAlias & " continues..."
            Log(txt)
            Meld("Restore succesful, press Exit to return to the restored Game")
            ' For a computer player, a save taken while waiting for a spin is resumed by
            ' simulating a spinner click; otherwise the turn is processed directly. A human player
            ' waiting to spin is left to click the spinner.
            If GameStage = "Running" And (PlayerSequence(CurrentPlayer).myTypeOfPlayer = ComputerOpponent) Then
                Select Case (SaveGameArray(0).SpinnerState)
                    Case True
                        MainFrm.btn_spinner_Click(vbNull, Nothing)
                    Case False
                        ProcessThisTurn()
                End Select
            ElseIf GameStage = "Running" And (PlayerSequence(CurrentPlayer).myTypeOfPlayer = HumanOpponent) Then
                Select Case (SaveGameArray(0).SpinnerState)
                    Case True
                        Exit Select
                    Case False
                        ProcessThisTurn()

                End Select
            End If
            ' The resumed turn runs before this form closes.
            Close()

        Else
            Me.Cursor = Cursors.Default
            MsgBox("Could not retrieve Pawn Information, restore not possible")
            Exit Sub
        End If

    End Sub

    Private Sub RestoreMetaData()

        GameStage = SaveGameArray(0).GAMESTAGE
        CurrentPlayer = SaveGameArray(0).CURRENT_PLAYER
        MainFrm.txt_info.Text = SaveGameArray(0).TXT_INFO
        Score = SaveGameArray(0).Score
        ' Only scores 1 to 5 pick a spinner image; any other value leaves the current image in
        ' place.
        Select Case Score
            Case 1
                MainFrm.spinner.Image = Graphics.spinner1.Image
            Case 2
                MainFrm.spinner.Image = Graphics.spinner2.Image
            Case 3
                MainFrm.spinner.Image = Graphics.spinner3.Image
            Case 4
                MainFrm.spinner.Image = Graphics.spinner4.Image
            Case 5
                MainFrm.spinner.Image = Graphics.spinner5.Image
        End Select


        ' True means the saved turn was waiting for a spin; False means it was waiting for a pawn
        ' selection, so the spinner is disabled.
        Select Case (SaveGameArray(0).SpinnerState)
            Case True
                MainFrm.btn_spinner.Enabled = True
                MainFrm.btn_spinner.Image = Graphics.spinner_enabled.Image
                Waiting4Dice = True
                DiceClickBeingProcessed = False
                Waiting4Selection = False
            Case False
                MainFrm.btn_spinner.Image = Graphics.spinner_disabled.Image
                MainFrm.btn_spinner.Enabled = False
                Waiting4Dice = False
                Waiting4Selection = True
        End Select


    End Sub

    Private Function RestorePawns() As Boolean


        Dim Result As Boolean = False
        Try
            For Each r As PawnRecord In Pawns
                r.MyCurrentLocation.Tag = r.MyBaseLocation.Name ' keeps track of independently moving pawns
                ' Colors other than "Cones" and "Spools" get no image, but the tag is still set.
                Select Case r.MyColor
                    Case "Cones"
                        ' The happy image marks a pawn that is inside the house but not yet
                        ' finished; a finished pawn shows the plain image.
                        If r.EnteredTheHouseOfHappiness = True And r.Finished = False Then
                            r.MyCurrentLocation.Image = Graphics.pb_cone_happy.Image
                        Else
                            r.MyCurrentLocation.Image = Graphics.pb_cone.Image
                        End If
                    Case "Spools"
                        If r.EnteredTheHouseOfHappiness = True And r.Finished = False Then
                            r.MyCurrentLocation.Image = Graphics.pb_spool_happy.Image
                        Else
                            r.MyCurrentLocation.Image = Graphics.pb_spool.Image
                        End If

                End Select

            Next
            Result = True

        Catch ex As Exception
            ' Any exception ends the loop, so pawns already drawn stay drawn and the function
            ' returns False.
            MsgBox("[RestorePawns] error: " & ex.Message)
        End Try

        RestorePawns = Result

    End Function


    Private Sub lv_MouseClick(sender As Object, e As MouseEventArgs) Handles lv.MouseClick

        ' Only zero or one selected item is handled; any other count leaves the fields and button
        ' as they were.
        Select Case lv.SelectedItems.Count
            Case 0
                btn_restore.Enabled = False
            Case 1
                With lv.SelectedItems.Item(0)
                    txt_game_id.Text = .Text
                    txt_date.Text = .SubItems(1).Text
                    txt_description.Text = CompactString(.SubItems(2).Text, 200, txt_description.Font, TextFormatFlags.PathEllipsis)
                    btn_restore.Text = "Restore Game " & txt_game_id.Text

                    btn_restore.Enabled = True
                End With
        End Select
    End Sub

    Sub Vul_lv()
        ' ID and TIMESTAMP are cast to text so GetString can read them, and descending ID order
        ' puts the newest save at index 0.
        Dim sql As String = "select cast(ID as text), cast(TIMESTAMP as text), DESCRIPTION from SaveGames order by id DESC"
        Try
            With lv
                Dim sqlitecmd As SQLiteCommand
                Dim sqliteDR As SQLiteDataReader
                Dim i1, s1, s2 As String

                .Items.Clear()
                ' The shared connection is opened only if it is closed and is left open
                ' afterwards; Cancel and Exit close it.
                If Connect.State = ConnectionState.Closed Then Connect.Open()

                sqlitecmd = Connect.CreateCommand
                sqlitecmd.CommandText = sql
                sqliteDR = sqlitecmd.ExecuteReader

                While sqliteDR.Read()
                    Dim itmX As New ListViewItem
                    i1 = sqliteDR.GetString(0)
                    s1 = sqliteDR.GetString(1)
                    s2 = sqliteDR.GetString(2)
                    itmX.Text = i1 ' fetches GameID to add
                    With itmX
                        .SubItems.Add(s1)
                        .SubItems.Add(s2)
                    End With
                    lv.Items.Add(itmX)

                End While
                sqliteDR.Close()
                sqlitecmd.Dispose()
                ' Preselecting item 0 fills the same fields lv_MouseClick would, so a restore can
                ' start without any click.
                If .Items.Count >= 1 Then
                    Dim itm_LastRecord As New ListViewItem
                    lv.Items.Item(0).Selected = True
                    itm_LastRecord = lv.Items.Item(0)

                    txt_game_id.Text = itm_LastRecord.Text
                    txt_date.Text = itm_LastRecord.SubItems(1).Text
                    txt_description.Text = CompactString(itm_LastRecord.SubItems(2).Text, 200, txt_description.Font, TextFormatFlags.PathEllipsis)
                    btn_restore.Text = "Restore Game " & txt_game_id.Text

                    btn_restore.Enabled = True
                End If

            End With
        Catch ex As Exception
            ' The error goes to the log only when Debugrun is set, but it is always shown to the
            ' user.
            If Debugrun Then WriteLog("[Vul_lv] error: " & ex.Message)
            MsgBox("[Vul_lv] error: " & ex.Message)
        End Try
    End Sub

End Class
