Imports System.Reflection

''' <summary>
''' Test helpers: the main window as the program shows it, and handlers called by name as their
''' control would call them.
''' </summary>
Friend Module Board

    Function Main() As MainFrm
        If Not My.Forms.MainFrm.Visible Then My.Forms.MainFrm.Show()
        Application.DoEvents()
        Return My.Forms.MainFrm
    End Function

    Sub Handler(target As Object, name As String)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

End Module
