''' <summary>
''' Runs the turn logic of a two-player race game played on PictureBox cells named c_ plus a
''' two-digit number, with finish cells whose names start with x or z. ProcessThisTurn handles each
''' spin: while the game is starting it settles the order of play through BepalenVolgorde, and while
''' it is running it builds a move list sorted by Profit with GetPossibleMoves, or with
''' GetPossibleMovesBackWards when no forward move exists. It then either waits for a human to drag
''' a piece or passes the best-scored move straight to DoBoardDragDrop. The mouse-down and drag
''' handlers let a human drop a piece only on the single Destination precomputed for it. Moves are
''' rated by applying them to SimPawns with SimulateAMove, scoring them in AdditionalBonus and
''' undoing them with ReverseASimulation, in that order, because one shared slot holds the
''' simulation. Shared state lives in module-level globals such as Pawns, PlayerSequence,
''' CurrentPlayer, Score and the Waiting4Dice and Waiting4Selection flags.
''' </summary>
Module MainMod

    ''' <summary>
    ''' Carries out one chosen move, for a human drop or a computer move, and then settles its
    ''' effects in this order: swap or plain move, House of Happiness entry, House of Water return
    ''' or finishing, win check, and finally an extra turn or a player change. ProcessThisTurn
    ''' passes Nothing for e, so e must not be read here.
    ''' </summary>
    Public Sub DoBoardDragDrop(ByRef sender As Object, ByRef e As System.Windows.Forms.DragEventArgs, pb_source As PictureBox, pb_sender As PictureBox)


        Dim SourcePawnInx As Integer
        Dim DestPawnInx As Integer
        Dim SourceTag As String
        Dim DestTag As String
        Dim msg As String

        ' Both indexes are read before any piece moves, because MoveFromA2B clears the source
        ' cell's image and Tag. The house names are the cells' tooltips.
        SourcePawnInx = GetPawnInx(pb_source)
        DestPawnInx = GetPawnInx(pb_sender)
        SourceTag = MainFrm.ToolTip.GetToolTip(pb_source)
        DestTag = MainFrm.ToolTip.GetToolTip(pb_sender)

        ' A piece dropped back on its own cell does nothing at all: the move list stays in place
        ' and the turn is not passed.
        If pb_sender.Name <> pb_source.Name Then '--Check voor ergens anders gedropped

            If MainFrm.focus_kader.Visible = True Then
                MainFrm.focus_kader.Visible = False
            End If

            ' The move list is discarded as soon as a move starts, so the moves button cannot
            ' offer stale choices while the animation runs.
            If PossibleMoves IsNot Nothing Then
                PossibleMoves = Nothing
                MainFrm.moves.Enabled = False
                MainFrm.moves.Image = Graphics.moves_disabled.Image
            End If

            Application.DoEvents()

            Select Case PlayerSequence(CurrentPlayer).myColor
                Case "Cones"
                Case "Spools"
            End Select

            'check voor swappen
            If DestPawnInx <> -1 Then
                msg = "Swapping places with opponent's piece on " & MainFrm.ToolTip.GetToolTip(pb_sender)
                Log(msg)
                SwapPlaces(pb_source, pb_sender, SourcePawnInx, DestPawnInx)
            Else
                MoveFromA2B(pb_source, pb_sender)
                ' The Tag of an occupied cell holds the base location name of the piece on it, and
                ' an empty Tag marks an empty cell. MoveFromA2B already cleared the source Tag,
                ' and it is set to empty again here.
                pb_sender.Tag = Pawns(SourcePawnInx).MyBaseLocation.Name
                pb_source.Tag = ""
                Pawns(SourcePawnInx).MyCurrentLocation = pb_sender
                msg = PlayerSequence(CurrentPlayer).myAlias & " moves from " & SourceTag & " to " & DestTag
                Log(msg)
                Application.DoEvents()
            End If

            'Check voor Entrance van House of Happiness
            If Right(pb_sender.Name, 2) = "26" And Pawns(SourcePawnInx).EnteredTheHouseOfHappiness = False Then
                Pawns(SourcePawnInx).EnteredTheHouseOfHappiness = True
                Select Case PlayerSequence(CurrentPlayer).myColor
                    Case "Cones"
                        MainFrm.c_26.Image = Graphics.pb_cone_happy.Image
                    Case "Spools"
                        MainFrm.c_26.Image = Graphics.pb_spool_happy.Image
                End Select

                msg = "the House of Happiness"
                Log(msg)
                msg = "Piece checked for having entered"
                Log(msg)
            End If

            ' bewaking voor House of Water
            If Right(pb_sender.Name, 2) = "27" Then
                ' check of hij er alleen is.
                If MainFrm.c_15.Tag = "" Then
                    ' A piece landing on 27 is sent back to c_15 only when c_15 is empty. If c_15
                    ' is occupied, the piece stays on 27.
                    msg = PlayerSequence(CurrentPlayer).myAlias & " landed on the House of Water."
                    Log(msg)
                    msg = PlayerSequence(CurrentPlayer).myAlias & " moves back to the House of Life."
                    Log(msg)
                    MoveFromA2B(pb_sender, MainFrm.c_15)
                    pb_sender.Tag = ""
                    MainFrm.c_15.Tag = Pawns(SourcePawnInx).MyBaseLocation.Name
                    Pawns(SourcePawnInx).MyCurrentLocation = MainFrm.c_15
                End If

            'Check voor beëindigen van het spel.
            ElseIf InStr("xz", Left(pb_sender.Name, 1)) <> 0 Then
                ' Only a piece dropped on a cell whose name starts with x or z finishes. Such
                ' cells are reached only through the Destination that GetPossibleMoves assigns for
                ' cell 31.
                Pawns(SourcePawnInx).Finished = True
                Select Case PlayerSequence(CurrentPlayer).myColor
                    Case "Cones"
                        Pawns(SourcePawnInx).MyFinishLocation.Image = Graphics.pb_cone.Image
                    Case "Spools"
                        Pawns(SourcePawnInx).MyFinishLocation.Image = Graphics.pb_spool.Image
                End Select

            End If

            'Check voor win
            If Check4Win() = True Then
                ' On a win the method returns before the score check, so the turn is not passed
                ' and no extra spin starts. Check4Win has already set GameStage to Idle.
                MsgBox(PlayerSequence(CurrentPlayer).myAlias & " has won the Game", MsgBoxStyle.Exclamation, "Game Over!")

                msg = PlayerSequence(CurrentPlayer).myAlias & " has won the Game"
                Log(msg)
                Info("Game Over")
                Return

            End If

            'Check Score (of extra beurt)

            Select Case Score
                ' Scores of 1, 4 and 5 keep the same player on turn and re-enable the spinner.
                ' Every other score passes the turn through SwapPlayers.
                Case 1, 4, 5
                    msg = PlayerSequence(CurrentPlayer).myAlias & " scored " & Score.ToString & " and is permitted an extra turn."
                    Log(msg)

                    Info(PlayerSequence(CurrentPlayer).myAlias & " extra turn, please spin the Spinner.")
                    Waiting4Dice = True
                    Waiting4Selection = False
                    DiceClickBeingProcessed = False
                    MainFrm.btn_spinner.Enabled = True
                    MainFrm.btn_spinner.Image = Graphics.spinner_enabled.Image
                    MainFrm.pctCurrPlayer.Select()
                    If PlayerSequence(CurrentPlayer).myTypeOfPlayer = ComputerOpponent Then
                        ' A computer player spins at once by calling the click handler directly,
                        ' so its extra turn follows without user input.
                        MainFrm.btn_spinner_Click(vbNull, Nothing)
                    End If

                Case Else
                    SwapPlayers()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Counts the finished pieces of the current player's colour only, because only the player who
    ''' just moved can have finished a piece. When the count equals NumberOfGamePieces, it sets
    ''' GameStage to Idle, which makes DoBoardMouseDown ignore clicks, and disables the moves and
    ''' stop controls.
    ''' </summary>
    Public Function Check4Win() As Boolean

        Dim Win As Boolean = False
        Dim FinCount As Integer = 0

        For i As Integer = 0 To Pawns.Length - 1
            If Pawns(i).MyColor = PlayerSequence(CurrentPlayer).myColor And Pawns(i).Finished = True Then
                FinCount += 1
            End If
        Next
        ' The check needs an exact match with NumberOfGamePieces. For example, with 5 pieces per
        ' side, the game is won only when all 5 of the current colour are finished.
        If FinCount = NumberOfGamePieces Then
            Win = True
            GameStage = "Idle"
            MainFrm.moves.Enabled = False
            MainFrm.StopGame.Enabled = False
            MainFrm.moves.Image = Graphics.moves_disabled.Image
        End If
        Return Win

    End Function

    ''' <summary>
    ''' Builds PossibleBackWardsMoves for the case where no forward move exists, moving each
    ''' unfinished piece Score cells toward cell 1. It does not reset or re-mark the Blockade and
    ''' Swappable flags or refill SimPawns, so it relies on GetPossibleMoves having just run, as
    ''' ProcessThisTurn arranges. If no piece can move, the array stays Nothing.
    ''' </summary>
    Public Sub GetPossibleMovesBackWards()

        Dim Color2Check As String = PlayerSequence(CurrentPlayer).myColor
        Dim colorAgainst As String = ""

        Dim Profit As Integer = 0
        Dim SourceCell As Integer = -1
        Dim DestinationCell As Integer = -1
        Dim Destination As PictureBox = Nothing
        Dim Res As Integer = 0
        Dim PawnInx As Integer = -1
        Dim DestinationPawn As Integer = -1
        Dim Blocker As Integer = -1
        Dim Cell As PictureBox = Nothing
        If Debugrun = True Then WriteLog("[GetPossibleMoves] Start voor " & PlayerSequence(CurrentPlayer).myColor)

        Select Case Color2Check
            Case "Cones"
                colorAgainst = "Spools"
            Case "Spools"
                colorAgainst = "Cones"
        End Select

        If PossibleBackWardsMoves IsNot Nothing Then
            PossibleBackWardsMoves = Nothing
            PossibleBackWardsMoves = Nothing
        End If

        ' For each unfinished piece of the current colour, CanMove and Destination are cleared
        ' first, so a piece skipped by any check below cannot be selected in DoBoardMouseDown.
        For iLoop = 0 To Pawns.Length - 1
            If Pawns(iLoop).MyColor = Color2Check And Pawns(iLoop).Finished = False Then
                Pawns(iLoop).CanMove = False
                Pawns(iLoop).Destination = Nothing
                SourceCell = Right(Pawns(iLoop).MyCurrentLocation.Name, 2)
                If Debugrun = True Then WriteLog("[GetPossibleMovesBackWards] Start voor pawn on " & SourceCell)
                ' The cell number comes from the last two characters of the location name. For
                ' example, a piece on c_08 with a score of 5 targets cell 3, and a result of 0 or
                ' less means this piece has no backward move.
                DestinationCell = SourceCell - Score
                If DestinationCell > 0 Then
                    ' Right("0" & n, 2) pads the number to two digits, so cell 3 is looked up as
                    ' c_03.
                    Destination = TryCast(MainFrm.Controls("c_" & Right("0" & DestinationCell, 2)), PictureBox)
                    PawnInx = GetPawnInx(Destination)
                    If PawnInx <> -1 Then
                        ' The target is refused when it holds the mover's own colour or an
                        ' unswappable opponent piece. With LastFiveSave set, it is also refused
                        ' when an opponent holds a cell from 26 upward.
                        If CellPopulationColor = Color2Check Or Pawns(PawnInx).Swappable = False Then
                            If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming not swappable")
                            Continue For
                        ElseIf CellPopulationColor = colorAgainst And LastFiveSave = True And DestinationCell >= 26 Then
                            If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming taken by enemy in safe area")
                            Continue For
                        End If
                    End If

                    Dim PathBlocked As Boolean = False
                    ' Every cell strictly between the source and the target is checked, stepping
                    ' downward. An opponent piece marked as part of a blockade on any of them
                    ' cancels this piece's move.
                    For iCell = SourceCell - 1 To DestinationCell + 1 Step -1
                        Cell = TryCast(MainFrm.Controls("c_" & Right("0" & iCell, 2)), PictureBox)
                        Blocker = GetPawnInx(Cell)
                        If Blocker <> -1 Then
                            If Pawns(Blocker).Blockade = True And Pawns(Blocker).MyColor = colorAgainst Then
                                If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming tegengehouden door vijandige blokkade")
                                PathBlocked = True
                                Exit For
                            End If
                        End If
                    Next
                    If PathBlocked = True Then Continue For

                    ' The record array grows by one per accepted move. The first accepted move
                    ' creates index 0 and each later one increments Res and preserves the earlier
                    ' records.
                    If PossibleBackWardsMoves Is Nothing Then
                        'Nieuwe opzet van eerste record van array
                        ReDim PossibleBackWardsMoves(Res)
                    Else
                        'Er zijn al eerder arrays opgelegd
                        Res += 1
                        ReDim Preserve PossibleBackWardsMoves(Res)
                    End If
                    PawnInx = GetPawnInx(Destination)


                    ' The base profit penalises moving a piece that is far along the track. A
                    ' piece on 20 starts at -200 and one on 5 at -50, so after the descending sort
                    ' the piece nearest the start tends to be chosen.
                    Profit = SourceCell * -10

                    ' When an opponent occupies the target, the simulation also moves that piece
                    ' to the mover's old cell, mirroring the swap that DoBoardDragDrop performs.
                    If CellPopulationColor = colorAgainst Then
                        SimulateAMove(Pawns(iLoop).MyCurrentLocation, Destination, Destination.Name)
                    Else
                        SimulateAMove(Pawns(iLoop).MyCurrentLocation, Destination)
                    End If

                    If Debugrun = True Then WriteLog("[GetPossibleMoves] Bepalen Merit or demerit for moving pawn away from " & SourceCell.ToString)
                    Profit += AdditionalBonus(SourceCell)
                    ReverseASimulation()

                    PossibleBackWardsMoves(Res).PawnID = iLoop
                    PossibleBackWardsMoves(Res).Source = Pawns(iLoop).MyCurrentLocation
                    PossibleBackWardsMoves(Res).Destination = Destination
                    PossibleBackWardsMoves(Res).Profit = Profit
                    PossibleBackWardsMoves(Res).SourceDescription = MainFrm.ToolTip.GetToolTip(Pawns(iLoop).MyCurrentLocation)
                    PossibleBackWardsMoves(Res).DestinationDescription = MainFrm.ToolTip.GetToolTip(Destination)
                    Pawns(iLoop).Destination = Destination
                    Pawns(iLoop).CanMove = True
                    If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on Cellnumber " & SourceCell.ToString & " can move with bonus of " & Profit.ToString)
                End If
            End If
            Profit = 0
        Next

        ' A comb sort puts the records in descending Profit order, so index 0 is the move a
        ' computer player takes.
        If Not PossibleBackWardsMoves Is Nothing Then
            If PossibleBackWardsMoves.Length > 1 Then
                Dim gap As Long = (PossibleBackWardsMoves.Length - 1)
                Dim swaps As Integer
                Dim temp As PossibleMovesRecord
                Dim gapPartner As Long
                Do
                    ' The gap shrinks by a factor of 1.3 and is floored at 1. For five records it
                    ' goes 4, 3, 2, 1, and the loop then repeats with a gap of 1 until a full pass
                    ' makes no swap.
                    gap = CLng(Int(gap / 1.3))  ' shrink gap
                    If gap < 1 Then gap = 1
                    swaps = 0

                    For gaploc As Integer = 0 To PossibleBackWardsMoves.Length - 1 - gap
                        gapPartner = CLng(gaploc) + gap
                        ' Swapping when the left record has the lower profit produces descending
                        ' order. Records with equal profit are never swapped.
                        If PossibleBackWardsMoves(gaploc).Profit < PossibleBackWardsMoves(gapPartner).Profit Then
                            temp = PossibleBackWardsMoves(gaploc)
                            PossibleBackWardsMoves(gaploc) = PossibleBackWardsMoves(gapPartner)
                            PossibleBackWardsMoves(gapPartner) = temp
                            swaps = swaps + 1
                        End If
                    Next
                Loop While Not ((swaps = 0) And (gap = 1))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds PossibleMoves, the forward moves of the current player for the current Score, and
    ''' marks each movable piece with CanMove and its single Destination. If no piece can move, the
    ''' array is left as Nothing, and ProcessThisTurn takes that as the signal to try backward
    ''' moves.
    ''' </summary>
    Public Sub GetPossibleMoves()
        ' hier moeten de mogelijkhden berekend worden
        Dim Color2Check As String = PlayerSequence(CurrentPlayer).myColor
        Dim colorAgainst As String = ""

        Dim Profit As Integer = 0
        Dim SourceCell As Integer = -1
        Dim DestinationCell As Integer = -1
        Dim Destination As PictureBox = Nothing
        Dim Res As Integer = 0
        Dim PawnInx As Integer = -1
        Dim DestinationPawn As Integer = -1
        Dim Blocker As Integer = -1
        Dim Cell As PictureBox = Nothing
        If Debugrun = True Then WriteLog("[GetPossibleMoves] Start voor " & PlayerSequence(CurrentPlayer).myColor)

        Select Case Color2Check
            Case "Cones"
                colorAgainst = "Spools"
            Case "Spools"
                colorAgainst = "Cones"
        End Select

        If PossibleMoves IsNot Nothing Then
            PossibleMoves = Nothing
            PossibleMoves = Nothing
        End If

        'bepalen van offense, defense eigen blockades
        MarkMyBlokkades()
        ' MyCurrentBlockades and MyCurrentDefended are taken from the board as it stands before
        ' any flags are reset. AdditionalBonus later compares them with the counts of each
        ' simulated position.
        CountMyCurrentBlockes
        CountMyCurrentDefended()
        If Debugrun = True Then WriteLog("[GetPossibleMoves] Mijn Huidige Blokkades= " & MyCurrentBlockades)
        If Debugrun = True Then WriteLog("[GetPossibleMoves] Mijn Huidige Defences= " & MyCurrentDefended)

        ' SimPawns is filled from Pawns in the same loop, before the flags are cleared. All pieces
        ' of both colours then start unblocked, swappable and unable to move.
        For iLoop = 0 To Pawns.Length - 1
            SimPawns(iLoop) = Pawns(iLoop)
            Pawns(iLoop).CanMove = False
            Pawns(iLoop).Destination = Nothing
            Pawns(iLoop).Blockade = False
            Pawns(iLoop).Swappable = True
        Next
        ' This runs after the reset, so the Blockade and Swappable flags on opponent pieces
        ' reflect only the current board.
        MarkBlokkades()


        For iLoop = 0 To Pawns.Length - 1


            If Pawns(iLoop).MyColor = Color2Check And Pawns(iLoop).Finished = False Then
                SourceCell = Right(Pawns(iLoop).MyCurrentLocation.Name, 2)
                If Debugrun = True Then WriteLog("[GetPossibleMoves] Start voor pawn on " & SourceCell)
                ' The cell number comes from the last two characters of the location name. For
                ' example, a piece on c_12 with a score of 4 targets cell 16.
                DestinationCell = SourceCell + Score
                ' Cell 31 is the last reachable number, so any overshoot gives this piece no move.
                If DestinationCell > 31 Then
                    If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming = >31")
                ElseIf DestinationCell > 26 And Pawns(iLoop).EnteredTheHouseOfHappiness = False Then
                    If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & ">26 and not been in house of Hapiness")
                Else
                    Destination = TryCast(MainFrm.Controls("c_" & Right("0" & DestinationCell, 2)), PictureBox)
                    PawnInx = GetPawnInx(Destination)
                    If PawnInx <> -1 Then
                        ' A cell held by the mover's own colour, or by an opponent piece that
                        ' MarkBlokkades made unswappable, is refused. With LastFiveSave set,
                        ' opponents on cells from 26 upward also cannot be swapped.
                        If CellPopulationColor = Color2Check Or Pawns(PawnInx).Swappable = False Then
                            If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming not swappable")
                            Continue For
                        ElseIf CellPopulationColor = colorAgainst And LastFiveSave = True And DestinationCell >= 26 Then
                            If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming taken by enemy in safe area")
                            Continue For
                        End If
                    End If

                    Dim PathBlocked As Boolean = False
                    ' Intermediate cells are checked only when the step is longer than 3. For
                    ' example, from 10 with a score of 5, cells 11 to 14 are checked for an
                    ' opponent blockade, while a step of 3 or less is never blocked.
                    If (DestinationCell - SourceCell) > 3 Then
                        For iCell = SourceCell + 1 To DestinationCell - 1
                            Cell = TryCast(MainFrm.Controls("c_" & Right("0" & iCell, 2)), PictureBox)
                            Blocker = GetPawnInx(Cell)
                            If Blocker <> -1 Then
                                If Pawns(Blocker).Blockade = True And Pawns(Blocker).MyColor = colorAgainst Then
                                    If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming in blokkade")
                                    PathBlocked = True
                                    Exit For
                                End If
                            End If
                        Next
                        If PathBlocked = True Then Continue For
                    End If

                    ' Multiplication binds first, so a piece on 12 with a score of 4 starts at 12
                    ' + 40 = 52.
                    Profit = SourceCell + Score * 10
                    PawnInx = GetPawnInx(Destination)
                    ' The +300 for swapping an opponent on a cell from 26 upward can only apply
                    ' when LastFiveSave is off, because otherwise that target was rejected above.
                    ' It survives only for targets 26, 28, 29 and 30, since the cases for 27 and
                    ' 31 overwrite Profit.
                    If CellPopulationColor = colorAgainst Then
                        If DestinationCell >= 26 Then
                            If Debugrun = True Then WriteLog("[GetPossibleMoves] extra bonus van 300 voor " & SourceCell & " die kan vijand in eindspel slaan.")
                            Profit = Profit + 300
                        End If
                    End If

                    If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on " & SourceCell & " Bestemming is navigeerbaar, begin Bonus=" & Profit.ToString)
                    ' Cells 26, 27 and 31 get fixed adjustments and skip the simulation and
                    ' AdditionalBonus. Every other target is rated by simulation.
                    Select Case DestinationCell
                        Case 26
                            If Pawns(iLoop).EnteredTheHouseOfHappiness = False Then
                                Profit += 100
                            End If
                        Case 27
                            ' Landing on 27 replaces the profit with -1000, so the descending sort
                            ' puts this move last.
                            Profit = -1000

                        Case 31
                            ' Reaching 31 outranks every other move. The destination becomes the
                            ' piece's own finish cell, and DoBoardDragDrop recognises that cell by
                            ' its x or z name prefix and marks the piece finished.
                            Profit = 1000000

                            Destination = Pawns(iLoop).MyFinishLocation


                        ' Each candidate is applied to SimPawns, rated by AdditionalBonus against
                        ' the source cell, and undone straight away, so SimPawns is back to the
                        ' real position before the next piece is tried.
                        Case Else
                            If CellPopulationColor = colorAgainst Then
                                SimulateAMove(Pawns(iLoop).MyCurrentLocation, Destination, Destination.Name)
                            Else
                                SimulateAMove(Pawns(iLoop).MyCurrentLocation, Destination)
                            End If

                            If Debugrun = True Then WriteLog("[GetPossibleMoves] Bepalen Merit or demerit for moving pawn away from " & SourceCell.ToString)
                            Profit += AdditionalBonus(SourceCell)
                            ReverseASimulation()

                    End Select


                    ' Destination is Nothing when no control with the built name exists on the
                    ' form, because TryCast then returns Nothing. Such a move is reported and left
                    ' out of the list.
                    If Destination Is Nothing Then
                        MsgBox("Cell on " & SourceCell & " no destination but considered moveable ")

                    Else
                        ' The record array grows by one per accepted move. The first accepted move
                        ' creates index 0 and each later one increments Res and preserves the
                        ' earlier records.
                        If PossibleMoves Is Nothing Then
                            'Nieuwe opzet van eerste record van array
                            ReDim PossibleMoves(Res)
                        Else
                            'Er zijn al eerder arrays opgelegd
                            Res += 1
                            ReDim Preserve PossibleMoves(Res)
                        End If

                        PossibleMoves(Res).PawnID = iLoop
                        PossibleMoves(Res).Source = Pawns(iLoop).MyCurrentLocation
                        PossibleMoves(Res).Destination = Destination
                        PossibleMoves(Res).Profit = Profit
                        PossibleMoves(Res).SourceDescription = MainFrm.ToolTip.GetToolTip(Pawns(iLoop).MyCurrentLocation)
                        PossibleMoves(Res).DestinationDescription = MainFrm.ToolTip.GetToolTip(Destination)
                        Pawns(iLoop).Destination = Destination
                        Pawns(iLoop).CanMove = True
                        If Debugrun = True Then WriteLog("[GetPossibleMoves] pawn on Cellnumber " & SourceCell.ToString & " can move with bonus of " & Profit.ToString)
                    End If
                End If
            End If
            Profit = 0
        Next
        ' The same descending comb sort as for backward moves, so PossibleMoves(0) holds the
        ' highest Profit.
        If Not PossibleMoves Is Nothing Then
            If PossibleMoves.Length > 1 Then
                Dim gap As Long = (PossibleMoves.Length - 1)
                Dim swaps As Integer
                Dim temp As PossibleMovesRecord
                Dim gapPartner As Long
                Do
                    gap = CLng(Int(gap / 1.3))  ' shrink gap
                    If gap < 1 Then gap = 1
                    swaps = 0

                    For gaploc As Integer = 0 To PossibleMoves.Length - 1 - gap
                        gapPartner = CLng(gaploc) + gap
                        If PossibleMoves(gaploc).Profit < PossibleMoves(gapPartner).Profit Then
                            temp = PossibleMoves(gaploc)
                            PossibleMoves(gaploc) = PossibleMoves(gapPartner)
                            PossibleMoves(gapPartner) = temp
                            swaps = swaps + 1
                        End If
                    Next
                Loop While Not ((swaps = 0) And (gap = 1))
            End If
        End If
        If Debugrun = True Then WriteLog("[GetPossibleMoves] Klaar met possible moves voor " & PlayerSequence(CurrentPlayer).myColor)
    End Sub

    ''' <summary>
    ''' Scores the simulated position in SimPawns against the counts MyCurrentBlockades and
    ''' MyCurrentDefended taken before the move. It returns -100, 0 or +100 for blockades, plus
    ''' -100, 0 or +100 for defences, so the result lies between -200 and 200. Cellnummer is the
    ''' source cell of the moving piece and is only read.
    ''' </summary>
    Public Function AdditionalBonus(ByRef Cellnummer As Integer) As Integer

        Dim Color2Check As String = PlayerSequence(CurrentPlayer).myColor
        Dim colorAgainst As String = ""
        Dim DesiredAactBlocks As Integer = 0
        Dim DesiredDefences As Integer = 0
        Dim CurrAactBlocks As Integer = 0
        Dim CurrDefences As Integer = 0
        Dim Bonus As Integer = 0

        If Debugrun = True Then WriteLog("[AdditionalBonus] start ")

        Select Case Color2Check
            Case "Cones"
                colorAgainst = "Spools"
            Case "Spools"
                colorAgainst = "Cones"
        End Select

        'bepalen van gewenst offense, defense SimPawns
        'Mark de current situatie
        MarkSimBlokkades()

        'aantal gewenste Blokkades
        For i = 0 To SimPawns.Length - 1
            ' This counts the current colour's SimPawns flagged as part of a blockade after
            ' MarkSimBlokkades has run.
            If SimPawns(i).MyColor = PlayerSequence(CurrentPlayer).myColor And SimPawns(i).Blockade = True Then
                CurrAactBlocks += 1
            End If
        Next
        ' Counts of 3 or more are rounded down to a multiple of 3. For example, 7 becomes 6 and 4
        ' becomes 3, while counts of 1 or 2 skip this rounding.
        If CurrAactBlocks >= 3 Then
            If CurrAactBlocks Mod 3 <> 0 Then
                Do
                    CurrAactBlocks -= 1
                    If (CurrAactBlocks = 0 Or CurrAactBlocks Mod 3 = 0) Then Exit Do
                Loop
            End If
        End If


        If CurrAactBlocks = 0 Then
            DesiredAactBlocks = 0
        Else
            ' CInt rounds the quotient. For example, 6 pieces give 2 blockades, 1 piece gives
            ' CInt(0.33) = 0, and 2 pieces give CInt(0.67) = 1.
            DesiredAactBlocks = CInt(CurrAactBlocks / 3)
        End If
        If Debugrun = True Then WriteLog("[AdditionalBonus] Aantal SimBlokkades " & DesiredAactBlocks)
        'aantal gewenste Defences
        CurrAactBlocks = 0
        ' The same counter is reused to count the current colour's unswappable simulated pieces,
        ' which feed the defence calculation.
        For i = 0 To SimPawns.Length - 1
            If SimPawns(i).MyColor = PlayerSequence(CurrentPlayer).myColor And SimPawns(i).Swappable = False Then
                CurrAactBlocks += 1
            End If
        Next
        If CurrAactBlocks = 0 Then
            DesiredDefences = 0
        Else
            ' The three pieces of each blockade are taken off before pairing. For example, 5
            ' unswappable pieces with 1 blockade give (5 - 3) \ 2 = 1.
            DesiredDefences = (CurrAactBlocks - 3 * DesiredAactBlocks) \ 2
        End If
        If Debugrun = True Then WriteLog("[AdditionalBonus] Aantal Sim Defences  " & DesiredDefences)

        'kijken of en hoe de blokkades en defence balans verschuift bij dit move
        'Dit is een demerit

        If MyCurrentBlockades > DesiredAactBlocks Then
            ' A change in the number of blockades counts only if some unfinished opponent piece
            ' sits on a lower cell number than the mover's source cell. The first such opponent
            ' found settles the blockade bonus.
            For Each Pawn In SimPawns
                If Pawn.MyColor = colorAgainst And Pawn.Finished = False Then
                    If Cellnummer > CInt(Right(Pawn.MyCurrentLocation.Name, 2)) Then
                        If Debugrun = True Then WriteLog("[AdditionalBonus] Demerit for breaking up active block ")
                        ' The blockade part assigns Bonus directly, and the defence part below
                        ' adds to it or subtracts from it. For example, losing a blockade and
                        ' forming a defence gives -100 + 100 = 0.
                        Bonus = -100
                        Exit For
                    End If
                End If
            Next
        ElseIf MyCurrentBlockades < DesiredAactBlocks Then
            For Each Pawn In SimPawns
                If Pawn.MyColor = colorAgainst And Pawn.Finished = False Then
                    If Cellnummer > CInt(Right(Pawn.MyCurrentLocation.Name, 2)) Then
                        If Debugrun = True Then WriteLog("[AdditionalBonus] Merit for forming an active block ")
                        Bonus = 100
                        Exit For
                    End If
                End If
            Next
        End If
        ' Defences are judged the same way as blockades, again only when an unfinished opponent
        ' piece sits behind the source cell.
        If MyCurrentDefended > DesiredDefences Then
            For Each Pawn In SimPawns
                If Pawn.MyColor = colorAgainst And Pawn.Finished = False Then
                    If Cellnummer > CInt(Right(Pawn.MyCurrentLocation.Name, 2)) Then
                        If Debugrun = True Then WriteLog("[AdditionalBonus] Demerit for breaking up en defence block ")
                        Bonus = Bonus - 100
                        Exit For
                    End If
                End If
            Next
        ElseIf MyCurrentDefended < DesiredDefences Then
            For Each Pawn In SimPawns
                If Pawn.MyColor = colorAgainst And Pawn.Finished = False Then
                    If Cellnummer > CInt(Right(Pawn.MyCurrentLocation.Name, 2)) Then
                        If Debugrun = True Then WriteLog("[AdditionalBonus] Merit for forming a defensive block ")
                        Bonus = Bonus + 100
                        Exit For
                    End If
                End If
            Next
        End If


        If Debugrun = True Then WriteLog("[AdditionalBonus] einde,  AdditionalBonus=" & Bonus.ToString)
        Return Bonus

    End Function


    ''' <summary>
    ''' Moves one piece in SimPawns from Van to Naar and records the move in SimulatedMove(0) so
    ''' ReverseASimulation can undo it. Pieces are found by comparing location names. When HitField
    ''' names an occupied cell, the piece on it is sent to Van, matching the swap rule of
    ''' SwapPlaces.
    ''' </summary>
    Public Sub SimulateAMove(Van As PictureBox, Naar As PictureBox, Optional HitField As String = "")

        Try
            ' ReDim replaces the single record on every call, so only one simulation can be
            ' pending, and each call must be followed by ReverseASimulation before the next one.
            ReDim SimulatedMove(0)

            SimulatedMove(0).OriginalLocation = Van
            SimulatedMove(0).OriginalDestination = Naar


            ' The moving piece is the first SimPawns entry whose current location name matches
            ' Van.
            For v = 0 To SimPawns.Length - 1
                If SimPawns(v).MyCurrentLocation.Name = Van.Name Then
                    SimulatedMove(0).PawnInx = v
                    Exit For
                End If
            Next
            If HitField <> "" Then
                SimulatedMove(0).SimulateHit = True
                SimulatedMove(0).VictimLocation = TryCast(MainFrm.Controls(HitField), PictureBox)
                For v = 0 To SimPawns.Length - 1
                    If SimPawns(v).MyCurrentLocation.Name = HitField Then
                        SimulatedMove(0).VictimInx = v
                        Exit For
                    End If
                Next
                ' The victim's base here is the mover's origin cell, not its MyBaseLocation,
                ' because in this game a hit piece swaps places with the mover.
                SimulatedMove(0).VictimBase = Van
            Else

                SimulatedMove(0).SimulateHit = False
            End If

            SimPawns(SimulatedMove(0).PawnInx).MyCurrentLocation = SimulatedMove(0).OriginalDestination

            If SimulatedMove(0).SimulateHit = True Then
                SimPawns(SimulatedMove(0).VictimInx).MyCurrentLocation = SimulatedMove(0).VictimBase
            End If
            Application.DoEvents()
        Catch ex As Exception
            If Debugrun = True Then WriteLog("------ERROR DUMP------")
            If Debugrun = True Then WriteLog("[SimulateAMove] Error")
            If Debugrun = True Then WriteLog(GetErrorLineNumber(ex))
            If Debugrun = True Then WriteLog(ex.Message)
            If Debugrun = True Then WriteLog(ex.StackTrace)
            If Debugrun = True Then WriteLog("----------------------")
            MsgBox("[SimulateAMove] Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Undoes the last SimulateAMove by putting the mover back on OriginalLocation and, for a
    ''' simulated hit, the victim back on the hit cell.
    ''' </summary>
    Public Sub ReverseASimulation()
        Try
            ' OriginalLocation is Nothing when no simulation has been recorded since the last
            ' ReDim, in which case there is nothing to restore.
            If SimulatedMove(0).OriginalLocation Is Nothing Then
                MsgBox("Nothing to reverse")
                Return
            End If
            SimPawns(SimulatedMove(0).PawnInx).MyCurrentLocation = SimulatedMove(0).OriginalLocation
            If SimulatedMove(0).SimulateHit = True Then
                SimPawns(SimulatedMove(0).VictimInx).MyCurrentLocation = SimulatedMove(0).VictimLocation
            End If
        Catch ex As Exception
            If Debugrun = True Then WriteLog("------ERROR DUMP------")
            If Debugrun = True Then WriteLog("[ReverseASimulation] Error")
            If Debugrun = True Then WriteLog(GetErrorLineNumber(ex))
            If Debugrun = True Then WriteLog(ex.Message)
            If Debugrun = True Then WriteLog(ex.StackTrace)
            If Debugrun = True Then WriteLog("----------------------")
            MsgBox("[ReverseASimulation] Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Marks opponent pieces, relative to the current player, that can hinder a move. Three
    ''' opponent pieces on consecutive cells form a blockade and become unswappable. Two adjacent
    ''' opponent pieces become unswappable without forming a blockade. Flags are only ever set here,
    ''' never cleared, so GetPossibleMoves resets them first.
    ''' </summary>
    Public Sub MarkBlokkades()
        Dim Color2Check As String = PlayerSequence(CurrentPlayer).myColor
        Dim colorAgainst As String = ""
        Dim ScanLeft As Integer = -1
        Dim Cell As PictureBox = Nothing
        Dim CellL As PictureBox = Nothing
        Dim CellR As PictureBox = Nothing
        Dim PawnAtCell As Integer = -1
        Dim PawnAtCellL As Integer = -1
        Dim PawnAtCellR As Integer = -1
        Dim CellPop As String = ""
        Dim CellLPop As String = ""
        Dim CellRPop As String = ""

        Select Case Color2Check
            Case "Cones"
                colorAgainst = "Spools"
            Case "Spools"
                colorAgainst = "Cones"
        End Select

        ' Each window covers cells ScanLeft-2 to ScanLeft, so cells 1 to 30 are scanned and cell
        ' 31 never is. For example, opponents on 10, 11 and 12 are all marked as a blockade.
        For ScanLeft = 3 To 30
            Cell = TryCast(MainFrm.Controls("c_" & Right("0" & ScanLeft - 2, 2)), PictureBox)
            PawnAtCell = GetPawnInx(Cell)
            ' Each copy of CellPopulationColor is taken right after the lookup of its own cell and
            ' before the next lookup, and the three lookups must stay in that order.
            CellPop = CellPopulationColor
            CellL = TryCast(MainFrm.Controls("c_" & Right("0" & ScanLeft - 1, 2)), PictureBox)
            PawnAtCellL = GetPawnInx(CellL)
            CellLPop = CellPopulationColor
            CellR = TryCast(MainFrm.Controls("c_" & Right("0" & ScanLeft, 2)), PictureBox)
            PawnAtCellR = GetPawnInx(CellR)
            CellRPop = CellPopulationColor
            If CellPop = colorAgainst And CellLPop = colorAgainst And CellRPop = colorAgainst Then
                Pawns(PawnAtCell).Blockade = True
                Pawns(PawnAtCell).Swappable = False
                Pawns(PawnAtCellL).Blockade = True
                Pawns(PawnAtCellL).Swappable = False
                Pawns(PawnAtCellR).Blockade = True
                Pawns(PawnAtCellR).Swappable = False
            End If
        Next

        ' The second pass checks pairs from 1 and 2 up to 29 and 30. For example, opponents on 14
        ' and 15 become unswappable but not a blockade, while pieces already in a blockade simply
        ' stay unswappable.
        For ScanLeft = 2 To 30
            CellL = TryCast(MainFrm.Controls("c_" & Right("0" & ScanLeft - 1, 2)), PictureBox)
            PawnAtCellL = GetPawnInx(CellL)
            CellLPop = CellPopulationColor
            CellR = TryCast(MainFrm.Controls("c_" & Right("0" & ScanLeft, 2)), PictureBox)
            PawnAtCellR = GetPawnInx(CellR)
            CellRPop = CellPopulationColor
            If CellLPop = colorAgainst And CellRPop = colorAgainst Then
                Pawns(PawnAtCellL).Swappable = False
                Pawns(PawnAtCellR).Swappable = False
            End If

        Next

    End Sub

    ''' <summary>
    ''' Starts a drag only while the left button is held and DoBoardMouseDown has set MouseIsDown
    ''' for a movable piece. Moving over an empty cell, where the Tag is empty, cancels the pending
    ''' drag.
    ''' </summary>
    Public Sub DoBoardMouseMove(ByRef sender As Object, ByRef e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim pb As PictureBox

            pb = sender
            ' An empty Tag marks an empty cell, so MouseIsDown is cleared to stop a drag from
            ' starting on a later move.
            If pb.Tag = "" Then
                MouseIsDown = False
                Return
            End If
            If GetPawnInx(pb) = -1 Then Return

            ' DoDragDrop does not return until the drag ends. The Copy effect matches the one
            ' DoBoardDragEnter sets, so the drop is accepted.
            If e.Button = Windows.Forms.MouseButtons.Left And MouseIsDown = True Then
                sender.DoDragDrop(sender, DragDropEffects.Copy)
            Else
                MainFrm.focus_kader.Visible = False

            End If

            ' The flag is cleared after every handled move, so each drag needs a fresh mouse-down.
            MouseIsDown = False
        Catch ex As Exception

            If Debugrun = True Then WriteLog("------ERROR DUMP------")
            If Debugrun = True Then WriteLog("[DoBoardMouseMove] Error")
            If Debugrun = True Then WriteLog(GetErrorLineNumber(ex))
            If Debugrun = True Then WriteLog(ex.Message)
            If Debugrun = True Then WriteLog(ex.StackTrace)
            If Debugrun = True Then WriteLog("----------------------")
            MsgBox("[DoBoardMouseMove] Error: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Arms a drag for a piece of the current player that GetPossibleMoves or
    ''' GetPossibleMovesBackWards marked as movable. It disables dropping on every board and finish
    ''' cell and then enables it only on that piece's Destination, which is also where the focus
    ''' frame is shown.
    ''' </summary>
    Public Sub DoBoardMouseDown(sender As Object, e As MouseEventArgs)

        Try
            If Debugrun = True Then WriteLog("[ DoBoardMouseDown] start")
            Dim pb As PictureBox
            Dim inx As Integer
            pb = sender
            ' A Tag of "" or "-1" is treated as an empty cell. Otherwise a cell that GetPawnInx
            ' cannot match ends the handler.
            If pb.Tag = "" Or pb.Tag = "-1" Then
                inx = -1
                If Debugrun = True Then WriteLog("[ DoBoardMouseDown] inx=" & inx)
            Else
                inx = GetPawnInx(pb)
                If inx = -1 Then Return
            End If
            If e.Button = MouseButtons.Left And inx >= 0 Then
                If Debugrun = True Then WriteLog("[ DoBoardMouseDown] left button")
                ' Clicks are ignored while the game is idle or while the current player still has
                ' to spin.
                If GameStage = "Idle" Then
                    If Debugrun = True Then WriteLog("[ DoBoardMouseDown] exit-game idle")
                    Return
                End If


                If Waiting4Dice = True Then
                    If Debugrun = True Then WriteLog("[ DoBoardMouseDown] exit-waiting for dice")
                    Return
                End If

                ' CanMove is true only for pieces given a Destination in the latest move
                ' calculation, so Destination is never Nothing in this branch.
                If Pawns(inx).MyColor = PlayerSequence(CurrentPlayer).myColor And Pawns(inx).CanMove = True Then
                    If Debugrun = True Then WriteLog("[ DoBoardMouseDown] good color and I can move")
                    MouseIsDown = True
                    ' Dropping is turned off everywhere first so that only the precomputed
                    ' destination can receive the piece.
                    DisAllowDropInALL()
                    Pawns(inx).Destination.AllowDrop = True
                    MainFrm.focus_kader.Parent = Pawns(inx).Destination
                    MainFrm.focus_kader.Location = New Point(0, 0)
                    MainFrm.focus_kader.Visible = True
                    MainFrm.focus_kader.BringToFront()
                Else
                    If Debugrun = True Then WriteLog("[ DoBoardMouseDown] not the right pwan")
                End If
            ElseIf e.Button = MouseButtons.Right And Debugrun = True Then
                If Debugrun = True Then WriteLog("[ DoBoardMouseDown] right button")
                If inx = -1 Then
                    MsgBox("No Pawn info available", MsgBoxStyle.Information, "Game says")
                Else
                    MsgBox("Pawn Info:" & vbNewLine &
                    "Location :" & pb.Name & "" & vbNewLine &
                    "Allow DragDrop : " & pb.AllowDrop & "" & vbNewLine &
                    "Tag : " & pb.Tag & "" & vbNewLine &
                    "Pawn Index: " & inx.ToString & "" & vbNewLine &
                    "Part Of Blockade : " & Pawns(inx).Blockade & "" & vbNewLine &
                    "Swappable : " & Pawns(inx).Swappable & "" & vbNewLine &
                    "Can Move :" & Pawns(inx).CanMove & "" & vbNewLine &
                    "Can Bear off:" & Pawns(inx).EnteredTheHouseOfHappiness & "" & vbNewLine, MsgBoxStyle.Information, "Game says")
                End If
            End If

        Catch ex As Exception

            If Debugrun = True Then WriteLog("------ERROR DUMP------")
            If Debugrun = True Then WriteLog("[DoBoardMouseDown] Error")
            If Debugrun = True Then WriteLog(GetErrorLineNumber(ex))
            If Debugrun = True Then WriteLog(ex.Message)
            If Debugrun = True Then WriteLog(ex.StackTrace)
            If Debugrun = True Then WriteLog("----------------------")
            MsgBox("[DoBoardMouseDown] Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles one spin of the starting phase. Each player's spin is stored as FirstDiceThrow.
    ''' After both players have spun, PlayerSequence is sorted so the higher throw comes first, and
    ''' CurrentPlayer restarts at 0. A tie asks both players to spin again and keeps GameStage at
    ''' Starting.
    ''' </summary>
    Public Sub BepalenVolgorde()
        Dim msg As String = ""

        msg = PlayerSequence(CurrentPlayer).myAlias & " scored " & Score.ToString
        Log(msg)

        PlayerSequence(CurrentPlayer).FirstDiceThrow = Score

        ' Reaching 2 means both players have spun. Otherwise the second player is prompted and,
        ' for a computer player, spins at once.
        CurrentPlayer += 1
        If CurrentPlayer >= 2 Then
            SortPlaySequence()
            CurrentPlayer = 0

            ' On a tie the descending sort swaps nothing, so the order is unchanged and player 0
            ' spins first again.
            If PlayerSequence(0).FirstDiceThrow = PlayerSequence(1).FirstDiceThrow Then
                msg = PlayerSequence(0).myAlias & " en " & PlayerSequence(1).myAlias & " both scored " & PlayerSequence(0).FirstDiceThrow & "."
                Log(msg)
                msg = "Trying again to determine order of play."
                Log(msg)
                SetCurrentPlayerPawnImage()
                If PlayerSequence(CurrentPlayer).myTypeOfPlayer = ComputerOpponent Then
                    Info("Computerplayer " & PlayerSequence(CurrentPlayer).myAlias & " spins the Spinner.")
                    DiceClickBeingProcessed = False
                    Waiting4Dice = True
                    MainFrm.btn_spinner_Click(vbNull, Nothing)
                Else
                    Info(PlayerSequence(CurrentPlayer).myAlias & " spin the Spinner.")
                    DiceClickBeingProcessed = False
                    Waiting4Dice = True
                End If
                Return

            Else
                ' Switching GameStage to Running makes ProcessThisTurn compute moves from the next
                ' spin on.
                GameStage = "Running"
                msg = "Player " & PlayerSequence(CurrentPlayer).myAlias & " starts the Game."
                Log(msg)
                SetCurrentPlayerPawnImage()

                If PlayerSequence(CurrentPlayer).myTypeOfPlayer = ComputerOpponent Then
                    Info("Computerplayer" & PlayerSequence(0).myAlias & " spins the Spinner.")
                    Waiting4Dice = True
                    MainFrm.btn_spinner_Click(vbNull, Nothing)
                Else
                    Info(PlayerSequence(0).myAlias & " spin the Spinner.")
                    Waiting4Dice = True

                End If
            End If
        Else
            Select Case PlayerSequence(CurrentPlayer).myTypeOfPlayer
                Case HumanOpponent
                    SetCurrentPlayerPawnImage()
                    Info(PlayerSequence(CurrentPlayer).myAlias & " spin the Spinner.")
                    Waiting4Dice = True

                Case ComputerOpponent
                    SetCurrentPlayerPawnImage()
                    Info(PlayerSequence(CurrentPlayer).myAlias & " spins the Spinner.")
                    DiceClickBeingProcessed = False
                    Waiting4Dice = True
                    MainFrm.btn_spinner_Click(vbNull, Nothing)
            End Select
        End If
        ' This is also reached after the direct spinner calls above. The tie branch returns
        ' earlier and clears the flag before it spins.
        DiceClickBeingProcessed = False
    End Sub

    ''' <summary>
    ''' Comb-sorts PlayerSequence by FirstDiceThrow in descending order. With two players the gap is
    ''' 1 from the start, so this is a single compare-and-swap that puts the higher throw at index
    ''' 0, repeated until a pass makes no swap.
    ''' </summary>
    Public Sub SortPlaySequence()
        Dim gap As Long = (PlayerSequence.Length - 1)
        Dim swaps As Integer
        Dim temp As PlayerSequenceRecord
        Dim gapPartner As Long
        Do
            gap = CLng(Int(gap / 1.3))  ' shrink gap
            If gap < 1 Then gap = 1
            swaps = 0

            For gaploc As Long = 0 To PlayerSequence.Length - 1 - gap
                gapPartner = gaploc + gap
                If PlayerSequence(gaploc).FirstDiceThrow < PlayerSequence(gapPartner).FirstDiceThrow Then
                    temp = PlayerSequence(gaploc)
                    PlayerSequence(gaploc) = PlayerSequence(gapPartner)
                    PlayerSequence(gapPartner) = temp
                    swaps = swaps + 1
                End If
            Next
        Loop While Not ((swaps = 0) And (gap = 1))
    End Sub

    ''' <summary>
    ''' Sets the Copy effect for every cell entered. The focus frame moves only onto cells with
    ''' AllowDrop set, which after DoBoardMouseDown is just the chosen piece's destination.
    ''' </summary>
    Public Sub DoBoardDragEnter(ByRef sender As Object, ByRef e As System.Windows.Forms.DragEventArgs, pb As PictureBox)


        Dim pbs As PictureBox = sender

        e.Effect = DragDropEffects.Copy
        If pbs.AllowDrop Then
            MainFrm.focus_kader.Parent = pbs
            MainFrm.focus_kader.Location = New Point(0, 0)
            MainFrm.focus_kader.Visible = True
            MainFrm.focus_kader.BringToFront()
        End If


    End Sub

    ''' <summary>
    ''' Hides the focus frame when the drag leaves a cell. DoBoardDragEnter shows it again if the
    ''' next cell accepts the drop.
    ''' </summary>
    Public Sub DoBoardDragLeave(ByRef sender As Object, ByRef e As System.EventArgs, ByRef pb As PictureBox)
        If MainFrm.focus_kader.Visible = True Then
            MainFrm.focus_kader.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Exchanges two pieces by rotating their images through swapfield as a temporary cell: the
    ''' destination piece goes to swapfield, the mover goes to the destination, and the swapfield
    ''' piece goes to the source. Tags and MyCurrentLocation are set only afterwards, because each
    ''' MoveFromA2B clears the Tag of its source.
    ''' </summary>
    Public Sub SwapPlaces(pb_source As PictureBox, pb_sender As PictureBox, PawnInx As Integer, PawnInxOnDestination As Integer)
        Dim pawn As PawnRecord = Pawns(PawnInx)
        Dim PawnOnDest As PawnRecord = Pawns(PawnInxOnDestination)
        MainFrm.swapfield.Visible = True

        ' The destination image must be parked in swapfield first, because the next move
        ' overwrites the destination image.
        MoveFromA2B(pb_sender, MainFrm.swapfield)
        MoveFromA2B(pb_source, pb_sender)

        MoveFromA2B(MainFrm.swapfield, pb_source)
        ' Each cell's Tag takes the base location name of the piece now on it, so the two cells'
        ' Tags are exchanged.
        pb_source.Tag = Pawns(PawnInxOnDestination).MyBaseLocation.Name
        pb_sender.Tag = Pawns(PawnInx).MyBaseLocation.Name
        Pawns(PawnInxOnDestination).MyCurrentLocation = pb_source
        Pawns(PawnInx).MyCurrentLocation = pb_sender

    End Sub

    ''' <summary>
    ''' Animates a piece image from one cell to another with the floating pb_temp sprite. The source
    ''' cell is emptied of image and Tag, and keeps its tooltip, the house's name; the destination
    ''' gets only the image, so the caller must set its Tag.
    ''' </summary>
    Public Sub MoveFromA2B(ByRef Bron As PictureBox, ByRef Bestemming As PictureBox)
        Try
            MainFrm.pb_temp.Image = Bron.Image
            MainFrm.pb_temp.Parent = MainFrm
            MainFrm.pb_temp.Location = Bron.Location
            Application.DoEvents()
            MainFrm.pb_temp.Visible = True
            Const SpeedX As Integer = 8
            Const SpeedY As Integer = 10
            Dim Vertragingstijd As Integer = 0
            Dim Vertraging As Integer = 10

            Dim fI As Single    'Interval factor
            Dim fX1 As Single   'X value
            Dim fY1 As Single   'Y value
            Dim fI1 As Int64    'Interval factor as range

            MainFrm.pb_temp.BringToFront()

            ' The source is emptied before the animation, so only the floating sprite shows the
            ' piece while it moves.
            Bron.Image = Nothing
            Bron.Tag = ""
            Dim XPos As Int64 = MainFrm.pb_temp.Location.X
            Dim YPos As Int64 = MainFrm.pb_temp.Location.Y
            Dim XPosEind As Int64 = Bestemming.Location.X
            Dim YPosEind As Int64 = Bestemming.Location.Y
            XPos = MainFrm.pb_temp.Location.X
            YPos = MainFrm.pb_temp.Location.Y
            XPosEind = Bestemming.Location.X
            YPosEind = Bestemming.Location.Y
            ' For a horizontal move, X is stepped 8 pixels at a time with no pause. When source
            ' and target share both X and Y, the step is -8 and the loop runs once.
            If YPos = YPosEind Then
                fI = 1
                If XPosEind > XPos Then
                    fI1 = SpeedX
                Else
                    fI1 = -SpeedX
                End If

                fY1 = YPos
                ' With a negative step the For loop counts down, so moves to the left also end at
                ' the target's X.
                For fX1 = XPos To XPosEind Step (fI1 * fI)
                    MainFrm.pb_temp.Location = New Point(fX1, fY1)
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(Vertragingstijd)
                    MainFrm.pb_temp.BringToFront()
                Next fX1
                MainFrm.pb_temp.Left = Bestemming.Left
            Else

                If YPosEind > YPos Then
                    fI1 = SpeedY
                Else
                    fI1 = -SpeedY
                End If

                ' The slope is the X distance per pixel of Y distance. For example, from (100,200)
                ' to (160,260) it is 60 / 60 = 1, so each 10-pixel Y step also moves 10 pixels
                ' right. The divisor cannot be zero because this branch runs only when the Y
                ' values differ.
                fI = (XPosEind - XPos) / Math.Abs(YPos - YPosEind)  ' Bron bestemming angle  fi
                fX1 = XPos
                ' Y is stepped 10 pixels at a time with a 10 ms pause. The last step can stop
                ' short of the target, which is why the sprite is snapped into place afterwards.
                For fY1 = YPos To YPosEind Step fI1
                    fX1 += fI * Math.Abs(fI1)
                    MainFrm.pb_temp.Location = New Point(fX1, fY1)
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(Vertraging)
                    MainFrm.pb_temp.BringToFront()
                Next fY1
                ' Snapping to the target removes any leftover distance from the fixed step size.
                MainFrm.pb_temp.Left = Bestemming.Left
                MainFrm.pb_temp.Top = Bestemming.Top
            End If

            MainFrm.pb_temp.BringToFront()
            Bestemming.BringToFront()

            ' The image is handed to the destination only after the animation ends, and the sprite
            ' is then hidden and reset to (0,0).
            Bestemming.Image = MainFrm.pb_temp.Image
            MainFrm.pb_temp.Visible = False
            MainFrm.pb_temp.Location = New Point(0, 0)

        Catch ex As Exception
            If Debugrun = True Then WriteLog("------ERROR DUMP------")
            If Debugrun = True Then WriteLog("[MoveFromA2B] Error")
            If Debugrun = True Then WriteLog(GetErrorLineNumber(ex))
            If Debugrun = True Then WriteLog(ex.Message)
            If Debugrun = True Then WriteLog(ex.StackTrace)
            If Debugrun = True Then WriteLog("----------------------")
            MsgBox("[MoveFromA2B] Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles one spin. A break-off by the user ends the game. In the Starting stage the spin sets
    ''' the order of play. In the Running stage it fills PossibleMoves. When no forward move exists
    ''' and MoveBackWards is True, it falls back to backward moves; otherwise the turn passes. Human
    ''' players are left to drag a piece, and computer players play index 0 of the sorted list
    ''' through DoBoardDragDrop.
    ''' </summary>
    Public Sub ProcessThisTurn()
        Dim msg As String
        Dim BackWardsAllowed As Boolean = True

        ' This check runs before the stage is looked at, so a pending break-off ends the game at
        ' the next spin whatever the stage.
        If UserBreaksOffGame = True Then
            GameStage = "Idle"
            msg = "User has ended this Game"
            Log(msg)
            Info("Game Idle")
            Return
        End If

        Select Case GameStage
            Case "Starting"
                BepalenVolgorde()
            Case "Running"
                'bereken possible moves
                GetPossibleMoves()
                'er komen geen mogelijkheden vooruit
                'als het pion nog in het spel is, dan mag hij 1 tegen de klok in

                If PossibleMoves Is Nothing Then
                    ' BackWardsAllowed is always True here, so this test passes the turn exactly
                    ' when MoveBackWards is False.
                    If BackWardsAllowed <> MoveBackWards Then
                        msg = PlayerSequence(CurrentPlayer).myAlias & " has no possible moves. Turn goes to next player."
                        Log(msg)
                        SwapPlayers()
                        Return
                    Else
                        GetPossibleMovesBackWards()
                        If PossibleBackWardsMoves Is Nothing Then
                            msg = PlayerSequence(CurrentPlayer).myAlias & " has no possible moves. Turn goes to next player."
                            Log(msg)
                            SwapPlayers()
                            Return
                        Else
                            msg = PlayerSequence(CurrentPlayer).myAlias & " cannot move forwards and must move a piece backwards."
                            Log(msg)
                            ' MovingForWards records the direction of the pending move, and
                            ' SwapPlayers sets it back to True.
                            MovingForWards = False

                            Select Case PlayerSequence(CurrentPlayer).myTypeOfPlayer
                                Case HumanOpponent
                                    MainFrm.moves.Enabled = True
                                    MainFrm.moves.Image = Graphics.moves_enabled.Image
                                    Info(PlayerSequence(CurrentPlayer).myAlias & ", move a piece " & Score.ToString & " place(s) backwards.")
                                    Waiting4Selection = True
                                    MainFrm.btn_spinner.Enabled = False
                                    DiceClickBeingProcessed = False

                                Case ComputerOpponent
                                    MovingForWards = False
                                    MoveIndex = 0
                                    Dim SourcePB As PictureBox
                                    Dim DestinationPB As PictureBox

                                    ' Index 0 holds the highest Profit after the descending sort.
                                    SourcePB = PossibleBackWardsMoves(MoveIndex).Source
                                    DestinationPB = PossibleBackWardsMoves(MoveIndex).Destination
                                    ' The destination is passed as sender and Nothing as the event
                                    ' arguments, which DoBoardDragDrop does not read.
                                    DoBoardDragDrop(DestinationPB, Nothing, SourcePB, DestinationPB)

                            End Select

                        End If
                    End If
                    Return
                End If


                ' For forward moves the spinner is disabled until a move is made, so no new spin
                ' can replace Score while a selection is pending.
                Waiting4Selection = True

                MovingForWards = True

                MainFrm.btn_spinner.Image = Graphics.spinner_disabled.Image
                Application.DoEvents()
                MainFrm.btn_spinner.Enabled = False
                DiceClickBeingProcessed = False

                MainFrm.moves.Enabled = True
                MainFrm.moves.Image = Graphics.moves_enabled.Image
                Select Case PlayerSequence(CurrentPlayer).myTypeOfPlayer
                    Case HumanOpponent
                        Info(PlayerSequence(CurrentPlayer).myAlias & " your score is " & Score & ", select your move.")

                    Case ComputerOpponent
                        ' The computer always plays the highest-profit forward move, which sits at
                        ' index 0 after the sort.
                        MoveIndex = 0
                        Dim SourcePB As PictureBox
                        Dim DestinationPB As PictureBox

                        SourcePB = PossibleMoves(MoveIndex).Source
                        DestinationPB = PossibleMoves(MoveIndex).Destination
                        DoBoardDragDrop(DestinationPB, Nothing, SourcePB, DestinationPB)

                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Passes the turn to the other of the two players and returns every turn flag and control to
    ''' the wait-for-spin state. A computer player spins straight away through the spinner's click
    ''' handler.
    ''' </summary>
    Public Sub SwapPlayers()

        Waiting4Dice = True
        CurrentPlayer += 1

        ' Only two players are supported, so index 2 wraps back to 0.
        If CurrentPlayer = 2 Then
            CurrentPlayer = 0
        End If
        SetCurrentPlayerPawnImage()
        Log("Turn goes to " & PlayerSequence(CurrentPlayer).myAlias)
        Waiting4Selection = False
        DiceClickBeingProcessed = False
        MovingForWards = True
        MainFrm.moves.Image = Graphics.moves_disabled.Image
        MainFrm.moves.Enabled = False


        MainFrm.btn_spinner.Enabled = True
        MainFrm.btn_spinner.Image = Graphics.spinner_enabled.Image
        MainFrm.pctCurrPlayer.Select()


        Select Case PlayerSequence(CurrentPlayer).myTypeOfPlayer
            Case HumanOpponent
                MainFrm.txt_info.Text = PlayerSequence(CurrentPlayer).myAlias & ", please spin the Spinner."
            Case ComputerOpponent
                MainFrm.txt_info.Text = "Computer Opponent " & PlayerSequence(CurrentPlayer).myAlias & " spins the Spinner."
                ' The direct call starts the computer's spin with no user input, using vbNull and
                ' Nothing as the event arguments.
                MainFrm.btn_spinner_Click(vbNull, Nothing)

        End Select
    End Sub

    ''' <summary>
    ''' Turns off dropping on every board cell and finish cell that is a direct child of the form.
    ''' MainFrm.Controls lists only the form's direct children, so controls nested inside other
    ''' containers are untouched.
    ''' </summary>
    Public Sub DisAllowDropInALL()
        For Each pb As PictureBox In MainFrm.Controls.OfType(Of PictureBox)

            'controleer naam
            If Left(pb.Name, 2) = "c_" Or InStr("xz", Left(pb.Name, 1)) <> 0 Then
                ' Board cells, whose names start with c_, and the finish cells, whose names start
                ' with x or z, are affected.
                pb.AllowDrop = False
            End If
        Next

    End Sub

    Public Sub Info(Txt As String)

        MainFrm.txt_info.Text = Txt

    End Sub

    ''' <summary>
    ''' Inserting at index 0 keeps the newest entry at the top of the game log.
    ''' </summary>
    Public Sub Log(ByRef Txt As String)

        MainFrm.lst_log.Items.Insert(0, Txt)

    End Sub

    ''' <summary>
    ''' Appends one line to DebugLogFile and creates LogDir first if needed. Any failure is shown in
    ''' a message box instead of being thrown to the caller.
    ''' </summary>
    Public Sub WriteLog(Msg As String)
        Try
            If Not System.IO.Directory.Exists(LogDir) Then
                System.IO.Directory.CreateDirectory(LogDir)
            End If

            Using sw As System.IO.StreamWriter = System.IO.File.AppendText(DebugLogFile)
                sw.Write(Msg & vbNewLine)
                sw.Flush()
            End Using
        Catch ex As Exception
            MsgBox("[WriteLog] error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the text "Error at Line: n" from the first frame of the exception's stack trace,
    ''' which is the method where the exception was thrown. n is 0 when no line information is
    ''' available.
    ''' </summary>
    Public Function GetErrorLineNumber(ByRef ex As Exception) As String

        Dim st As StackTrace = New StackTrace(True)

        st = New StackTrace(ex, True)
        GetErrorLineNumber = "Error at Line: " & st.GetFrame(0).GetFileLineNumber().ToString

    End Function

    Function CompactString(MyString As String, Width As Integer, Font As Font, FormatFlags As TextFormatFlags) As String

        'Args :
        '   MyString = the text to be formatted and compacted
        '   Width = the width to be constrained to
        '   Font = the Font to measure
        '   FormatFlags = Calculation TextFormat options

        Dim MyText As String = String.Copy(MyString)

        ' ModifyString lets MeasureText overwrite the string it is given with the shortened text.
        ' String.Copy gives it a separate instance, so the caller's MyString is left unchanged and
        ' MyText is returned.
        TextRenderer.MeasureText(MyText, Font, New Size(Width, 0), FormatFlags Or TextFormatFlags.ModifyString)

        Return MyText

    End Function
End Module
