''' <summary>
''' File > Save, Load and Remove, through the dialogs as the menu opens them, on a new database made
''' from Senet.sql.
''' </summary>
Public Class SaveTests

    ''' <summary>
    ''' Each test gets its own SQLite file: any open connection is closed, Connect points at a new
    ''' temp file, and Senet.sql from the output folder builds the schema, which ExecuteSQL must
    ''' report as done.
    ''' </summary>
    Public Sub New()
        If Connect.State = ConnectionState.Open Then Connect.Close()
        Connect = New SQLite.SQLiteConnection("Data Source=" & IO.Path.GetTempFileName() & ";version=3;")
        Assert.True(ExecuteSQL(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Senet.sql"))))
    End Sub

    ''' <summary>
    ''' Rows counts the rows of table whose column equals id, opening Connect first if it is closed;
    ''' table and column are pasted into the SQL text, while id is bound as a parameter.
    ''' </summary>
    Private Shared Function Rows(table As String, column As String, id As Integer) As Long
        If Connect.State = ConnectionState.Closed Then Connect.Open()
        Using cmd As SQLite.SQLiteCommand = Connect.CreateCommand
            cmd.CommandText = "select count(*) from " & table & " where " & column & " = @id"
            cmd.Parameters.AddWithValue("@id", id)
            Return CLng(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>Saves through File > Save; whileSaving runs at the first step's DoEvents.</summary>
    Private Shared Function Save(description As String, Optional whileSaving As Action = Nothing) As Integer
        ' Save registers with WhenShown a callback that reads the id the Savegame dialog proposes,
        ' fills in the description, and clicks Save, then Exit; the menu handler opens that
        ' dialog, and id stays -1 if it is never shown.
        Dim id As Integer = -1
        WhenShown(My.Forms.Savegame, Sub()
                                         With My.Forms.Savegame
                                             id = CInt(.txt_game_id.Text)
                                             .txt_description.Text = description
                                             ' Queued rather than called, so it sees the dialog
                                             ' during the save rather than before the click.
                                             If whileSaving IsNot Nothing Then .BeginInvoke(whileSaving)
                                             .btn_save.PerformClick()
                                             .btn_exit.PerformClick()
                                         End With
                                     End Sub)
        Handler(My.Forms.MainFrm, "SaveCurrentGameToolStripMenuItem_Click")
        Return id
    End Function

    <Fact>
    Public Sub SavingARunningGameStoresItWithEveryLogLine()
        Dim frm As MainFrm = Board.Running()
        Log("Cones's turn")
        Dim saveEnabled As Boolean = True
        Dim id As Integer = Save("kept", Sub() saveEnabled = My.Forms.Savegame.btn_save.Enabled)
        ' btn_save must be disabled while the save runs.
        Assert.False(saveEnabled)
        ' One SaveGames row, two Player rows, ten Pawns rows and one Logrecord per log line belong
        ' to the new id.
        Assert.Equal(1L, Rows("SaveGames", "ID", id))
        Assert.Equal(2L, Rows("Player", "GME_ID", id))
        Assert.Equal(10L, Rows("Pawns", "GME_ID", id))
        Assert.Equal(frm.lst_log.Items.Count, Rows("Logrecord", "MHN_ID", id))
    End Sub

    <Fact>
    Public Sub RestoringBringsBackBoardPlayersTurnScoreSpinnerAndLog()
        Dim frm As MainFrm = Board.Running()
        ' Every restored value is set here to something other than what Board.Running(1) later
        ' sets up, so each assertion tells restored from fresh state.
        PlayerSequence(0).myAlias = "Ann"
        Place(8, "c_15")
        CurrentPlayer = 1
        Score = 4
        Log("Ann moves")
        Dim saved As New List(Of String)(frm.lst_log.Items.Cast(Of String))
        Save("to restore")

        Board.Running(1)
        frm.btn_spinner.Enabled = False
        GameStage = "Idle"
        ' The new database holds only this save, so Restore is clicked without choosing one.
        WhenShown(My.Forms.Restoregame, Sub() My.Forms.Restoregame.btn_restore.PerformClick())
        Handler(frm, "LoadPreviousGameToolStripMenuItem_Click")

        Assert.Equal("Running", GameStage)
        Assert.Same(Cell("c_15"), Pawns(8).MyCurrentLocation)
        Assert.Equal("c_09", Cell("c_15").Tag)
        Assert.Same(My.Forms.Graphics.pb_cone.Image, Cell("c_15").Image)
        Assert.Null(Cell("c_09").Image)
        Assert.Equal("", Cell("c_09").Tag)
        Assert.Equal("Ann", PlayerSequence(0).myAlias)
        Assert.Equal(1, CurrentPlayer)
        Assert.Equal(4, Score)
        Assert.True(frm.btn_spinner.Enabled)
        ' Saved lines are compared from item 1 of the restored log on, one place down; item 0 is
        ' not compared.
        For i As Integer = 0 To saved.Count - 1
            Assert.Equal(saved(i), frm.lst_log.Items(i + 1))
        Next
    End Sub

    <Fact>
    Public Sub AGameRestoredAfterAStopCanBeStoppedAndPlaysOn()
        Dim frm As MainFrm = Board.Running()
        Save("after a stop")
        ' The game is stopped before the restore, and afterwards Stop must be enabled again, and
        ' the next turn must run and wait for a piece to be selected.
        Handler(frm, "StopGame_Click")
        WhenShown(My.Forms.Restoregame, Sub() My.Forms.Restoregame.btn_restore.PerformClick())
        Handler(frm, "LoadPreviousGameToolStripMenuItem_Click")
        Assert.True(frm.StopGame.Enabled)

        ProcessThisTurn()
        Assert.Equal("Running", GameStage)
        Assert.True(Waiting4Selection)
    End Sub

    <Fact>
    Public Sub RemovingASaveDeletesItsRowsAndKeepsTheOthers()
        Board.Running()
        Dim kept As Integer = Save("kept")
        Dim removed As Integer = Save("removed")
        WhenShown(My.Forms.RemoveSaveGames, Sub()
                                                With My.Forms.RemoveSaveGames
                                                    ' Item 1 must be the save called removed, since only
                                                    ' its rows may disappear.
                                                    .lv.Items(1).Selected = True
                                                    ' Setting Selected raises no mouse event, so
                                                    ' lv_MouseUp is called directly to let the form take
                                                    ' up the selection.
                                                    Handler(My.Forms.RemoveSaveGames, "lv_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                                    .btn_remove.PerformClick()
                                                    .btn_exit.PerformClick()
                                                End With
                                            End Sub)
        Handler(My.Forms.MainFrm, "RemoveSavedGameToolStripMenuItem_Click")
        ' Each of the four tables keyed by game id loses the removed game's rows and keeps the
        ' other game's.
        For Each table As String() In {({"SaveGames", "ID"}), ({"Player", "GME_ID"}), ({"Pawns", "GME_ID"}), ({"Logrecord", "MHN_ID"})}
            Assert.Equal(0L, Rows(table(0), table(1), removed))
            Assert.NotEqual(0L, Rows(table(0), table(1), kept))
        Next
    End Sub

    <Fact>
    Public Sub TheSequenceHandsOutRisingIdsAndKeepsOnlyTheNewest()
        ' GME_SEQ1_NEXTVAL hands out consecutive ids, and the GME_SEQ1 table keeps a row only for
        ' the latest one.
        Dim first As Integer = GME_SEQ1_NEXTVAL()
        Dim second As Integer = GME_SEQ1_NEXTVAL()
        Assert.Equal(first + 1, second)
        Assert.Equal(1L, Rows("GME_SEQ1", "NEXTVAL", second))
        Assert.Equal(0L, Rows("GME_SEQ1", "NEXTVAL", first))
    End Sub

End Class
