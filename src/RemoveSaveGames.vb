' Lists the saved games stored in the SaveGames table and deletes the rows the user selects. Load
' resets the buttons, fills the list through VulEdit_lv, and reports how many rows exist. Remove
' deletes each selected ID through RemoveSaveGame, cycling the shared Connect between deletes. It
' then reloads the list from the database, runs VACUUM, and updates the status text. The remove
' button is enabled only while at least one row is selected.
Option Explicit On
Option Strict On
Option Infer Off


Imports System.Data.SQLite

Public Class RemoveSaveGames

    Private Sub RemoveSaveGames_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor = Cursors.AppStarting
        Call InitControls()

        Call VulEdit_lv()

        If lv.Items.Count = 0 Then
            Call Meld("There are no Saved Games in the database.")
        Else
            If lv.Items.Count = 1 Then
                Call Meld("Select Row to Remove Saved game")
            Else
                Call Meld("Select Row(s) to Remove Saved games")
            End If
        End If

        Cursor = Cursors.Default

    End Sub


    Private Sub VulEdit_lv()

        Dim qry As String
        Dim dbReader As SQLiteDataReader
        Dim col0 As String
        Dim col1 As String
        Dim col2 As String
        Dim col3 As String
        Dim newWeer As Boolean

        ' ID and TIMESTAMP are cast to text so that GetString can read all three columns.
        qry = "select cast(ID as text), cast(TIMESTAMP as text), DESCRIPTION from SaveGames order by id ASC"


        Try
            lv.Items.Clear()
            ' Connect is shared, so it is opened only when it is not already open.
            If Connect.State = ConnectionState.Closed Then
                Connect.Open()
            End If
            Dim query As SQLiteCommand
            query = Connect.CreateCommand
            query.CommandText = qry
            dbReader = query.ExecuteReader()

            Do While dbReader.Read()

                Dim lvi As ListViewItem
                lvi = New ListViewItem
                col0 = dbReader.GetString(0)
                col1 = dbReader.GetString(1)
                col2 = dbReader.GetString(2)

                If newWeer Then
                    col3 = "Recording"
                Else
                    col3 = "Saved Game"
                End If

                ' The columns are ID, timestamp, a type label and then the description.
                lvi.Text = col0
                With lvi
                    .SubItems.Add(col1)
                    .SubItems.Add(col3)
                    .SubItems.Add(col2)
                End With
                lv.Items.Add(lvi)

            Loop
            dbReader.Close()
            query.Dispose()

        Catch ex As Exception
            If Debugrun Then
                Call WriteLog("[VulEdit_lv] error: " & ex.Message)
            End If
            MsgBox("[VulEdit_lv] error: " & ex.Message)
        End Try
    End Sub

    Private Sub InitControls()
        btn_cancel.Enabled = True
        btn_exit.Enabled = True
        btn_remove.Enabled = False
        ' btn_cancel_Click sets this flag, so a cancel can be told apart from a plain exit.
        CancelWasPressed = False
    End Sub


    Private Sub Meld(ByVal txt As String)
        lbl_status.Items("status").Text = txt
        ' Lets the status text repaint while the form is busy loading or deleting.
        Application.DoEvents()
    End Sub


    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        If Connect.State = ConnectionState.Open Then
            Connect.Close()
        End If
        CancelWasPressed = True
        Me.Close()
    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        If Connect.State = ConnectionState.Open Then
            Connect.Close()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both MouseClick and MouseUp keep the remove button in step with the selection.
    ''' </summary>
    Private Sub lv_MouseClick(sender As Object, e As MouseEventArgs) Handles lv.MouseClick
        Dim idx As Integer
        idx = lv.SelectedItems.Count

        If idx = 0 Then
            btn_remove.Enabled = False
            Exit Sub
        End If
        btn_remove.Enabled = True
    End Sub

    Private Sub lv_MouseUp(sender As Object, e As MouseEventArgs) Handles lv.MouseUp
        If lv.SelectedItems.Count = 0 Then
            btn_remove.Enabled = False
            Exit Sub
        End If
        btn_remove.Enabled = True

    End Sub

    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click

        Dim qry As String
        Dim row As ListViewItem
        Dim gameId As Long
        Cursor = Cursors.AppStarting

        For Each row In lv.SelectedItems
            ' An ID that does not parse falls back to -1, and the delete then targets id -1.
            If Not Long.TryParse(row.SubItems(0).Text, gameId) Then
                gameId = -1
            End If
            qry = "PRAGMA foreign_keys = ON; delete from SaveGames where id =" & CStr(gameId)
            Call Meld("Removing Save Game " & row.SubItems(0).Text)
            If Not RemoveSaveGame(qry) Then
                Call Meld("Could not remove Save Game " & row.SubItems(0).Text)
            End If
            ' The connection is closed and reopened after each row, so it is open for the next
            ' delete and for the reload that follows.
            If Connect.State = ConnectionState.Open Then
                Connect.Close()
            End If
            If Connect.State = ConnectionState.Closed Then
                Connect.Open()
            End If

        Next row

        ' Reloading from the database shows what was actually removed, including rows whose delete
        ' failed.
        Call VulEdit_lv()

        '* vacuum
        Try
            ' VACUUM reclaims the freed space. Any exception is ignored, so the status update
            ' below still runs.
            Call RemoveSaveGame("Vacuum")
        Catch ex As Exception

        End Try

        If lv.Items.Count = 0 Then
            Call Meld("There are no more Saved Games in the database.")
        Else
            If lv.Items.Count = 1 Then
                Call Meld("Select Row to Remove Saved game")
            Else
                Call Meld("Select Row(s) to Remove Saved games")
            End If
        End If

        Cursor = Cursors.Default

    End Sub

End Class
