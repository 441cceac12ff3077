Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

#Region "Board Panels"

    ''' <summary>
    ''' Every square forwards its drag and mouse events to the shared DoBoard routines, so any
    ''' change to how squares behave belongs in those routines, not in these handlers. The square is
    ''' taken from sender rather than from the field, so this body stays correct for whichever
    ''' square raises the event.
    ''' </summary>
    Private Sub c_01_DragEnter(sender As Object, e As DragEventArgs) Handles c_01.DragEnter
        ' sender is declared Object, so CType converts it to PictureBox and throws
        ' InvalidCastException if the raising control is any other type. The same square then
        ' reaches the shared routine twice, once as sender and once typed as the third argument.
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' WinForms raises DragDrop on a square only if the square's AllowDrop is set and the effect
    ''' left on the drag event args during entering or hovering is not None when the button is
    ''' released. Otherwise the drop never reaches this handler.
    ''' </summary>
    Private Sub c_01_DragDrop(sender As Object, e As DragEventArgs) Handles c_01.DragDrop
        ' The moved piece travels as the drag data, looked up by the PictureBox type, and the
        ' square under the cursor is sender. The argument order is piece first, target square
        ' second. If the drag carries something else, such as text or files from another program,
        ' GetData returns Nothing and CType passes Nothing on as the piece.
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' The mouse handlers pass sender and args on unchanged, so the shared routine must tell
    ''' squares apart by sender. e.Location is relative to this square, not to the form.
    ''' </summary>
    Private Sub c_01_MouseMove(sender As Object, e As MouseEventArgs) Handles c_01.MouseMove
        ' MouseMove keeps firing while the pointer crosses the square with no button held, and
        ' e.Button is None in that case. The shared routine therefore sees many more moves than
        ' presses.
        DoBoardMouseMove(sender, e)
    End Sub


    ''' <summary>
    ''' MouseDown fires for every mouse button, so only e.Button distinguishes a left press from a
    ''' right or middle one.
    ''' </summary>
    Private Sub c_01_MouseDown(sender As Object, e As MouseEventArgs) Handles c_01.MouseDown
        ' On a double click MouseDown is raised again for the second press, with e.Clicks set to
        ' 2. Work started on every press is therefore started twice.
        DoBoardMouseDown(sender, e)
    End Sub


    ''' <summary>
    ''' DragLeave carries plain EventArgs with no drag data or position, so only the square itself
    ''' is passed. A completed drop raises DragDrop on the target instead of DragLeave, so whatever
    ''' the shared routine undoes when a piece leaves is not undone on that square after a drop. A
    ''' drag cancelled with Escape does raise DragLeave.
    ''' </summary>
    Private Sub c_01_DragLeave(sender As Object, e As EventArgs) Handles c_01.DragLeave
        ' While the Handles clause names c_01, the field c_01 and sender are the same PictureBox.
        ' The routine receives it once untyped and once typed.
        DoBoardDragLeave(sender, e, c_01)
    End Sub

#End Region

#Region "Board Panels"

    ''' <summary>
    ''' The c_02 handlers match the c_01 ones in everything but the square name, so the DoBoard
    ''' routines get the same kinds of arguments from each square.
    ''' </summary>
    Private Sub c_02_DragEnter(sender As Object, e As DragEventArgs) Handles c_02.DragEnter
        ' DragEnter is raised once each time the cursor crosses into the square during a drag.
        ' While the cursor stays inside, WinForms raises DragOver instead, which none of the
        ' handlers here take.
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' When the cursor moves from one square onto a neighbour, the old square gets DragLeave before
    ''' the new one gets DragEnter. Only the square under the cursor at release gets DragDrop.
    ''' </summary>
    Private Sub c_02_DragDrop(sender As Object, e As DragEventArgs) Handles c_02.DragDrop
        ' GetData(Type) looks the data up by the type's full name. A piece stored in the drag only
        ' under the name of a class derived from PictureBox is not found and arrives here as
        ' Nothing.
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' MouseEventArgs coordinates are in the square's own client space, so one screen point gives
    ''' different e.X values on two squares. Comparing positions across squares needs PointToScreen
    ''' and PointToClient.
    ''' </summary>
    Private Sub c_02_MouseMove(sender As Object, e As MouseEventArgs) Handles c_02.MouseMove
        ' Pressing a button on a square makes that square capture the mouse. Its MouseMove then
        ' keeps firing after the pointer leaves it, with positions outside its bounds, for example
        ' e.X of 70 on a square 60 pixels wide.
        DoBoardMouseMove(sender, e)
    End Sub


    ''' <summary>
    ''' Disabled or hidden squares raise none of these mouse or drag events. Setting Enabled or
    ''' Visible to False on a square also silences its handlers.
    ''' </summary>
    Private Sub c_02_MouseDown(sender As Object, e As MouseEventArgs) Handles c_02.MouseDown
        ' In MouseDown e.Button holds only the button just pressed. In MouseMove it combines every
        ' held button as flags, so with left and right both down a test for equality with Left
        ' fails there.
        DoBoardMouseDown(sender, e)
    End Sub


    ''' <summary>
    ''' DragLeave carries no data or position. Anything that depends on which piece is being dragged
    ''' has to be known from an earlier DragEnter on this square.
    ''' </summary>
    Private Sub c_02_DragLeave(sender As Object, e As EventArgs) Handles c_02.DragLeave
        ' Passing the field means this call does no conversion of sender, so it cannot throw the
        ' InvalidCastException that the DragEnter cast can.
        DoBoardDragLeave(sender, e, c_02)
    End Sub

#End Region

#Region "Board Panels"

    ''' <summary>
    ''' DragEventArgs.X and Y are screen coordinates, unlike the client coordinates in
    ''' MouseEventArgs, so they must go through PointToClient before being compared with a square's
    ''' bounds.
    ''' </summary>
    Private Sub c_03_DragEnter(sender As Object, e As DragEventArgs) Handles c_03.DragEnter
        ' e.KeyState packs buttons and modifiers as bits: 1 left, 2 right, 4 Shift, 8 Ctrl. A left
        ' drag with Ctrl held reads 1 + 8 = 9.
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' If the drag data is this same square, the piece and target arguments are one PictureBox, so
    ''' the shared routine has to cope with a piece dropped onto its own square.
    ''' </summary>
    Private Sub c_03_DragDrop(sender As Object, e As DragEventArgs) Handles c_03.DragDrop
        ' Whatever e.Effect holds when this handler returns is the value that DoDragDrop returns
        ' to the code that started the drag.
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' A PictureBox cannot take focus, so pressing or moving over a square leaves keyboard focus
    ''' and key events where they were.
    ''' </summary>
    Private Sub c_03_MouseMove(sender As Object, e As MouseEventArgs) Handles c_03.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    ''' <summary>
    ''' If a shared routine starts a drag with DoDragDrop, that call blocks until release. The other
    ''' squares' drag handlers then run on this same thread before the call returns.
    ''' </summary>
    Private Sub c_03_MouseDown(sender As Object, e As MouseEventArgs) Handles c_03.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    ''' <summary>
    ''' A square entered and left several times in one drag gets a matching DragLeave for each
    ''' DragEnter. Whatever entering changes is undone on every leave, not just the last.
    ''' </summary>
    Private Sub c_03_DragLeave(sender As Object, e As EventArgs) Handles c_03.DragLeave
        DoBoardDragLeave(sender, e, c_03)
    End Sub

#End Region

#Region "Board Panels"

    ''' <summary>
    ''' When a drag starts on a square whose AllowDrop is True, that square is the first drop
    ''' target. It receives DragEnter at once, before the pointer moves.
    ''' </summary>
    Private Sub c_04_DragEnter(sender As Object, e As DragEventArgs) Handles c_04.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' Drag events fire only when the square's AllowDrop is True. With it False, the DragEnter,
    ''' DragDrop and DragLeave handlers here never run, while the mouse handlers still do.
    ''' </summary>
    Private Sub c_04_DragDrop(sender As Object, e As DragEventArgs) Handles c_04.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' While a DoDragDrop call is running, the drag loop consumes mouse messages, so no MouseMove
    ''' reaches these handlers until the drag ends. Position during a drag comes only through the
    ''' drag events.
    ''' </summary>
    Private Sub c_04_MouseMove(sender As Object, e As MouseEventArgs) Handles c_04.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    ''' <summary>
    ''' Right and middle presses reach the shared routine the same way as left ones, and a drag
    ''' begun with the right button shows bit 2 in KeyState.
    ''' </summary>
    Private Sub c_04_MouseDown(sender As Object, e As MouseEventArgs) Handles c_04.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    ''' <summary>
    ''' The c_04 here has to match the Handles clause. If they differ, the leave is reported for a
    ''' square other than the one that raised the event.
    ''' </summary>
    Private Sub c_04_DragLeave(sender As Object, e As EventArgs) Handles c_04.DragLeave
        DoBoardDragLeave(sender, e, c_04)
    End Sub

#End Region

#Region "Board Panels"

    ''' <summary>
    ''' DragEnter also fires for data dragged in from another program, such as a file from the
    ''' desktop. The shared routine therefore meets drags whose data holds no PictureBox.
    ''' </summary>
    Private Sub c_05_DragEnter(sender As Object, e As DragEventArgs) Handles c_05.DragEnter
        ' The cast succeeds only because the control raising this event is a PictureBox. If the
        ' square is changed to another control type in the designer, every DragEnter handler here
        ' throws.
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

#End Region

    ''' <summary>
    ''' The c_08 handlers are wired by name through Handles, not by where they sit in the file, so
    ''' keeping them outside a region changes nothing at run time.
    ''' </summary>
    Private Sub c_08_DragEnter(sender As Object, e As DragEventArgs) Handles c_08.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    ''' <summary>
    ''' The piece is fetched from e.Data at drop time, not remembered from DragEnter, so the drop
    ''' always acts on the data the drag carries at release.
    ''' </summary>
    Private Sub c_08_DragDrop(sender As Object, e As DragEventArgs) Handles c_08.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    ''' <summary>
    ''' Without a pressed button there is no capture, so moves go to whichever square is under the
    ''' pointer, and a square stops getting MouseMove as soon as the pointer leaves it.
    ''' </summary>
    Private Sub c_08_MouseMove(sender As Object, e As MouseEventArgs) Handles c_08.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    ''' <summary>
    ''' MouseDown comes before MouseUp and Click for the same press, so a drag begun here starts
    ''' before the control has seen the release.
    ''' </summary>
    Private Sub c_08_MouseDown(sender As Object, e As MouseEventArgs) Handles c_08.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    ''' <summary>
    ''' Escape or a drop outside every square ends the drag on whichever square the cursor was last
    ''' over. Only that square's DragLeave or DragDrop runs, never both.
    ''' </summary>
    Private Sub c_08_DragLeave(sender As Object, e As EventArgs) Handles c_08.DragLeave
        DoBoardDragLeave(sender, e, c_08)
    End Sub

    ''' <summary>
    ''' The c_10 handlers come before the c_09 ones. Declaration order has no effect, because each
    ''' Handles clause wires its method to the named field's event independently.
    ''' </summary>
    Private Sub c_10_DragEnter(sender As Object, e As DragEventArgs) Handles c_10.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_10_DragDrop(sender As Object, e As DragEventArgs) Handles c_10.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_10_MouseMove(sender As Object, e As MouseEventArgs) Handles c_10.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_10_MouseDown(sender As Object, e As MouseEventArgs) Handles c_10.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_10_DragLeave(sender As Object, e As EventArgs) Handles c_10.DragLeave
        DoBoardDragLeave(sender, e, c_10)
    End Sub

    ''' <summary>
    ''' Handles attaches the method when the WithEvents field is assigned. Events raised by the
    ''' control before that assignment never reach this handler.
    ''' </summary>
    Private Sub c_09_DragEnter(sender As Object, e As DragEventArgs) Handles c_09.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_09_DragDrop(sender As Object, e As DragEventArgs) Handles c_09.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_09_MouseMove(sender As Object, e As MouseEventArgs) Handles c_09.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_09_MouseDown(sender As Object, e As MouseEventArgs) Handles c_09.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_09_DragLeave(sender As Object, e As EventArgs) Handles c_09.DragLeave
        DoBoardDragLeave(sender, e, c_09)
    End Sub

#Region "Board Panels"

    ''' <summary>
    ''' Unlike the other events, DragLeave handlers pass the square by field name rather than
    ''' through sender. When a handler is copied for another square, both the Handles clause and
    ''' this argument must be renamed, or the wrong square is reported as left.
    ''' </summary>
    Private Sub c_12_DragLeave(sender As Object, e As EventArgs) Handles c_12.DragLeave
        ' If another control is assigned to the field c_12, VB moves the Handles wiring to the new
        ' control, so the field passed here and sender still refer to the same square.
        DoBoardDragLeave(sender, e, c_12)
    End Sub

#End Region

    ''' <summary>
    ''' In every c_20 handler sender is passed on unchanged as the first argument, so the shared
    ''' routine can identify the square even where a field is passed as well.
    ''' </summary>
    Private Sub c_20_DragEnter(sender As Object, e As DragEventArgs) Handles c_20.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_20_DragDrop(sender As Object, e As DragEventArgs) Handles c_20.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_20_MouseMove(sender As Object, e As MouseEventArgs) Handles c_20.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_20_MouseDown(sender As Object, e As MouseEventArgs) Handles c_20.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_20_DragLeave(sender As Object, e As EventArgs) Handles c_20.DragLeave
        DoBoardDragLeave(sender, e, c_20)
    End Sub

    ''' <summary>
    ''' All square handlers run on the form's UI thread, one event at a time, outside any nested
    ''' drag loop.
    ''' </summary>
    Private Sub c_19_DragEnter(sender As Object, e As DragEventArgs) Handles c_19.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_19_DragDrop(sender As Object, e As DragEventArgs) Handles c_19.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_19_MouseMove(sender As Object, e As MouseEventArgs) Handles c_19.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_19_MouseDown(sender As Object, e As MouseEventArgs) Handles c_19.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_19_DragLeave(sender As Object, e As EventArgs) Handles c_19.DragLeave
        DoBoardDragLeave(sender, e, c_19)
    End Sub

    ''' <summary>
    ''' An exception thrown from a shared routine during DragEnter propagates out of this handler
    ''' into the WinForms event dispatch, not back to the code that started the drag.
    ''' </summary>
    Private Sub c_18_DragEnter(sender As Object, e As DragEventArgs) Handles c_18.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub c_18_DragDrop(sender As Object, e As DragEventArgs) Handles c_18.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub


    Private Sub c_18_MouseMove(sender As Object, e As MouseEventArgs) Handles c_18.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_18_MouseDown(sender As Object, e As MouseEventArgs) Handles c_18.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_18_DragLeave(sender As Object, e As EventArgs) Handles c_18.DragLeave
        DoBoardDragLeave(sender, e, c_18)
    End Sub

    ''' <summary>
    ''' A square covered by another control gets none of the events over the covered part; hit
    ''' testing sends them to the topmost control under the pointer.
    ''' </summary>
    Private Sub c_17_DragEnter(sender As Object, e As DragEventArgs) Handles c_17.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_17_DragDrop(sender As Object, e As DragEventArgs) Handles c_17.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_17_MouseMove(sender As Object, e As MouseEventArgs) Handles c_17.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_17_MouseDown(sender As Object, e As MouseEventArgs) Handles c_17.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_17_DragLeave(sender As Object, e As EventArgs) Handles c_17.DragLeave
        DoBoardDragLeave(sender, e, c_17)
    End Sub

    Private Sub c_16_DragEnter(sender As Object, e As DragEventArgs) Handles c_16.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_16_DragDrop(sender As Object, e As DragEventArgs) Handles c_16.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_16_MouseMove(sender As Object, e As MouseEventArgs) Handles c_16.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_16_MouseDown(sender As Object, e As MouseEventArgs) Handles c_16.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_16_DragLeave(sender As Object, e As EventArgs) Handles c_16.DragLeave
        DoBoardDragLeave(sender, e, c_16)
    End Sub

    ''' <summary>
    ''' The c_14 handlers come before the c_15 ones, which again has no effect on which events each
    ''' method receives.
    ''' </summary>
    Private Sub c_14_DragEnter(sender As Object, e As DragEventArgs) Handles c_14.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_14_DragDrop(sender As Object, e As DragEventArgs) Handles c_14.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_14_MouseMove(sender As Object, e As MouseEventArgs) Handles c_14.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_14_MouseDown(sender As Object, e As MouseEventArgs) Handles c_14.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_14_DragLeave(sender As Object, e As EventArgs) Handles c_14.DragLeave
        DoBoardDragLeave(sender, e, c_14)
    End Sub

    Private Sub c_15_DragEnter(sender As Object, e As DragEventArgs) Handles c_15.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_15_DragDrop(sender As Object, e As DragEventArgs) Handles c_15.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_15_MouseMove(sender As Object, e As MouseEventArgs) Handles c_15.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_15_MouseDown(sender As Object, e As MouseEventArgs) Handles c_15.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_15_DragLeave(sender As Object, e As EventArgs) Handles c_15.DragLeave
        DoBoardDragLeave(sender, e, c_15)
    End Sub


    ''' <summary>
    ''' The c_28 handlers follow the same five-event pattern as the rest. Their position after c_15
    ''' is only their place in the file.
    ''' </summary>
    Private Sub c_28_DragEnter(sender As Object, e As DragEventArgs) Handles c_28.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_28_DragDrop(sender As Object, e As DragEventArgs) Handles c_28.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_28_MouseMove(sender As Object, e As MouseEventArgs) Handles c_28.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_28_MouseDown(sender As Object, e As MouseEventArgs) Handles c_28.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_28_DragLeave(sender As Object, e As EventArgs) Handles c_28.DragLeave
        DoBoardDragLeave(sender, e, c_28)
    End Sub

    ''' <summary>
    ''' For each square, DragEnter, DragDrop and DragLeave go to the drop side of the shared code,
    ''' while MouseMove and MouseDown go to the side that reacts to the pointer and presses.
    ''' </summary>
    Private Sub c_30_DragEnter(sender As Object, e As DragEventArgs) Handles c_30.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_30_DragDrop(sender As Object, e As DragEventArgs) Handles c_30.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_30_MouseMove(sender As Object, e As MouseEventArgs) Handles c_30.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_30_MouseDown(sender As Object, e As MouseEventArgs) Handles c_30.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_30_DragLeave(sender As Object, e As EventArgs) Handles c_30.DragLeave
        DoBoardDragLeave(sender, e, c_30)
    End Sub

    Private Sub c_29_DragEnter(sender As Object, e As DragEventArgs) Handles c_29.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_29_DragDrop(sender As Object, e As DragEventArgs) Handles c_29.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_29_MouseMove(sender As Object, e As MouseEventArgs) Handles c_29.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_29_MouseDown(sender As Object, e As MouseEventArgs) Handles c_29.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_29_DragLeave(sender As Object, e As EventArgs) Handles c_29.DragLeave
        DoBoardDragLeave(sender, e, c_29)
    End Sub

    ''' <summary>
    ''' A drop on c_21 reaches DoBoardDragDrop with c_21 as the target whichever square the piece
    ''' came from. Moving the piece is left to the shared routine.
    ''' </summary>
    Private Sub c_21_DragEnter(sender As Object, e As DragEventArgs) Handles c_21.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_21_DragDrop(sender As Object, e As DragEventArgs) Handles c_21.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_21_MouseMove(sender As Object, e As MouseEventArgs) Handles c_21.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_21_MouseDown(sender As Object, e As MouseEventArgs) Handles c_21.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_21_DragLeave(sender As Object, e As EventArgs) Handles c_21.DragLeave
        DoBoardDragLeave(sender, e, c_21)
    End Sub

    Private Sub c_22_DragEnter(sender As Object, e As DragEventArgs) Handles c_22.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_22_DragDrop(sender As Object, e As DragEventArgs) Handles c_22.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_22_MouseMove(sender As Object, e As MouseEventArgs) Handles c_22.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_22_MouseDown(sender As Object, e As MouseEventArgs) Handles c_22.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_22_DragLeave(sender As Object, e As EventArgs) Handles c_22.DragLeave
        DoBoardDragLeave(sender, e, c_22)
    End Sub


    ''' <summary>
    ''' The sender cast here and in DragDrop produces the same PictureBox. The two handlers
    ''' therefore name the target square consistently for one drag.
    ''' </summary>
    Private Sub c_23_DragEnter(sender As Object, e As DragEventArgs) Handles c_23.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_23_DragDrop(sender As Object, e As DragEventArgs) Handles c_23.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub
    Private Sub c_23_MouseMove(sender As Object, e As MouseEventArgs) Handles c_23.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_23_MouseDown(sender As Object, e As MouseEventArgs) Handles c_23.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub c_23_DragLeave(sender As Object, e As EventArgs) Handles c_23.DragLeave
        DoBoardDragLeave(sender, e, c_23)
    End Sub


    Private Sub c_24_DragEnter(sender As Object, e As DragEventArgs) Handles c_24.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub c_24_DragDrop(sender As Object, e As DragEventArgs) Handles c_24.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_24_MouseMove(sender As Object, e As MouseEventArgs) Handles c_24.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub


    Private Sub c_24_MouseDown(sender As Object, e As MouseEventArgs) Handles c_24.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub c_24_DragLeave(sender As Object, e As EventArgs) Handles c_24.DragLeave
        DoBoardDragLeave(sender, e, c_24)
    End Sub

    ''' <summary>
    ''' Like every square's MouseMove, this one also fires while a button is held down. A routine
    ''' that acts only during a press has to check e.Button itself.
    ''' </summary>
    Private Sub c_25_DragEnter(sender As Object, e As DragEventArgs) Handles c_25.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub

    Private Sub c_25_DragDrop(sender As Object, e As DragEventArgs) Handles c_25.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_25_MouseMove(sender As Object, e As MouseEventArgs) Handles c_25.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_25_MouseDown(sender As Object, e As MouseEventArgs) Handles c_25.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub

    Private Sub c_25_DragLeave(sender As Object, e As EventArgs) Handles c_25.DragLeave
        DoBoardDragLeave(sender, e, c_25)
    End Sub

    Private Sub c_27_DragEnter(sender As Object, e As DragEventArgs) Handles c_27.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_27_DragDrop(sender As Object, e As DragEventArgs) Handles c_27.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_27_MouseMove(sender As Object, e As MouseEventArgs) Handles c_27.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_27_MouseDown(sender As Object, e As MouseEventArgs) Handles c_27.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    Private Sub c_27_DragLeave(sender As Object, e As EventArgs) Handles c_27.DragLeave
        DoBoardDragLeave(sender, e, c_27)
    End Sub


    ''' <summary>
    ''' The c_26 handlers close the set. Any square added later needs all five of its own Handles
    ''' clauses, because none of these methods handles more than one control.
    ''' </summary>
    Private Sub c_26_DragEnter(sender As Object, e As DragEventArgs) Handles c_26.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub


    Private Sub c_26_DragDrop(sender As Object, e As DragEventArgs) Handles c_26.DragDrop
        DoBoardDragDrop(sender, e, CType(e.Data.GetData(GetType(PictureBox)), PictureBox), CType(sender, PictureBox))
    End Sub

    Private Sub c_26_MouseMove(sender As Object, e As MouseEventArgs) Handles c_26.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_26_MouseDown(sender As Object, e As MouseEventArgs) Handles c_26.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub


    ''' <summary>
    ''' The field passed last must stay c_26 to match the Handles clause above.
    ''' </summary>
    Private Sub c_26_DragLeave(sender As Object, e As EventArgs) Handles c_26.DragLeave
        DoBoardDragLeave(sender, e, c_26)
    End Sub

End Class
