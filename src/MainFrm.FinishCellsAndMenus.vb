' Wires each board square's drag-and-drop and mouse events to the shared DoBoardDragEnter,
' DoBoardDragDrop, DoBoardDragLeave, DoBoardMouseDown and DoBoardMouseMove routines, so every
' square behaves the same. The moves button shows the MovesFrm dialog listing PossibleMoves, or
' PossibleBackWardsMoves when MovingForWards is False. If MoveIndex is not -1 afterwards, it
' replays the chosen entry through DoBoardDragDrop as though it had been dragged. The menu
' handlers open the save, restore and remove dialogs, the help and PDF files, and the about
' dialogs. They share GameStage, CancelWasPressed, Waiting4Selection and the move lists with the
' rest of the form.
Imports System.IO

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GetData returns Nothing when the drop carries no PictureBox, so the piece passed on can be
    ''' Nothing here. The square that received the drop is both sender and destination.
    ''' </summary>
    Private Sub c_05_DragDrop(sender As Object, e As DragEventArgs) Handles c_05.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' MouseMove and MouseDown pass on only sender and the mouse arguments, so the shared routines
    ''' must find the square from sender.
    ''' </summary>
    Private Sub c_05_MouseMove(sender As Object, e As MouseEventArgs) Handles c_05.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_05_MouseDown(sender As Object, e As MouseEventArgs) Handles c_05.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    ''' <summary>
    ''' DragLeave passes the field c_05 where DragEnter passes the cast sender; this handler only
    ''' handles c_05.DragLeave, so both refer to the control that raised the event.
    ''' </summary>
    Private Sub c_05_DragLeave(sender As Object, e As EventArgs) Handles c_05.DragLeave
        DoBoardDragLeave(sender, e, c_05)
    End Sub

    ''' <summary>
    ''' The target square is sender cast with CType, so DoBoardDragEnter receives the same control
    ''' whose event fired.
    ''' </summary>
    Private Sub c_07_DragEnter(sender As Object, e As DragEventArgs) Handles c_07.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' Same drop pattern as c_05: the piece comes from the drag data and may be Nothing, and the
    ''' square that received the drop is both sender and destination.
    ''' </summary>
    Private Sub c_07_DragDrop(sender As Object, e As DragEventArgs) Handles c_07.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_07_MouseMove(sender As Object, e As MouseEventArgs) Handles c_07.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_07_MouseDown(sender As Object, e As MouseEventArgs) Handles c_07.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub c_07_DragLeave(sender As Object, e As EventArgs) Handles c_07.DragLeave
        DoBoardDragLeave(sender, e, c_07)
    End Sub

    Private Sub c_06_DragEnter(sender As Object, e As DragEventArgs) Handles c_06.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub c_06_DragDrop(sender As Object, e As DragEventArgs) Handles c_06.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_06_MouseMove(sender As Object, e As MouseEventArgs) Handles c_06.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_06_MouseDown(sender As Object, e As MouseEventArgs) Handles c_06.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub c_06_DragLeave(sender As Object, e As EventArgs) Handles c_06.DragLeave
        DoBoardDragLeave(sender, e, c_06)
    End Sub

    ''' <summary>
    ''' The z01 to z05 squares repeat the same five-handler pattern, so a change to drag or mouse
    ''' behaviour belongs in the shared DoBoard routines rather than in any single handler.
    ''' </summary>
    Private Sub z01_DragEnter(sender As Object, e As DragEventArgs) Handles z01.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub z01_DragDrop(sender As Object, e As DragEventArgs) Handles z01.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub z01_MouseMove(sender As Object, e As MouseEventArgs) Handles z01.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub z01_MouseDown(sender As Object, e As MouseEventArgs) Handles z01.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub z01_DragLeave(sender As Object, e As EventArgs) Handles z01.DragLeave
        DoBoardDragLeave(sender, e, z01)
    End Sub

    Private Sub z02_DragEnter(sender As Object, e As DragEventArgs) Handles z02.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub z02_DragDrop(sender As Object, e As DragEventArgs) Handles z02.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub z02_MouseMove(sender As Object, e As MouseEventArgs) Handles z02.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub z02_MouseDown(sender As Object, e As MouseEventArgs) Handles z02.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub z02_DragLeave(sender As Object, e As EventArgs) Handles z02.DragLeave
        DoBoardDragLeave(sender, e, z02)
    End Sub

    Private Sub z03_DragEnter(sender As Object, e As DragEventArgs) Handles z03.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub z03_DragDrop(sender As Object, e As DragEventArgs) Handles z03.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub z03_MouseMove(sender As Object, e As MouseEventArgs) Handles z03.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub z03_MouseDown(sender As Object, e As MouseEventArgs) Handles z03.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub z03_DragLeave(sender As Object, e As EventArgs) Handles z03.DragLeave
        DoBoardDragLeave(sender, e, z03)
    End Sub

    Private Sub z04_DragEnter(sender As Object, e As DragEventArgs) Handles z04.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub z04_DragDrop(sender As Object, e As DragEventArgs) Handles z04.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub z04_MouseMove(sender As Object, e As MouseEventArgs) Handles z04.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub z04_MouseDown(sender As Object, e As MouseEventArgs) Handles z04.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub z04_DragLeave(sender As Object, e As EventArgs) Handles z04.DragLeave
        DoBoardDragLeave(sender, e, z04)
    End Sub

    Private Sub z05_DragEnter(sender As Object, e As DragEventArgs) Handles z05.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub z05_DragDrop(sender As Object, e As DragEventArgs) Handles z05.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub z05_MouseMove(sender As Object, e As MouseEventArgs) Handles z05.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub z05_MouseDown(sender As Object, e As MouseEventArgs) Handles z05.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub z05_DragLeave(sender As Object, e As EventArgs) Handles z05.DragLeave
        DoBoardDragLeave(sender, e, z05)
    End Sub

    ''' <summary>
    ''' The x01 to x05 squares use the identical pattern; a new square needs all five handlers, or
    ''' it will ignore drops, drags or clicks.
    ''' </summary>
    Private Sub x01_DragEnter(sender As Object, e As DragEventArgs) Handles x01.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub x01_DragDrop(sender As Object, e As DragEventArgs) Handles x01.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub x01_MouseMove(sender As Object, e As MouseEventArgs) Handles x01.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub x01_MouseDown(sender As Object, e As MouseEventArgs) Handles x01.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub x01_DragLeave(sender As Object, e As EventArgs) Handles x01.DragLeave
        DoBoardDragLeave(sender, e, x01)
    End Sub

    Private Sub x02_DragEnter(sender As Object, e As DragEventArgs) Handles x02.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub x02_DragDrop(sender As Object, e As DragEventArgs) Handles x02.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub x02_MouseMove(sender As Object, e As MouseEventArgs) Handles x02.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub x02_MouseDown(sender As Object, e As MouseEventArgs) Handles x02.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub x02_DragLeave(sender As Object, e As EventArgs) Handles x02.DragLeave
        DoBoardDragLeave(sender, e, x02)
    End Sub

    Private Sub x03_DragEnter(sender As Object, e As DragEventArgs) Handles x03.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub x03_DragDrop(sender As Object, e As DragEventArgs) Handles x03.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub x03_MouseMove(sender As Object, e As MouseEventArgs) Handles x03.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub x03_MouseDown(sender As Object, e As MouseEventArgs) Handles x03.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub x03_DragLeave(sender As Object, e As EventArgs) Handles x03.DragLeave
        DoBoardDragLeave(sender, e, x03)
    End Sub

    Private Sub x04_DragEnter(sender As Object, e As DragEventArgs) Handles x04.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub x04_DragDrop(sender As Object, e As DragEventArgs) Handles x04.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub x04_MouseMove(sender As Object, e As MouseEventArgs) Handles x04.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub x04_MouseDown(sender As Object, e As MouseEventArgs) Handles x04.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub x04_DragLeave(sender As Object, e As EventArgs) Handles x04.DragLeave
        DoBoardDragLeave(sender, e, x04)
    End Sub

    Private Sub x05_DragEnter(sender As Object, e As DragEventArgs) Handles x05.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub x05_DragDrop(sender As Object, e As DragEventArgs) Handles x05.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub x05_MouseMove(sender As Object, e As MouseEventArgs) Handles x05.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub x05_MouseDown(sender As Object, e As MouseEventArgs) Handles x05.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    ''' <summary>
    ''' As with every square, DragLeave receives the named field so the shared routine can act on
    ''' this exact square.
    ''' </summary>
    Private Sub x05_DragLeave(sender As Object, e As EventArgs) Handles x05.DragLeave
        DoBoardDragLeave(sender, e, x05)
    End Sub

    ''' <summary>
    ''' Shows the moves for the current direction in MovesFrm, then performs the selected one
    ''' through the normal drop path so it follows the same rules as a hand-dragged move.
    ''' </summary>
    Private Sub moves_Click(sender As Object, e As EventArgs) Handles moves.Click
        ' True uses the forward list as it is; any other value switches to the backward list.
        Select Case MovingForWards
            Case True
                If PossibleMoves IsNot Nothing Then
                    MovesFrm.ShowDialog()
                Else
                    MsgBox("No Available Moves")
                End If

            Case Else
                If PossibleBackWardsMoves IsNot Nothing Then
                    ' The backward list is put into PossibleMoves because MovesFrm.ShowDialog and
                    ' the indexing below read from PossibleMoves; the list stays there until other
                    ' code reassigns it.
                    PossibleMoves = PossibleBackWardsMoves
                    MovesFrm.ShowDialog()
                Else
                    MsgBox("No Available Backward Moves")
                End If
        End Select

        ' MoveIndex is read after the dialog closes, and -1 skips the move; for example, a
        ' MoveIndex of 2 takes the third entry's Source and Destination squares.
        If MoveIndex <> -1 Then
            Dim source As PictureBox = PossibleMoves(MoveIndex).Source
            Dim destination As PictureBox = PossibleMoves(MoveIndex).Destination
            ' No drag event exists here, so Nothing is passed for the event arguments, and the
            ' destination square acts as sender just as it does in a real drop.
            DoBoardDragDrop(destination, Nothing, source, destination)
        End If
    End Sub

    ''' <summary>
    ''' The hover image appears only while Waiting4Selection is set, so the button doesn't look
    ''' active when no move can be picked.
    ''' </summary>
    Private Sub moves_MouseEnter(sender As Object, e As EventArgs) Handles moves.MouseEnter
        If Waiting4Selection Then moves.Image = Graphics.moves_gotfocus.Image
    End Sub

    ''' <summary>
    ''' Leaving restores the image that matches the state: moves_enabled while Waiting4Selection is
    ''' True, otherwise moves_disabled, which undoes any hover image shown on entry.
    ''' </summary>
    Private Sub moves_MouseLeave(sender As Object, e As EventArgs) Handles moves.MouseLeave
        If Waiting4Selection Then
            moves.Image = Graphics.moves_enabled.Image
        Else
            moves.Image = Graphics.moves_disabled.Image
        End If
    End Sub

    ''' <summary>
    ''' Saving is refused unless GameStage holds exactly "Running"; any other stage value only shows
    ''' the message.
    ''' </summary>
    Private Sub SaveCurrentGameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveCurrentGameToolStripMenuItem.Click
        If GameStage <> "Running" Then
            MsgBox("One can only save running Games.", vbInformation, "Senet-Ur says:")
        Else
            SaveGame.ShowDialog()
            ' The cancel flag set by the dialog is cleared so that the next dialog starts from
            ' False.
            If CancelWasPressed Then CancelWasPressed = False
        End If
    End Sub

    ''' <summary>
    ''' Confirmation is asked only while a game is running; otherwise the restore dialog opens
    ''' directly.
    ''' </summary>
    Private Sub LoadPreviousGameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadPreviousGameToolStripMenuItem.Click
        If GameStage = "Running" Then
            Select Case MsgBox("Realy stop current game and restore a previous game?", vbQuestion + vbYesNo, "Game interrupted by user")
                ' No or Cancel returns before the restore dialog opens, leaving the running game
                ' untouched; Yes falls through.
                Case MsgBoxResult.No, MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        RestoreGame.ShowDialog()
        ' As with saving, CancelWasPressed is cleared after the dialog so a later dialog doesn't
        ' see a stale cancel.
        If CancelWasPressed Then CancelWasPressed = False
    End Sub

    Private Sub RemoveSavedGameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveSavedGameToolStripMenuItem.Click
        ' No CancelWasPressed check follows this dialog, so any flag it sets is left for later
        ' code to see.
        RemoveSaveGames.ShowDialog()
    End Sub

    Private Sub AboutProfessorIrvingFinkelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutProfessorIrvingFinkelToolStripMenuItem.Click
        Finkel.ShowDialog()
    End Sub

    Private Sub GameRulesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GameRulesToolStripMenuItem.Click
        ' The first command-line argument is the program's own path, so Rules.chm is looked for in
        ' the folder that holds the executable.
        Dim GameRulesHelpFile As String = Path.Combine(Path.GetDirectoryName(Environment.GetCommandLineArgs()(0)), "Rules.chm")
        Help.ShowHelp(Me, GameRulesHelpFile)
    End Sub

    Private Sub ProfessorFinkelsAgonGameToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProfessorFinkelsAgonGameToolStripMenuItem.Click
        Try
            ' Senet.pdf is looked for in the application's directory as reported by
            ' My.Application.Info.
            Dim pdfFilePath As String = Path.Combine(My.Application.Info.DirectoryPath, "Senet.pdf")
            ' Checking for the file first gives a clear message for a missing PDF, instead of
            ' passing a bad path to the external opener.
            If File.Exists(pdfFilePath) Then
                ' xdg-open opens the document in the program associated with that file type; Mono
                ' here starts no program for a bare document path.
                Process.Start("xdg-open", """" & pdfFilePath & """")
            Else
                MsgBox("PDF file not found", vbInformation + vbOKOnly, "The game says:")
            End If
        Catch ex As Exception
            ' Any exception, such as a failure to start the opener process, is shown to the user
            ' and not rethrown, so the form keeps running.
            MsgBox("Error opening file: " & ex.Message, vbExclamation + vbOKOnly, "The Game says:")
        End Try

    End Sub

    Private Sub AboutAgonTheQueensGuardsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutAgonTheQueensGuardsToolStripMenuItem.Click
        ' frmAbout is shown modally, like the other dialogs, so the board can't be used until it
        ' is closed.
        frmAbout.ShowDialog()
    End Sub

End Class
