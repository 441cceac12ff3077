''' <summary>
''' One test a playing job, through MainFrm's handlers and the modules as the program joins them.
''' </summary>
Public Class GameTests

    ''' <summary>
    ''' OK on the new-game dialog must carry the names, player types and both options into the
    ''' globals and settings and reset the pieces. Cancel must leave the board as it was.
    ''' </summary>
    <Fact>
    Public Sub NewGameTakesTheChoicesAndSetsUpTheBoardCancelKeepsIt()
        Dim frm As MainFrm = Board.Running()
        GameStage = "Idle"
        ' Piece 8 is moved away from c_09 so the test can see whether the new game puts it back.
        Place(8, "c_15")
        ' The answer is queued before the handler runs, because ShowDialog blocks. WhenShown then
        ' runs it inside the dialog's own loop once the dialog is visible.
        WhenShown(My.Forms.ChoosePlayers, Sub()
                                              With My.Forms.ChoosePlayers
                                                  .txt_alias_player1.Text = "Ann"
                                                  .txt_alias_player2.Text = "Bob"
                                                  ' Only the purple player is changed, so the test
                                                  ' expects the second player to become
                                                  ' ComputerOpponent and the first to stay
                                                  ' HumanOpponent.
                                                  .cmb_purple.SelectedIndex = 1
                                                  .chk_LastFiveSave.Checked = False
                                                  .chk_MoveBackWards.Checked = True
                                                  .btn_ok.PerformClick()
                                              End With
                                          End Sub)
        ' Handler calls the private click handler by reflection with a Nothing sender. It throws
        ' again any exception raised by the answer, so a failed assertion inside the dialog fails
        ' this test.
        Handler(frm, "btn_newgame_Click")
        Assert.Equal("Ann", PlayerSequence(0).myAlias)
        Assert.Equal("Bob", PlayerSequence(1).myAlias)
        Assert.Equal(HumanOpponent, PlayerSequence(0).myTypeOfPlayer)
        Assert.Equal(ComputerOpponent, PlayerSequence(1).myTypeOfPlayer)
        Assert.False(LastFiveSave)
        Assert.True(MoveBackWards)
        ' The options are expected both as booleans in the globals and as the strings "0" and "1"
        ' in the settings.
        Assert.Equal("0", My.Settings.LastFiveSave)
        Assert.Equal("1", My.Settings.MoveBackWards)
        ' Assert.Same compares image references, so each lamp must show exactly the off or on
        ' image kept on the Graphics form.
        Assert.Same(My.Forms.Graphics.pb_lampuit.Image, frm.lamp.Image)
        Assert.Same(My.Forms.Graphics.pb_lampaan.Image, frm.lamp_backwards.Image)
        Assert.Equal("Starting", GameStage)
        Assert.Equal(0, CurrentPlayer)
        Assert.True(Waiting4Dice)
        Assert.True(frm.btn_spinner.Enabled)
        ' Piece i belongs on house i+1, so pieces 0 to 9 fill c_01 to c_10 in order and c_15 is
        ' empty again.
        For i As Integer = 0 To 9
            Assert.Equal("c_" & (i + 1).ToString("00"), Pawns(i).MyCurrentLocation.Name)
            Assert.NotNull(Pawns(i).MyCurrentLocation.Image)
        Next
        Assert.Null(Cell("c_15").Image)

        ' After Cancel, piece 8 must still stand on c_15, which shows that a cancelled new game
        ' leaves the board alone.
        Place(8, "c_15")
        WhenShown(My.Forms.ChoosePlayers, Sub() My.Forms.ChoosePlayers.btn_cancel.PerformClick())
        Handler(frm, "btn_newgame_Click")
        Assert.Same(Cell("c_15"), Pawns(8).MyCurrentLocation)
        ' The cancel flag is expected to be cleared by the time the handler returns, so it cannot
        ' carry over to the next dialog.
        Assert.False(CancelWasPressed)
    End Sub

    <Fact>
    Public Sub TheSpinnerScoresOneToFive()
        Dim frm As MainFrm = Board.Main()
        GameStage = "Idle"
        Dim seen As New HashSet(Of Integer)
        For i As Integer = 1 To 300
            ' Waiting4Dice is set again before each tick, because every tick is expected to clear
            ' it.
            Waiting4Dice = True
            Handler(frm, "Timer_Tick")
            Assert.InRange(Score, 1, 5)
            Assert.False(Waiting4Dice)
            seen.Add(Score)
        Next
        ' If each score came one time in five, the chance that some score never appears in 300
        ' ticks is about 5 × 0.8^300, which is far below 1e-28.
        Assert.Equal(5, seen.Count)
    End Sub

    <Fact>
    Public Sub TheOpeningSpinsLetTheHigherScoreStartAndATieSpinAgain()
        Board.Running()
        GameStage = "Starting"
        Score = 2
        ' The first call records Cones' opening spin of 2 and hands the next spin to player 1.
        BepalenVolgorde()
        Assert.Equal(1, CurrentPlayer)
        Score = 5
        ' Spools' 5 beats Cones' 2, so Spools is expected to move to the front of PlayerSequence
        ' with FirstDiceThrow 5, and play begins.
        BepalenVolgorde()
        Assert.Equal("Running", GameStage)
        Assert.Equal(0, CurrentPlayer)
        Assert.Equal("Spools", PlayerSequence(0).myColor)
        Assert.Equal(5, PlayerSequence(0).FirstDiceThrow)

        Board.Running()
        GameStage = "Starting"
        Score = 3
        BepalenVolgorde()
        ' Both players spin 3. The tie keeps the stage at Starting and hands the spin back to
        ' player 0.
        BepalenVolgorde()
        Assert.Equal("Starting", GameStage)
        Assert.Equal(0, CurrentPlayer)
        Assert.True(Waiting4Dice)
    End Sub

    <Fact>
    Public Sub ADropMovesThePieceAndTwoOrThreePassTheTurnOneFourFiveKeepIt()
        Board.Running(2)
        ' The drop is called directly with Nothing for the drag arguments, as moves_Click does.
        ' With a score of 2, piece 8 goes from c_09 to c_11.
        DoBoardDragDrop(Cell("c_11"), Nothing, Cell("c_09"), Cell("c_11"))
        Assert.Same(Cell("c_11"), Pawns(8).MyCurrentLocation)
        ' The destination's Tag takes the name of the piece's base house, and the source loses its
        ' Tag and image, as Place does.
        Assert.Equal("c_09", Cell("c_11").Tag)
        Assert.Equal("", Cell("c_09").Tag)
        Assert.Null(Cell("c_09").Image)
        Assert.Equal(1, CurrentPlayer)

        For Each spin As Integer In {1, 4, 5}
            Board.Running(spin)
            Dim target As String = "c_" & (9 + spin).ToString("00")
            ' With a score of 1 the target is c_10, where piece 9 starts, so piece 9 is first
            ' moved away to c_16.
            If spin = 1 Then Place(9, "c_16")
            DoBoardDragDrop(Cell(target), Nothing, Cell("c_09"), Cell(target))
            Assert.Same(Cell(target), Pawns(8).MyCurrentLocation)
            ' Scores of 1, 4 and 5 keep the turn, so player 0 is expected to be waiting for
            ' another spin.
            Assert.Equal(0, CurrentPlayer)
            Assert.True(Waiting4Dice)
        Next
    End Sub

    <Fact>
    Public Sub TheMovesListAppliesTheChosenMoveAndExitAppliesNone()
        Dim frm As MainFrm = Board.Running(3)
        ProcessThisTurn()
        ' The first entry is taken as the best move. The list must show it in row 0, with
        ' descriptions in columns 1 and 2 and the profit in column 3.
        Dim best As PossibleMovesRecord = PossibleMoves(0)
        Dim count As Integer = PossibleMoves.Length
        WhenShown(My.Forms.MovesFrm, Sub()
                                         With My.Forms.MovesFrm
                                             Assert.Equal(count, .lv.Items.Count)
                                             Assert.Equal(best.Profit.ToString, .lv.Items(0).SubItems(3).Text)
                                             Assert.Contains(best.SourceDescription, .lv.Items(0).SubItems(1).Text)
                                             Assert.Contains(best.DestinationDescription, .lv.Items(0).SubItems(2).Text)
                                             .lv.Items(0).Selected = True
                                             .btn_move.PerformClick()
                                         End With
                                     End Sub)
        Handler(frm, "moves_Click")
        Assert.Same(best.Destination, Pawns(best.PawnID).MyCurrentLocation)
        Assert.Equal(1, CurrentPlayer)

        Board.Running(3)
        ProcessThisTurn()
        ' Exit is expected to leave no move chosen, so no piece moves and player 0 keeps the turn.
        WhenShown(My.Forms.MovesFrm, Sub() My.Forms.MovesFrm.btn_exit.PerformClick())
        Handler(frm, "moves_Click")
        For i As Integer = 0 To 9
            Assert.Equal("c_" & (i + 1).ToString("00"), Pawns(i).MyCurrentLocation.Name)
        Next
        Assert.Equal(0, CurrentPlayer)
    End Sub

    <Fact>
    Public Sub TheComputerPlaysItsBestRatedMove()
        Board.Running(3)
        ' As a computer, player 0 plays on its own in ProcessThisTurn. The best move is captured
        ' first so the test can check that this move is the one played.
        PlayerSequence(0).myTypeOfPlayer = ComputerOpponent
        GetPossibleMoves()
        Dim best As PossibleMovesRecord = PossibleMoves(0)
        Assert.True(PossibleMoves.Length > 1)
        ProcessThisTurn()
        Assert.Same(best.Destination, Pawns(best.PawnID).MyCurrentLocation)
        Assert.Equal(1, CurrentPlayer)

        ' Two pairs and a piece that joins one into a blockade: a pair is lost, a blockade won.
        Board.Running(4)
        Place(0, "c_11")
        Place(2, "c_12")
        Place(4, "c_16")
        Place(6, "c_17")
        GetPossibleMoves()
        Assert.Equal(2, MyCurrentDefended)
        ' Piece 8 on c_09 with a score of 4 lands on c_13 next to the c_11/c_12 pair. The expected
        ' profit is 9 + 4 × 10 = 49.
        Assert.Equal(9 + 4 * 10, PossibleMoves.First(Function(m) m.Source.Name = "c_09").Profit)
        Place(8, "c_13")
        GetPossibleMoves()
        ' Once c_11 to c_13 are filled, they count as one blockade, and only c_16/c_17 remains a
        ' defended pair.
        Assert.Equal(1, MyCurrentBlockades)
        Assert.Equal(1, MyCurrentDefended)
    End Sub

    <Fact>
    Public Sub WithoutAForwardMoveAPieceMovesBackOnlyWhenTheOptionIsOn()
        Dim frm As MainFrm = Board.Running(2)
        For Each inx As Integer In {0, 2, 4, 6}
            ' Four of Cones' five pieces are taken home, so piece 8 is the only one left to move.
            Home(inx)
        Next
        Place(8, "c_25")
        ProcessThisTurn()
        ' From c_25 a score of 2 gives no forward move. The only backward move is to c_23.
        Assert.Null(PossibleMoves)
        Assert.Same(Cell("c_23"), PossibleBackWardsMoves(0).Destination)
        Assert.False(MovingForWards)
        ' The moves button stays enabled and player 0 keeps the turn, so that the backward move
        ' can be chosen.
        Assert.True(frm.moves.Enabled)
        Assert.Equal(0, CurrentPlayer)

        ' With backward moves switched off, the same position passes the turn to player 1.
        MoveBackWards = False
        ProcessThisTurn()
        Assert.Equal(1, CurrentPlayer)
    End Sub

    <Fact>
    Public Sub StopGameMakesTheGameIdleAndDisablesTheSpinner()
        Dim frm As MainFrm = Board.Running()
        Handler(frm, "StopGame_Click")
        Assert.Equal("Idle", GameStage)
        Assert.False(frm.btn_spinner.Enabled)
        Assert.False(frm.StopGame.Enabled)
    End Sub

    <Fact>
    Public Sub SettingsSaveAndCloseStoresTheChoicesCancelStoresNothing()
        Dim frm As MainFrm = Board.Running()
        GameStage = "Idle"
        WhenShown(My.Forms.Settings, Sub()
                                         With My.Forms.Settings
                                             ' Index 1 in the red list is expected to make player
                                             ' 0 a ComputerOpponent.
                                             .cmb_red.SelectedIndex = 1
                                             .txt_alias_player1.Text = "Cleo"
                                             .chk_LastFiveSave.Checked = False
                                             .chk_MoveBackWards.Checked = False
                                             .btn_ok.PerformClick()
                                         End With
                                     End Sub)
        Handler(frm, "Settings_Click")
        Assert.Equal(ComputerOpponent, PlayerSequence(0).myTypeOfPlayer)
        Assert.Equal("Cleo", PlayerSequence(0).myAlias)
        Assert.False(LastFiveSave)
        Assert.False(MoveBackWards)
        Assert.Equal("0", My.Settings.LastFiveSave)
        Assert.Equal("0", My.Settings.MoveBackWards)

        ' The flag and lamp are set to on beforehand, so the test can see whether Cancel restores
        ' them.
        LastFiveSave = True
        frm.lamp.Image = My.Forms.Graphics.pb_lampaan.Image
        WhenShown(My.Forms.Settings, Sub()
                                         With My.Forms.Settings
                                             .cmb_red.SelectedIndex = 0
                                             .txt_alias_player1.Text = "Nobody"
                                             .chk_LastFiveSave.Checked = False
                                             ' Unticking the box already switches the lamp off
                                             ' while the dialog is open, yet after Cancel the
                                             ' lamp, flag and players are expected back as before.
                                             Assert.Same(My.Forms.Graphics.pb_lampuit.Image, frm.lamp.Image)
                                             .btn_cancel.PerformClick()
                                         End With
                                     End Sub)
        Handler(frm, "Settings_Click")
        Assert.Equal(ComputerOpponent, PlayerSequence(0).myTypeOfPlayer)
        Assert.Equal("Cleo", PlayerSequence(0).myAlias)
        Assert.Same(My.Forms.Graphics.pb_lampaan.Image, frm.lamp.Image)
        Assert.True(LastFiveSave)
        ' The stored setting is still the "0" saved in the first part, so Cancel wrote nothing.
        Assert.Equal("0", My.Settings.LastFiveSave)
    End Sub

    <Fact>
    Public Sub TheAboutDialogsOpenAndClose()
        Dim frm As MainFrm = Board.Main()
        ' The texts are collected inside the answers, while each dialog is still open.
        Dim shown As String = ""
        WhenShown(My.Forms.frmAbout, Sub()
                                         shown &= My.Forms.frmAbout.txt_about.Text
                                         My.Forms.frmAbout.btn_ok.PerformClick()
                                     End Sub)
        Handler(frm, "AboutAgonTheQueensGuardsToolStripMenuItem_Click")
        Assert.Contains("Senet", shown)
        Assert.False(My.Forms.frmAbout.Visible)
        WhenShown(My.Forms.Finkel, Sub()
                                       shown &= My.Forms.Finkel.txt_about.Text
                                       My.Forms.Finkel.btn_ok.PerformClick()
                                   End Sub)
        Handler(frm, "AboutProfessorIrvingFinkelToolStripMenuItem_Click")
        Assert.Contains("Finkel", shown)
        Assert.False(My.Forms.Finkel.Visible)
    End Sub

End Class
