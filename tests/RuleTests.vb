''' <summary>
''' The rules the moves rest on: hitting and its protections, the two special houses, bearing off
''' and winning, and the ratings of the moves offered. Cones are on turn; pieces 0, 2, 4, 6 and 8
''' are Cones, 1, 3, 5, 7 and 9 Spools.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' Offered rebuilds PossibleMoves for the current player and Score, then reports whether any
    ''' move goes from the house named source to the one named target; a Nothing list counts as not
    ''' offered.
    ''' </summary>
    Private Shared Function Offered(source As String, target As String) As Boolean
        GetPossibleMoves()
        Return PossibleMoves IsNot Nothing AndAlso PossibleMoves.Any(Function(m) m.Source.Name = source AndAlso m.Destination.Name = target)
    End Function

    <Fact>
    Public Sub HittingSwapsPlacesExceptAPairABlockadeOrTheSafeLastHouses()
        Board.Running(1)
        ' Cone 8 starts on c_09 and Spool 9 on c_10; with a throw of one the Cone hits, the two
        ' swap houses, and each house's Tag follows its piece, which is named by the house it
        ' started on.
        DoBoardDragDrop(Cell("c_10"), Nothing, Cell("c_09"), Cell("c_10"))
        Assert.Same(Cell("c_10"), Pawns(8).MyCurrentLocation)
        Assert.Same(Cell("c_09"), Pawns(9).MyCurrentLocation)
        Assert.Equal("c_09", Cell("c_10").Tag)
        Assert.Equal("c_10", Cell("c_09").Tag)

        Board.Running(1)
        Assert.True(Offered("c_09", "c_10"))
        ' Spool 7 beside Spool 9 makes a pair, which cannot be hit, and with a throw of two the
        ' pair's other house is closed as well.
        Place(7, "c_11")
        Assert.False(Offered("c_09", "c_10"))
        Score = 2
        Assert.False(Offered("c_09", "c_11"))

        Board.Running(4)
        Place(8, "c_11")
        Place(7, "c_12")
        Place(9, "c_13")
        ' Two Spools on c_12 and c_13 can still be jumped, so c_15 is reachable.
        Assert.True(Offered("c_11", "c_15"))
        ' A third Spool on c_14 forms a blockade: the Cone may neither pass it to c_15 nor go
        ' beyond to c_16.
        Place(5, "c_14")
        Assert.False(Offered("c_11", "c_15"))
        Score = 5
        Assert.False(Offered("c_11", "c_16"))

        Board.Running(3)
        Place(8, "c_25")
        ' A Cone that has entered the House of Happiness cannot hit the Spool on c_28 while
        ' LastFiveSave is on; switching it off makes the hit available.
        Pawns(8).EnteredTheHouseOfHappiness = True
        Place(9, "c_28")
        Assert.False(Offered("c_25", "c_28"))
        LastFiveSave = False
        Assert.True(Offered("c_25", "c_28"))
    End Sub

    <Fact>
    Public Sub EveryPieceEntersTheHouseOfHappinessAndWaterSendsItBackToTheHouseOfLife()
        Board.Running(4)
        Place(8, "c_24")
        ' From c_24 a throw of four may not pass c_26 before the piece has entered there; a throw
        ' of two lands on it exactly.
        Assert.False(Offered("c_24", "c_28"))
        Score = 2
        Assert.True(Offered("c_24", "c_26"))
        ' Landing on c_26 sets EnteredTheHouseOfHappiness and shows the happy Cone image, after
        ' which the same piece may move on past it.
        DoBoardDragDrop(Cell("c_26"), Nothing, Cell("c_24"), Cell("c_26"))
        Assert.True(Pawns(8).EnteredTheHouseOfHappiness)
        Assert.Same(My.Forms.Graphics.pb_cone_happy.Image, Cell("c_26").Image)
        CurrentPlayer = 0
        Score = 2
        Assert.True(Offered("c_26", "c_28"))

        Board.Running(2)
        Place(8, "c_25")
        ' Landing on c_27 sends the Cone back to c_15 while that house is empty, clearing c_27's
        ' Tag and giving c_15 the Cone's starting-house Tag.
        DoBoardDragDrop(Cell("c_27"), Nothing, Cell("c_25"), Cell("c_27"))
        Assert.Same(Cell("c_15"), Pawns(8).MyCurrentLocation)
        Assert.Equal("c_09", Cell("c_15").Tag)
        Assert.Equal("", Cell("c_27").Tag)

        Board.Running(2)
        Place(8, "c_25")
        ' With c_15 taken by Spool 9, the Cone stays on c_27 and the Spool is left where it is.
        Place(9, "c_15")
        DoBoardDragDrop(Cell("c_27"), Nothing, Cell("c_25"), Cell("c_27"))
        Assert.Same(Cell("c_27"), Pawns(8).MyCurrentLocation)
        Assert.Same(Cell("c_15"), Pawns(9).MyCurrentLocation)
    End Sub

    <Fact>
    Public Sub BearingOffRatesFirstAndTheHouseOfWaterLastFiveHomeWin()
        Dim frm As MainFrm = Board.Running(2)
        Place(8, "c_29")
        Pawns(8).EnteredTheHouseOfHappiness = True
        Place(6, "c_25")
        Pawns(6).EnteredTheHouseOfHappiness = True
        GetPossibleMoves()
        Waiting4Dice = False
        Dim left As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        ' Pressing a piece opens z05 as a drop target only when that piece may bear off: Cone 8 on
        ' c_29 can, Cone 6 on c_25 cannot.
        DoBoardMouseDown(Cell("c_29"), left)
        Assert.True(Cell("z05").AllowDrop)
        DoBoardMouseDown(Cell("c_25"), left)
        Assert.False(Cell("z05").AllowDrop)
        ' MouseIsDown is reset because no drag follows the two presses.
        MouseIsDown = False
        Assert.True(PossibleMoves.Length > 2)
        ' The offered moves are ordered with bearing off first and the move into the House of
        ' Water last.
        Assert.Same(Cell("z05"), PossibleMoves(0).Destination)
        Assert.Same(Cell("c_27"), PossibleMoves(PossibleMoves.Length - 1).Destination)

        DoBoardDragDrop(Cell("z05"), Nothing, Cell("c_29"), Cell("z05"))
        Assert.True(Pawns(8).Finished)
        Assert.Same(My.Forms.Graphics.pb_cone.Image, Cell("z05").Image)

        CurrentPlayer = 0
        ' With Cone 8 already finished, these three make four Cones home, which is not yet a win;
        ' the fifth ends the game, sets GameStage to Idle and disables moves.
        For Each inx As Integer In {0, 2, 4}
            Home(inx)
        Next
        Assert.False(Check4Win())
        Assert.Equal("Running", GameStage)
        Home(6)
        Assert.True(Check4Win())
        Assert.Equal("Idle", GameStage)
        Assert.False(frm.moves.Enabled)
    End Sub

    <Fact>
    Public Sub MovesSwapsAndTheHouseOfWaterKeepEveryHouseName()
        Dim frm As MainFrm = Board.Running(2)
        Dim names As New Dictionary(Of String, String)
        ' Every house's tooltip is recorded before a move, a hit and a fall into the water, and
        ' must be unchanged afterwards.
        For Each pb As PictureBox In frm.Controls.OfType(Of PictureBox)().Where(Function(p) p.Name.StartsWith("c_"))
            names(pb.Name) = frm.ToolTip.GetToolTip(pb)
        Next
        DoBoardDragDrop(Cell("c_11"), Nothing, Cell("c_09"), Cell("c_11"))
        Score = 1
        DoBoardDragDrop(Cell("c_11"), Nothing, Cell("c_10"), Cell("c_11"))
        Place(9, "c_25")
        Score = 2
        DoBoardDragDrop(Cell("c_27"), Nothing, Cell("c_25"), Cell("c_27"))
        Assert.Same(Cell("c_15"), Pawns(9).MyCurrentLocation)
        For Each house As KeyValuePair(Of String, String) In names
            Assert.Equal(house.Value, frm.ToolTip.GetToolTip(Cell(house.Key)))
        Next
        ' The log names houses in words, so the move from c_09 to c_11 reads House Nine to House
        ' Eleven.
        Assert.Contains("Cones moves from House Nine to House Eleven", frm.lst_log.Items.Cast(Of String))
    End Sub

End Class
