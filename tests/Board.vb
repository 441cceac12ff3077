Imports System.Reflection

''' <summary>
''' Test helpers: the main window as the program shows it, a new game on it, pieces set on houses,
''' handlers called by name as their control calls them, and dialogs answered when they are shown.
''' </summary>
Friend Module Board

    Function Main() As MainFrm
        If Not My.Forms.MainFrm.Visible Then My.Forms.MainFrm.Show()
        Application.DoEvents()
        Return My.Forms.MainFrm
    End Function

    ''' <summary>A running game of two people, Cones on turn, the pieces on houses 1 to 10.</summary>
    Function Running(Optional spin As Integer = 2) As MainFrm
        Dim frm As MainFrm = Main()
        InitPlayers()
        LastFiveSave = True
        MoveBackWards = True
        SetUpNewgame()
        GameStage = "Running"
        Score = spin
        Return frm
    End Function

    Function Cell(name As String) As PictureBox
        Return CType(My.Forms.MainFrm.Controls(name), PictureBox)
    End Function

    ''' <summary>Puts piece inx on a house, as a move leaves it: image, Tag and location.</summary>
    Sub Place(inx As Integer, name As String)
        Dim target As PictureBox = Cell(name)
        target.Image = Pawns(inx).MyCurrentLocation.Image
        Pawns(inx).MyCurrentLocation.Image = Nothing
        Pawns(inx).MyCurrentLocation.Tag = ""
        target.Tag = Pawns(inx).MyBaseLocation.Name
        Pawns(inx).MyCurrentLocation = target
    End Sub

    ''' <summary>Takes piece inx off the board into its village.</summary>
    Sub Home(inx As Integer)
        Place(inx, Pawns(inx).MyFinishLocation.Name)
        Pawns(inx).Finished = True
    End Sub

    ''' <summary>An exception thrown by a dialog's answer, thrown again by Handler.</summary>
    Private Failure As Exception

    Sub Handler(target As Object, name As String, Optional e As EventArgs = Nothing)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, {Nothing, If(e, EventArgs.Empty)})
        Dim thrown As Exception = Failure
        Failure = Nothing
        If thrown IsNot Nothing Then Throw New Exception("The dialog's answer failed", thrown)
    End Sub

    ''' <summary>Runs answer once, inside the dialog's own loop, when it is next shown.</summary>
    Sub WhenShown(dialog As Form, answer As Action)
        Dim once As EventHandler = Nothing
        once = Sub(sender, e)
                   If Not dialog.Visible Then Return
                   RemoveHandler dialog.VisibleChanged, once
                   dialog.BeginInvoke(New Action(Sub()
                                                     Try
                                                         answer()
                                                     Catch ex As Exception
                                                         Failure = ex
                                                         dialog.Close()
                                                     End Try
                                                 End Sub))
               End Sub
        AddHandler dialog.VisibleChanged, once
    End Sub

End Module
