' Shows the list of possible moves and lets the user pick one. Vul_LV fills the list view from
' PossibleMoves. Selecting a row stores its index in MoveIndex and places MainFrm.focus_rood over
' that pawn's current location. The move button closes the form with MoveIndex still set, while
' the exit button clears it to -1 first. The focus marker is hidden on either way out.
Option Explicit On
Option Strict On
Option Infer Off

Public Class MovesFrm

    Private Sub MovesFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Vul_LV()
    End Sub

    Private Sub Vul_LV()
        Dim CurrentPosition As Integer
        Dim DestinationPosition As Integer
        Dim lvi As ListViewItem
        Dim idx As Integer

        lv.Items.Clear()
        btn_move.Enabled = False

        CurrentPosition = 0
        DestinationPosition = 0
        For idx = 0 To PossibleMoves.Length - 1
            lvi = New ListViewItem

            ' The board number comes from the last two characters of the source control's name, so
            ' a name ending in "07" gives 7.
            CurrentPosition = CInt(Microsoft.VisualBasic.Right(PossibleMoves(idx).Source.Name, 2))
            ' A destination whose name starts with "x" or "z" is shown as position 31 instead of
            ' being parsed from the name.
            If InStr("xz", Microsoft.VisualBasic.Left(PossibleMoves(idx).Destination.Name, 1)) <> 0 Then
                DestinationPosition = 31
            Else
                DestinationPosition = CInt(Microsoft.VisualBasic.Right(PossibleMoves(idx).Destination.Name, 2))
            End If
            With lvi
                ' The row number is the array index plus one, and lv_SelectedIndexChanged
                ' subtracts one to get back to PossibleMoves.
                .Text = (idx + 1).ToString
                .SubItems.Add(CStr(CurrentPosition) & " ( " & PossibleMoves(idx).SourceDescription & " )")
                .SubItems.Add(CStr(DestinationPosition) & " ( " & PossibleMoves(idx).DestinationDescription & " )")
                .SubItems.Add(CStr(PossibleMoves(idx).Profit))
            End With
            lv.Items.Add(lvi)
        Next

    End Sub

    Private Sub btn_move_Click(sender As Object, e As EventArgs) Handles btn_move.Click
        MainFrm.focus_rood.Visible = False
        Me.Close()
    End Sub

    Private Sub lv_MouseUp(sender As Object, e As MouseEventArgs) Handles lv.MouseUp
        If lv.SelectedItems.Count = 0 Then
            btn_move.Enabled = False
            Exit Sub
        End If
        btn_move.Enabled = True

    End Sub

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        Dim idx As Integer
        Dim idy As Integer
        Dim row As ListViewItem
        idy = lv.SelectedItems.Count
        idx = -1

        Select Case idy
            Case 0
                btn_move.Enabled = False
                Exit Sub
            Case 1
                row = lv.SelectedItems.Item(0)
                btn_move.Enabled = True
                MoveIndex = CInt(row.Text) - 1
                idx = PossibleMoves(MoveIndex).PawnID
                ' Reparenting the marker into the pawn's location control makes Point(0, 0) its
                ' top-left corner.
                MainFrm.focus_rood.Parent = Pawns(idx).MyCurrentLocation
                MainFrm.focus_rood.Location = New Point(0, 0)
                MainFrm.focus_rood.Visible = True
                MainFrm.focus_rood.BringToFront()
                ' Forces the marker to repaint at once.
                Application.DoEvents()
        End Select

    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        ' -1 marks that no move was chosen.
        MoveIndex = -1
        MainFrm.focus_rood.Visible = False
        Me.Close()
    End Sub
End Class
