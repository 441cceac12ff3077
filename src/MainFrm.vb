' Main game window: on load it builds the log file path, sizes the Pawns array, restores two
' on/off options from My.Settings and initialises players and pawns. Play runs through shared
' state such as GameStage, Waiting4Dice and Score. A new-game command opens ChoosePlayers and then
' SetUpNewgame; a spinner click starts Timer, whose tick draws a score from 1 to 5 and hands
' control to ProcessThisTurn. Board cells forward their mouse and drag events to shared DoBoard
' helpers so they behave alike, and the Stop and Exit commands return GameStage to "Idle".
Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

#Region " Private Methodes "

    Private Sub MainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'The MainFaorm is the first to be initiated so the AppStartUp flag is set false
        LogDir = IO.Path.Combine(My.Application.Info.DirectoryPath, "log")
        ' The time parts are appended without zero padding, so an hour of 9 adds just "9" to the
        ' name. This only builds the path; nothing here creates the log folder or file.
        DebugLogFile = IO.Path.Combine(LogDir, "Debugrun_" & System.DateTime.Now.Year.ToString &
                                                                    System.DateTime.Now.Month.ToString &
                                                                    System.DateTime.Now.Day.ToString &
                                                                    System.DateTime.Now.Hour.ToString &
                                                                    System.DateTime.Now.Minute.ToString &
                                                                    System.DateTime.Now.Second.ToString &
                                                                    ".log")

        ' The upper bound is NumberOfGamePieces * 2 - 1, so the array holds twice
        ' NumberOfGamePieces slots; with 12 pieces that is indices 0 to 23.
        ReDim Pawns(NumberOfGamePieces * 2 - 1)

        ' Only the exact string "0" turns the option off; any other stored value, including an
        ' empty one, turns it on. The lamp picture mirrors the resulting flag.
        Select Case My.Settings.LastFiveSave
            Case "0"
                LastFiveSave = False
                lamp.Image = My.Forms.Graphics.pb_lampuit.Image
            Case Else
                LastFiveSave = True
                lamp.Image = My.Forms.Graphics.pb_lampaan.Image
        End Select

        ' Uses the same rule as LastFiveSave: "0" means off and anything else means on, with
        ' lamp_backwards showing the state.
        Select Case My.Settings.MoveBackWards
            Case "0"
                MoveBackWards = False
                lamp_backwards.Image = My.Forms.Graphics.pb_lampuit.Image
            Case Else
                MoveBackWards = True
                lamp_backwards.Image = My.Forms.Graphics.pb_lampaan.Image
        End Select
        'Init all Arrays
        InitPlayers()
        ' Players are initialised before pawns. Focus then goes to the new-game button, and only
        ' then is the start-up flag cleared.
        InitPawns()
        btn_newgame.Select()
        AppStartingUp = False
    End Sub

    ''' <summary>
    ''' Ends the running game without a confirmation prompt. It flags the break-off, logs it, and
    ''' leaves the spinner and Stop button unusable until a new game is set up.
    ''' </summary>
    Private Sub StopGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopGame.Click

        UserBreaksOffGame = True
        GameStage = "Idle"
        Log("User has ended this Game")
        Info("Game Idle")
        GameStage = "Idle"
        btn_spinner.Image = My.Forms.Graphics.spinner_disabled.Image
        ' DoEvents pumps pending window messages so the disabled spinner image can be drawn before
        ' the button itself is disabled.
        System.Windows.Forms.Application.DoEvents()
        btn_spinner.Enabled = False
        If pb_temp.Visible Then pb_temp.Visible = False
        StopGame.Enabled = False

    End Sub

    ''' <summary>
    ''' A click counts only while the game waits for a spin. It shows the animated spinner and
    ''' starts Timer, and the score is decided later in Timer_Tick rather than here.
    ''' </summary>
    Public Sub btn_spinner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_spinner.Click

        If Waiting4Dice Then
            spinner.Image = My.Forms.Graphics.spinner_gif.Image
            Timer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' When a game is running, the user must confirm before players are chosen again. Either way
    ''' ChoosePlayers runs modally, and SetUpNewgame is skipped if that dialog reported a cancel.
    ''' </summary>
    Private Sub btn_newgame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_newgame.Click

        If GameStage = "Running" Then
            Select Case MsgBox("Realy stop current game and reset board?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Game interrupted by user")
                Case Is = MsgBoxResult.Yes
                    ChoosePlayers.ShowDialog()
                    ' The cancel flag is cleared before leaving so it does not also abort the next
                    ' new-game attempt.
                    If CancelWasPressed Then
                        CancelWasPressed = False
                        Exit Sub
                    End If
                    SetUpNewgame()
                Case Else
                    Log("Game continues..")
            End Select
        Else
            'start new game
            ChoosePlayers.ShowDialog()
            If CancelWasPressed Then
                CancelWasPressed = False
                Exit Sub
            End If
            SetUpNewgame()
        End If

    End Sub

    ''' <summary>
    ''' Menu route to a new game, following the same confirm, choose players and set up flow as
    ''' btn_newgame_Click.
    ''' </summary>
    Private Sub NewGameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewGameToolStripMenuItem.Click

        If GameStage = "Running" Then
            Select Case MsgBox("Realy stop current game and reset board?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Game interrupted by user")
                Case Is = MsgBoxResult.Yes
                    ChoosePlayers.ShowDialog()
                    If CancelWasPressed Then
                        CancelWasPressed = False
                        Exit Sub
                    End If
                    SetUpNewgame()
                Case Else
                    Log("Game continues..")
            End Select
        Else
            'start new game
            ChoosePlayers.ShowDialog()
            If CancelWasPressed Then
                CancelWasPressed = False
                Exit Sub
            End If
            SetUpNewgame()
        End If

    End Sub

    ''' <summary>
    ''' The hover handlers only swap button images between their focus and enabled pictures.
    ''' </summary>
    Private Sub btn_newgame_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_newgame.MouseEnter
        btn_newgame.Image = My.Forms.Graphics.pb_new_game_gotfocus.Image
    End Sub

    Private Sub btn_newgame_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_newgame.MouseLeave
        btn_newgame.Image = My.Forms.Graphics.pb_new_game_enabled.Image
    End Sub

    Private Sub btn_spinner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_spinner.MouseEnter
        Me.btn_spinner.Image = My.Forms.Graphics.spinner_gotfocus.Image
    End Sub

    Private Sub btn_spinner_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_spinner.MouseLeave
        Me.btn_spinner.Image = My.Forms.Graphics.spinner_enabled.Image
    End Sub

    ''' <summary>
    ''' Fires once per spin. If nothing is waiting for a spin, it just stops itself.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        If Waiting4Dice = False Then
            Timer.Enabled = False
            Exit Sub
        End If
        DiceClickBeingProcessed = True 'This Event finally to prevent MouseDown to intefere
        ' Randomize reseeds Rnd from the system timer before each draw.
        Randomize()
        ' Rnd returns a value in [0, 1), so 5 * Rnd() floored gives 0 to 4 and the result is 1 to
        ' 5. For example, 0.73 becomes 3.65, floors to 3, and gives a Score of 4 and the spinner4
        ' picture.
        Score = CInt(Math.Floor(5 * Rnd())) + 1 ' Math.Floor is better than CInt(n)
        Select Case Score
            Case = 1
                spinner.Image = My.Forms.Graphics.spinner1.Image
            Case = 2
                spinner.Image = My.Forms.Graphics.spinner2.Image
            Case = 3
                spinner.Image = My.Forms.Graphics.spinner3.Image
            Case = 4
                spinner.Image = My.Forms.Graphics.spinner4.Image
            Case = 5
                spinner.Image = My.Forms.Graphics.spinner5.Image
        End Select

        ' The timer is stopped and Waiting4Dice cleared before ProcessThisTurn runs, so later
        ' ticks or spinner clicks are ignored while the turn is handled.
        Timer.Enabled = False
        Waiting4Dice = False
        Info(PlayerSequence(CurrentPlayer).myAlias & " choose your moves")
        ProcessThisTurn() 'send the shift
    End Sub

    Private Sub Settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsMenu.Click

        Settings.ShowDialog()

    End Sub

    ''' <summary>
    ''' During a running game the user must confirm with OK. Otherwise the window closes at once.
    ''' Close and Application.Exit are followed by End, which terminates the process immediately.
    ''' </summary>
    Private Sub ExitGameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitGameToolStripMenuItem.Click

        Dim choice As MsgBoxResult
        If GameStage = "Running" Then
            choice = MsgBox(" Please confirm to Stop and Exit this game.", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Surakarta asks:")
            ' An OkCancel box returns Ok or Cancel, so only Ok leads to the exit here.
            If choice = MsgBoxResult.Ok OrElse choice = MsgBoxResult.Yes Then
                GameStage = "Idle"
                Me.Close()
                System.Windows.Forms.Application.Exit()
                End
            End If
        Else
            Me.Close()
            System.Windows.Forms.Application.Exit()
            End
        End If

    End Sub

#Region "Drag/Drop Actions"
    ''' <summary>
    ''' Each board cell handler casts its sender to PictureBox and forwards to a shared DoBoard
    ''' routine, so cell behaviour is changed in one place.
    ''' </summary>
    Private Sub c_13_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles c_13.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub
    Private Sub c_13_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles c_13.DragDrop
        Dim pb_source As PictureBox
        ' Pulls the dragged PictureBox out of the drag data. DoBoardDragDrop receives it as the
        ' source and the receiving cell as the target.
        pb_source = CType(e.Data.GetData(GetType(System.Windows.Forms.PictureBox)), System.Windows.Forms.PictureBox)
        DoBoardDragDrop(sender, e, pb_source, CType(sender, PictureBox))
    End Sub
    Private Sub c_13_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c_13.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_13_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles c_13.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub
    Private Sub c_13_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_13.DragLeave
        ' Passes the cell control itself rather than a cast of sender, though both refer to the
        ' same PictureBox.
        DoBoardDragLeave(sender, e, c_13)
    End Sub

    ''' <summary>
    ''' Same forwarding pattern as c_13.
    ''' </summary>
    Private Sub c_11_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles c_11.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub
    Private Sub c_11_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles c_11.DragDrop
        Dim pb_source As PictureBox
        pb_source = CType(e.Data.GetData(GetType(System.Windows.Forms.PictureBox)), System.Windows.Forms.PictureBox)
        DoBoardDragDrop(sender, e, pb_source, CType(sender, PictureBox))
    End Sub
    Private Sub c_11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c_11.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_11_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles c_11.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub
    Private Sub c_11_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_11.DragLeave
        DoBoardDragLeave(sender, e, c_11)
    End Sub

    ''' <summary>
    ''' Same forwarding pattern for c_12, covering enter, drop, move and mouse-down.
    ''' </summary>
    Private Sub c_12_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles c_12.DragEnter
        DoBoardDragEnter(sender, e, CType(sender, PictureBox))
    End Sub
    Private Sub c_12_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles c_12.DragDrop
        Dim pb_source As PictureBox
        pb_source = CType(e.Data.GetData(GetType(System.Windows.Forms.PictureBox)), System.Windows.Forms.PictureBox)
        DoBoardDragDrop(sender, e, pb_source, CType(sender, PictureBox))
    End Sub
    Private Sub c_12_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c_12.MouseMove
        DoBoardMouseMove(sender, e)
    End Sub

    Private Sub c_12_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles c_12.MouseDown
        DoBoardMouseDown(sender, e)
    End Sub
#End Region

#End Region

End Class
