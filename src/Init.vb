''' <summary>
''' Holds the shared state of a two-colour race game played on board cells c_01 to c_30, along with
''' the routines that set up and query that state. Pawns is the live board and SimPawns is a
''' parallel copy used for trial moves. Both are indexed 0 to 9, and each entry points at the
''' PictureBox the pawn sits on. GetPawnInx and GetSimPawnInx find the pawn on a cell and leave that
''' cell's colour in CellPopulationColor or SimCellPopulationColor, which the marking routines read
''' right after each call. Counting needs MarkMyBlokkades first, then CountMyCurrentBlockes, then
''' CountMyCurrentDefended, while SetUpNewgame rebuilds the board through ResetBoard and InitPawns.
''' </summary>
Module Init
    Public Const HumanOpponent As String = "Human Opponent"
    Public Const ComputerOpponent As String = "Computer Opponent"
    Public MaxLogrecords2Store = 200
    ''' <summary>
    ''' One entry per pawn. Locations are references to PictureBoxes on the form, and the lookups in
    ''' this module compare them by control Name.
    ''' </summary>
    Public Structure PawnRecord
        Public MyCurrentLocation As PictureBox
        Public MyBaseLocation As PictureBox
        Public MyFinishLocation As PictureBox
        Public MyColor As String
        Public CanMove As Boolean
        Public Swappable As Boolean       ' niet op eigen kleur in de massa
        Public Blockade As Boolean        'omgeven door mijn eigen kleur
        Public Destination As PictureBox  ' volgend Veld als geen Blokkade aanwezig en geen hoekje
        Public EnteredTheHouseOfHappiness As Boolean
        Public Finished As Boolean
    End Structure

    ''' <summary>
    ''' Number of whole three-pawn blockades of the current player, set only by
    ''' CountMyCurrentBlockes.
    ''' </summary>
    Public MyCurrentBlockades As Integer = 0
    ''' <summary>
    ''' Number of defended pairs outside blockades, set by CountMyCurrentDefended from
    ''' MyCurrentBlockades.
    ''' </summary>
    Public MyCurrentDefended As Integer = 0

    Public Structure SimulatedMoveRecord
        Public OriginalLocation As PictureBox
        Public OriginalDestination As PictureBox
        Public PawnInx As Integer
        Public SimulateHit As Boolean
        Public VictimLocation As PictureBox
        Public VictimBase As PictureBox
        Public VictimInx As Integer
    End Structure

    Public Structure PossibleMovesRecord
        Public PawnID As Integer
        Public Source As PictureBox
        Public SourceDescription As String
        Public Destination As PictureBox
        Public DestinationDescription As String
        Public Profit As Integer
    End Structure

    Public PossibleMoves() As PossibleMovesRecord
    Public PossibleBackWardsMoves() As PossibleMovesRecord
    Public SimulatedMove(0) As SimulatedMoveRecord

    Public MovingForWards As Boolean = True
    Public MoveBackWards As Boolean = True

    Public Structure PlayerSequenceRecord
        Public FirstDiceThrow As Integer
        Public myAlias As String
        Public myTypeOfPlayer As String
        Public myColor As String
    End Structure

    Public LastFiveSave As Boolean = True

    Public AppStartingUp As Boolean = True

    Public NumberOfGamePieces As Integer = 5


    Public UserBreaksOffGame As Boolean = False
    Public Structure SavegamesRecord
        Public ID As Integer
        Public GAMESTAGE As String
        Public CURRENT_PLAYER As Integer
        Public TXT_INFO As String
        Public DESCRIPTION As String
        Public Score As Integer
        Public SpinnerState As Boolean
    End Structure

    Public SaveGameArray(0) As SavegamesRecord

    ''' <summary>
    ''' The data source is Senet.db relative to the working directory. The connection is only
    ''' created here and is not opened.
    ''' </summary>
    Public Connect As New SQLite.SQLiteConnection("Data Source=Senet.db;version=3;")

    Public PurpleValue As Integer = 0
    Public RedValue As Integer = 0

    Public MoveIndex As Integer = -1
    Public Score As Integer = 1

    Public DiceClickBeingProcessed As Boolean = False
    Public Waiting4Selection As Boolean = False
    Public Waiting4Dice As Boolean = False
    ''' <summary>
    ''' Written by GetPawnInx as a side effect: the colour found on the cell just looked up, or
    ''' "none" when no pawn is there.
    ''' </summary>
    Public CellPopulationColor As String = ""
    ''' <summary>
    ''' Written by GetSimPawnInx in the same way, but for the simulated board.
    ''' </summary>
    Public SimCellPopulationColor As String = ""
    ''' <summary>
    ''' Ten pawns, five per colour. InitPawns makes even indices Cones and odd indices Spools.
    ''' </summary>
    Public Pawns(9) As PawnRecord

    ''' <summary>
    ''' Scratch copy for simulated moves, so trial marking never changes the live Pawns array.
    ''' </summary>
    Public SimPawns(9) As PawnRecord
    Public CurrentPlayer As Integer = 0
    ''' <summary>
    ''' Two players. CurrentPlayer (0 or 1) indexes this array, and its myColor selects which pawns
    ''' the marking and counting routines look at.
    ''' </summary>
    Public PlayerSequence(1) As PlayerSequenceRecord

    Public GameStage As String = "Idle"

    Public CancelWasPressed As Boolean = False

    Public Debugrun As Boolean = False
    Public MouseIsDown As Boolean = False
    Public LogDir As String = ""
    Public DebugLogFile As String = ""

    ''' <summary>
    ''' Counts the current player's pawns flagged Blockade and turns that into a number of
    ''' blockades. The marking scan flags overlapping three-cell windows, so a run of four or five
    ''' pawns is flagged in full, and the count is first cut down to a multiple of three. Example: 5
    ''' flagged pawns step down to 3, giving MyCurrentBlockades = 1; 6 flagged pawns stay at 6,
    ''' giving 2.
    ''' </summary>
    Sub CountMyCurrentBlockes()
        Dim iX As Integer = 0
        For inx As Integer = 0 To Pawns.Length - 1
            If Pawns(inx).MyColor = PlayerSequence(CurrentPlayer).myColor And Pawns(inx).Blockade = True Then iX += 1

        Next
        ' Stepping down to a multiple of three keeps the division below exact for any count of
        ' three or more.
        If iX >= 3 Then
            If iX Mod 3 <> 0 Then
                Do
                    iX -= 1
                Loop Until iX = 0 Or iX Mod 3 = 0
            End If
        End If
        If iX = 0 Then
            MyCurrentBlockades = 0
        Else

            MyCurrentBlockades = iX / 3
        End If
    End Sub

    ''' <summary>
    ''' Counts the current player's pawns that are not swappable, meaning pawns in a pair or a
    ''' blockade, and from that derives the number of defended pairs.
    ''' </summary>
    Sub CountMyCurrentDefended()
        Dim iX As Integer = 0
        For inx As Integer = 0 To Pawns.Length - 1
            If Pawns(inx).MyColor = PlayerSequence(CurrentPlayer).myColor And Pawns(inx).Swappable = False Then iX += 1

        Next
        If iX = 0 Then
            MyCurrentDefended = 0
        Else

            ' Every non-swappable pawn of this colour is counted, pairs and blockades alike, so
            ' CountMyCurrentBlockes must run first for MyCurrentBlockades to be current. The three
            ' pawns of each blockade are taken off before pairing. Example: a blockade and a
            ' separate pair give 5 pawns, (5 - 3) \ 2 = 1.
            MyCurrentDefended = (iX - 3 * MyCurrentBlockades) \ 2  '--> =aantal in defensie
        End If

    End Sub


    ''' <summary>
    ''' Shows the current player's small icon. A colour other than Cones or Spools leaves the image
    ''' as it was.
    ''' </summary>
    Sub SetCurrentPlayerPawnImage()
        Dim PlayerColor = PlayerSequence(CurrentPlayer).myColor
        Select Case PlayerColor
            Case "Cones"
                MainFrm.pctCurrPlayer.Image = Graphics.pb_cone_50.Image
            Case "Spools"
                MainFrm.pctCurrPlayer.Image = Graphics.pb_spool_50.Image
        End Select
    End Sub

    ''' <summary>
    ''' Linear search for the pawn whose current cell has the same Name as Pb. Returns -1 when no
    ''' pawn matches or when the lookup throws, for example when Pb is Nothing because a cell name
    ''' did not resolve to a PictureBox.
    ''' </summary>
    Function GetPawnInx(ByRef Pb As PictureBox) As Integer

        GetPawnInx = -1
        Try
            ' Reset before the search so that a caller reading CellPopulationColor after a miss
            ' sees "none" rather than the previous cell's colour.
            CellPopulationColor = "none"
            For i As Integer = 0 To Pawns.Length - 1
                If Pawns(i).MyCurrentLocation.Name = Pb.Name Then
                    CellPopulationColor = Pawns(i).MyColor
                    GetPawnInx = i
                    ' Only the first matching pawn is reported.
                    Exit For
                End If
            Next
        Catch ex As Exception
            If Debugrun Then MainMod.WriteLog("[GetPawnInx] error: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as GetPawnInx, but over SimPawns, reporting the colour through
    ''' SimCellPopulationColor.
    ''' </summary>
    Function GetSimPawnInx(ByRef Pb As PictureBox) As Integer

        GetSimPawnInx = -1
        Try
            SimCellPopulationColor = "none"
            For i As Integer = 0 To SimPawns.Length - 1
                If SimPawns(i).MyCurrentLocation.Name = Pb.Name Then
                    SimCellPopulationColor = SimPawns(i).MyColor
                    GetSimPawnInx = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            If Debugrun Then MainMod.WriteLog("[GetSimPawnInx] error: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Recomputes the Blockade and Swappable flags of the current player's pawns in SimPawns, using
    ''' the same scans as MarkMyBlokkades but on the simulated board.
    ''' </summary>
    Sub MarkSimBlokkades()

        Dim Pc = PlayerSequence(CurrentPlayer).myColor
        Dim inx As Integer = -1
        Dim Pb1 As PictureBox = Nothing
        Dim Pb2 As PictureBox = Nothing
        Dim Pb3 As PictureBox = Nothing
        Dim PawnInx1 As Integer = -1
        Dim PawnInx2 As Integer = -1
        Dim PawnInx3 As Integer = -1
        Dim ColorP1 As String = ""
        Dim ColorP2 As String = ""
        Dim ColorP3 As String = ""

        ' Clears the flags of the current player's unfinished pawns first, so only runs found
        ' below end up marked. Finished pawns keep whatever flags they had.
        For inx = 0 To SimPawns.Length - 1
            If SimPawns(inx).MyColor = Pc And Not SimPawns(inx).Finished Then
                SimPawns(inx).Blockade = False
                SimPawns(inx).Swappable = True
            End If
        Next

        ' Slides a window of three consecutive cells over c_01..c_30, with inx as the last cell.
        ' Example: inx = 12 checks c_10, c_11 and c_12. Because the windows overlap, a run of four
        ' same-colour cells gets all four pawns flagged.
        For inx = 3 To 30
            ' Right("0" & n, 2) pads the number to two digits: 7 becomes "07", and 12 stays "12".
            Pb1 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx - 2), 2)), PictureBox) ' en
            PawnInx1 = GetSimPawnInx(Pb1)
            ' Copied at once because the next GetSimPawnInx call overwrites
            ' SimCellPopulationColor.
            ColorP1 = SimCellPopulationColor
            Pb2 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx - 1), 2)), PictureBox) ' en
            PawnInx2 = GetSimPawnInx(Pb2)
            ColorP2 = SimCellPopulationColor
            Pb3 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx), 2)), PictureBox) ' en ook de laatste
            PawnInx3 = GetSimPawnInx(Pb3)
            ColorP3 = SimCellPopulationColor
            ' All three colours equal to Pc means each cell held a pawn, so all three indices
            ' point at real entries.
            If ColorP1 = Pc And ColorP2 = Pc And ColorP3 = Pc Then
                SimPawns(PawnInx1).Blockade = True
                SimPawns(PawnInx1).Swappable = False
                SimPawns(PawnInx2).Blockade = True
                SimPawns(PawnInx2).Swappable = False
                SimPawns(PawnInx3).Blockade = True
                SimPawns(PawnInx3).Swappable = False

            End If
        Next


        ' Second pass over adjacent pairs, with inx as the later cell. Any two neighbouring pawns
        ' of the current colour become non-swappable, and this includes pawns already inside a
        ' blockade.
        For inx = 2 To 30
            Pb2 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx - 1), 2)), PictureBox) ' en
            PawnInx2 = GetSimPawnInx(Pb2)
            ColorP2 = SimCellPopulationColor
            Pb3 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx), 2)), PictureBox) ' en ook de laatste
            PawnInx3 = GetSimPawnInx(Pb3)
            ColorP3 = SimCellPopulationColor
            If ColorP2 = Pc And ColorP3 = Pc Then
                If Debugrun Then MainMod.WriteLog("[MarkSimBlokkades] niet te swappen " & SimPawns(PawnInx2).MyCurrentLocation.Name & " en " & SimPawns(PawnInx3).MyCurrentLocation.Name)
                SimPawns(PawnInx2).Swappable = False
                SimPawns(PawnInx3).Swappable = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Live-board version: resets and recomputes Blockade and Swappable for the current player's
    ''' pawns in Pawns, reading cell colours through GetPawnInx. It must run before
    ''' CountMyCurrentBlockes and CountMyCurrentDefended so that their counts reflect the present
    ''' position.
    ''' </summary>
    Sub MarkMyBlokkades()


        Dim Pc = PlayerSequence(CurrentPlayer).myColor
        Dim inx As Integer = -1
        Dim Pb1 As PictureBox = Nothing
        Dim Pb2 As PictureBox = Nothing
        Dim Pb3 As PictureBox = Nothing
        Dim PawnInx1 As Integer = -1
        Dim PawnInx2 As Integer = -1
        Dim PawnInx3 As Integer = -1
        Dim ColorP1 As String = ""
        Dim ColorP2 As String = ""
        Dim ColorP3 As String = ""

        For inx = 0 To Pawns.Length - 1
            If Pawns(inx).MyColor = Pc And Not Pawns(inx).Finished Then
                Pawns(inx).Blockade = False
                Pawns(inx).Swappable = True
            End If
        Next

        ' Three-cell window with the same layout as the simulated scan: inx = 3 checks c_01, c_02
        ' and c_03.
        For inx = 3 To 30
            Pb1 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx - 2), 2)), PictureBox) ' en
            PawnInx1 = GetPawnInx(Pb1)
            ' Copied immediately, since each GetPawnInx call replaces CellPopulationColor.
            ColorP1 = CellPopulationColor
            Pb2 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx - 1), 2)), PictureBox) ' en
            PawnInx2 = GetPawnInx(Pb2)
            ColorP2 = CellPopulationColor
            Pb3 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx), 2)), PictureBox) ' en ook de laatste
            PawnInx3 = GetPawnInx(Pb3)
            ColorP3 = CellPopulationColor
            If ColorP1 = Pc And ColorP2 = Pc And ColorP3 = Pc Then
                Pawns(PawnInx1).Blockade = True
                Pawns(PawnInx1).Swappable = False
                Pawns(PawnInx2).Blockade = True
                Pawns(PawnInx2).Swappable = False
                Pawns(PawnInx3).Blockade = True
                Pawns(PawnInx3).Swappable = False

            End If
        Next


        ' Pair pass. Example: Cones pawns on c_14 and c_15 are both marked non-swappable when inx
        ' = 15.
        For inx = 2 To 30
            Pb2 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx - 1), 2)), PictureBox) ' en
            PawnInx2 = GetPawnInx(Pb2)
            ColorP2 = CellPopulationColor
            Pb3 = TryCast(MainFrm.Controls("c_" + Right("0" & CStr(inx), 2)), PictureBox) ' en ook de laatste
            PawnInx3 = GetPawnInx(Pb3)
            ColorP3 = CellPopulationColor
            If ColorP2 = Pc And ColorP3 = Pc Then
                If Debugrun Then MainMod.WriteLog("[MarkSimBlokkades] niet te swappen " & Pawns(PawnInx2).MyCurrentLocation.Name & " en " & Pawns(PawnInx3).MyCurrentLocation.Name)
                Pawns(PawnInx2).Swappable = False
                Pawns(PawnInx3).Swappable = False
            End If
        Next

    End Sub


    ''' <summary>
    ''' Clears the image and Tag of every board PictureBox whose name starts with c, x or z, then
    ''' puts the pawns back and draws each one on its base cell.
    ''' </summary>
    Sub ResetBoard()

        For Each pctCC In MainFrm.Controls.OfType(Of PictureBox)()
            ' InStr returns the 1-based position of the first letter within "cxz", so any nonzero
            ' result counts as True.
            If InStr("cxz", Left(pctCC.Name, 1)) Then
                pctCC.Image = Nothing
                pctCC.Tag = ""
            End If
        Next
        ' Must come after the clearing loop, because InitPawns writes each base cell's Tag and the
        ' loop above would otherwise wipe it.
        InitPawns()
        For inx As Integer = 0 To Pawns.Length - 1
            Select Case Pawns(inx).MyColor
                Case "Cones"
                    Pawns(inx).MyCurrentLocation.Image = Graphics.pb_cone.Image
                Case "Spools"
                    Pawns(inx).MyCurrentLocation.Image = Graphics.pb_spool.Image
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Puts all ten pawns on their starting cells c_01..c_10, alternating colours, and resets their
    ''' per-game flags. Only Pawns is touched; SimPawns keeps its old contents.
    ''' </summary>
    Sub InitPawns()

        Dim inx As Integer = 0

        For inx = 0 To Pawns.Length - 1
            Pawns(inx).CanMove = False
            Pawns(inx).Swappable = True
            Pawns(inx).Blockade = False
            Pawns(inx).Destination = Nothing
            Pawns(inx).EnteredTheHouseOfHappiness = False
            Pawns(inx).Finished = False
        Next
        ' Cones take the odd cells c_01..c_09 and finish on z01..z05. Each base cell's Tag is set
        ' to its own name.
        Pawns(0).MyBaseLocation = MainFrm.c_01
        Pawns(0).MyCurrentLocation = Pawns(0).MyBaseLocation
        Pawns(0).MyCurrentLocation.Tag = Pawns(0).MyCurrentLocation.Name
        Pawns(0).MyFinishLocation = MainFrm.z01
        Pawns(0).MyColor = "Cones"
        Pawns(2).MyBaseLocation = MainFrm.c_03
        Pawns(2).MyCurrentLocation = Pawns(2).MyBaseLocation
        Pawns(2).MyCurrentLocation.Tag = Pawns(2).MyCurrentLocation.Name
        Pawns(2).MyFinishLocation = MainFrm.z02
        Pawns(2).MyColor = "Cones"
        Pawns(4).MyBaseLocation = MainFrm.c_05
        Pawns(4).MyCurrentLocation = Pawns(4).MyBaseLocation
        Pawns(4).MyCurrentLocation.Tag = Pawns(4).MyCurrentLocation.Name
        Pawns(4).MyFinishLocation = MainFrm.z03
        Pawns(4).MyColor = "Cones"
        Pawns(6).MyBaseLocation = MainFrm.c_07
        Pawns(6).MyCurrentLocation = Pawns(6).MyBaseLocation
        Pawns(6).MyCurrentLocation.Tag = Pawns(6).MyCurrentLocation.Name
        Pawns(6).MyFinishLocation = MainFrm.z04
        Pawns(6).MyColor = "Cones"
        Pawns(8).MyBaseLocation = MainFrm.c_09
        Pawns(8).MyCurrentLocation = Pawns(8).MyBaseLocation
        Pawns(8).MyCurrentLocation.Tag = Pawns(8).MyCurrentLocation.Name
        Pawns(8).MyFinishLocation = MainFrm.z05
        Pawns(8).MyColor = "Cones"

        ' Spools take the even cells c_02..c_10 and finish on x01..x05.
        Pawns(1).MyBaseLocation = MainFrm.c_02
        Pawns(1).MyCurrentLocation = Pawns(1).MyBaseLocation
        Pawns(1).MyCurrentLocation.Tag = Pawns(1).MyCurrentLocation.Name
        Pawns(1).MyFinishLocation = MainFrm.x01
        Pawns(1).MyColor = "Spools"
        Pawns(3).MyBaseLocation = MainFrm.c_04
        Pawns(3).MyCurrentLocation = Pawns(3).MyBaseLocation
        Pawns(3).MyCurrentLocation.Tag = Pawns(3).MyCurrentLocation.Name
        Pawns(3).MyFinishLocation = MainFrm.x02
        Pawns(3).MyColor = "Spools"
        Pawns(5).MyBaseLocation = MainFrm.c_06
        Pawns(5).MyCurrentLocation = Pawns(5).MyBaseLocation
        Pawns(5).MyCurrentLocation.Tag = Pawns(5).MyCurrentLocation.Name
        Pawns(5).MyFinishLocation = MainFrm.x03
        Pawns(5).MyColor = "Spools"
        Pawns(7).MyBaseLocation = MainFrm.c_08
        Pawns(7).MyCurrentLocation = Pawns(7).MyBaseLocation
        Pawns(7).MyCurrentLocation.Tag = Pawns(7).MyCurrentLocation.Name
        Pawns(7).MyFinishLocation = MainFrm.x04
        Pawns(7).MyColor = "Spools"
        Pawns(9).MyBaseLocation = MainFrm.c_10
        Pawns(9).MyCurrentLocation = Pawns(9).MyBaseLocation
        Pawns(9).MyCurrentLocation.Tag = Pawns(9).MyCurrentLocation.Name
        Pawns(9).MyFinishLocation = MainFrm.x05
        Pawns(9).MyColor = "Spools"

    End Sub


    ''' <summary>
    ''' Both players start as human, with an alias equal to their colour. A FirstDiceThrow of -1
    ''' marks that no order throw has been made yet.
    ''' </summary>
    Sub InitPlayers()
        ' --- Players
        PlayerSequence(0).FirstDiceThrow = -1
        PlayerSequence(0).myAlias = "Cones"
        PlayerSequence(0).myTypeOfPlayer = HumanOpponent
        PlayerSequence(0).myColor = "Cones"

        PlayerSequence(1).FirstDiceThrow = -1
        PlayerSequence(1).myAlias = "Spools"
        PlayerSequence(1).myTypeOfPlayer = HumanOpponent
        PlayerSequence(1).myColor = "Spools"

    End Sub

    ''' <summary>
    ''' Starts a game: resets the board, makes player 0 current, enables the spinner and disables
    ''' moves, clears the log, then prompts the first player to spin for the playing order.
    ''' </summary>
    Sub SetUpNewgame()
        ResetBoard()
        DiceClickBeingProcessed = False
        ' Set before the Select below, so the opening prompt always goes to player 0.
        CurrentPlayer = 0
        MainFrm.pctCurrPlayer.Image = Graphics.pb_cone_50.Image
        MainFrm.btn_spinner.Enabled = True
        MainFrm.btn_spinner.Image = Graphics.spinner_enabled.Image
        Waiting4Dice = True
        UserBreaksOffGame = False
        MainFrm.StopGame.Enabled = True
        MainFrm.moves.Image = Graphics.moves_disabled.Image
        MainFrm.moves.Enabled = False
        MainFrm.lst_log.Items.Clear()
        MainFrm.StopGame.Enabled = True
        MainFrm.pctCurrPlayer.Select()
        Log("Game started, first determine the playing order")


        Select Case PlayerSequence(CurrentPlayer).myTypeOfPlayer
            Case HumanOpponent
                Info(PlayerSequence(0).myAlias & " spin the Spinner to determine the playing order.")
            Case ComputerOpponent
                MainFrm.txt_info.Text = "Computer Opponent " & PlayerSequence(CurrentPlayer).myAlias & " spins the Spinner."
                ' A computer player spins at once: the button handler is called directly with
                ' vbNull as the sender and no event arguments.
                MainFrm.btn_spinner_Click(vbNull, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' Writes through WriteLog the Visual Basic source text for DragEnter, DragDrop, MouseMove,
    ''' MouseDown and DragLeave handlers. It does this for every PictureBox whose name starts with z
    ''' or x, and each handler passes the event on to the matching DoBoard routine.
    ''' </summary>
    Sub GenerateVeldenDefinitie()

        ' deze sub's zijn in voor log

        For Each PctbxButton In MainFrm.Controls.OfType(Of PictureBox)()
            If InStr("zx", Left(PctbxButton.Name, 1)) Then
                WriteLog("Private sub " & PctbxButton.Name & "_DragEnter(sender As Object, e As DragEventArgs) Handles " & PctbxButton.Name & ".DragEnter")
                WriteLog("Dim pb As PictureBox = sender")
                WriteLog("DoBoardDragEnter(sender, e, pb)")
                WriteLog("End Sub" & vbCrLf & vbCrLf)
                WriteLog("Private sub " & PctbxButton.Name & "_DragDrop(sender As Object, e As DragEventArgs) Handles " & PctbxButton.Name & ".DragDrop")
                WriteLog("Dim pb_source As PictureBox = CType(e.Data.GetData(GetType(PictureBox)), PictureBox)")
                WriteLog("Dim pb_sender As PictureBox = sender")
                WriteLog("DoBoardDragDrop(sender, e, pb_source, pb_sender)")
                WriteLog("End Sub" & vbCrLf & vbCrLf)
                WriteLog("Private sub " & PctbxButton.Name & "_MouseMove(sender As Object, e As MouseEventArgs) Handles " & PctbxButton.Name & ".MouseMove")
                WriteLog("DoBoardMouseMove(sender, e)")
                WriteLog("End Sub" & vbCrLf & vbCrLf)
                WriteLog("Private sub " & PctbxButton.Name & "_MouseDown(sender As Object, e As MouseEventArgs) Handles " & PctbxButton.Name & ".MouseDown")
                WriteLog("DoBoardMouseDown(sender, e)")
                WriteLog("End Sub" & vbCrLf & vbCrLf)
                WriteLog("Private sub " & PctbxButton.Name & "_DragLeave(sender As Object, e As EventArgs) Handles " & PctbxButton.Name & ".DragLeave")
                WriteLog("Dim pb As PictureBox =" & PctbxButton.Name)
                WriteLog(" DoBoardDragLeave(sender, e, pb)")

                WriteLog("End Sub" & vbCrLf & vbCrLf)

            End If
        Next

    End Sub


    ''' <summary>
    ''' Asks for confirmation. On OK it sets the Idle stage and disables the spinner, the moves
    ''' control and the stop control. Otherwise it reports that play continues, along with the
    ''' current status text.
    ''' </summary>
    Sub StopCurrentGame()
        Dim inputLine As String = ""
        Select Case MsgBox("Really break off current Game?", vbOKCancel Or vbQuestion, "User abort...")
            Case vbOK, vbYes
                UserBreaksOffGame = True
                Info("Game Idle, User has ended this Game")
                GameStage = "Idle"
                MainFrm.btn_spinner.Image = Graphics.spinner_disabled.Image
                MainFrm.moves.Enabled = False
                MainFrm.moves.Image = Graphics.moves_disabled.Image
                MainFrm.btn_spinner.Enabled = False
                MainFrm.btn_spinner.Image = Graphics.spinner_disabled.Image
                ' Processes pending window messages so the image and enabled changes above are
                ' repainted before the stop control is disabled.
                System.Windows.Forms.Application.DoEvents()
                MainFrm.StopGame.Enabled = False
            Case Else
                ' Echoes the text of the status item named "status" in lbl_status back into the
                ' info line.
                inputLine = MainFrm.lbl_status.Items("status").Text
                Info("Game continues. " & inputLine)

        End Select

    End Sub

End Module
