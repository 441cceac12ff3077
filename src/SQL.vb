' Stores and reloads a board game's state in a SQLite database through the shared connection
' Connect, which each routine opens if it finds it closed. The write routines take a game ID and
' insert rows keyed by it into SaveGames, Pawns, Player and Logrecord, and GME_SEQ1_NEXTVAL hands
' out a new ID from a one-row sequence table. The read routines run a caller-supplied query and
' copy its columns into the shared Pawns, PlayerSequence and SaveGameArray arrays, or into the
' main form's log list. Failures are shown in a message box and logged when Debugrun is set. The
' Boolean results tell the caller whether the work completed.
Imports System.Data.SQLite
Module SQL

    ''' <summary>
    ''' Runs the caller's statement as a non-query and returns True only if no exception was raised;
    ''' the statement text is passed through as given.
    ''' </summary>
    Public Function RemoveSaveGame(SQLCmd As String) As Boolean

        ' This assignment to the function name has no effect on the result, because the explicit
        ' Return of IsSucces below decides it.
        RemoveSaveGame = False
        Dim IsSucces As Boolean = False
        Try
            ' An open connection is closed and reopened, so the statement always runs on a freshly
            ' opened connection.
            If Connect.State = ConnectionState.Open Then Connect.Close()
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
            mycmd.CommandText = SQLCmd
            mycmd.ExecuteNonQuery()
            mycmd.Dispose()
            IsSucces = True
        Catch ex As Exception
            If Debugrun Then WriteLog("[RemoveSaveGame] error: " & ex.Message)
            MsgBox("[RemoveSaveGame] error: " & ex.Message, vbExclamation, "The Game says:")
        End Try
        Return (IsSucces)

    End Function

    ''' <summary>
    ''' Clears the main form's log list, then passes the TEXT column of each row to Log. There is no
    ''' Try block, so a failing query or read reaches the caller.
    ''' </summary>
    Public Sub Get_LogRecord(MySQL As String)
        MainFrm.lst_log.Items.Clear()
        Dim Rec As String
        If Connect.State = ConnectionState.Closed Then Connect.Open()
        Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
        mycmd.CommandText = MySQL
        Dim myreader As SQLite.SQLiteDataReader = mycmd.ExecuteReader
        Do While myreader.Read()
            ' After a Read that returned True, HasRows is always True, so only the null check
            ' below filters rows.
            If myreader.HasRows Then
                ' The null test is on the first column of the query, not on TEXT, so the query's
                ' column order decides which rows are skipped.
                If Not IsDBNull(myreader.Item(0)) = True Then
                    Rec = myreader.GetString(myreader.GetOrdinal("TEXT"))
                    Log(Rec)
                End If
            End If
        Loop
        ' The command is disposed before its reader is closed; both are released only when the
        ' loop ends without an exception.
        mycmd.Dispose()
        myreader.Close()
        myreader.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the main form's log lines as Logrecord rows for game ID, with REGELNR running from 0.
    ''' At most MaxLogrecords2Store lines are kept. Example with a cap of 100: 120 lines give
    ''' TooMany = 20 and MyLen = 100, so rows 0 to 99 hold list items 0 to 99 and row 100 holds the
    ''' note that 20 lines were not stored. With 50 lines, MyLen stays 50 and the extra pass finds
    ''' no note.
    ''' </summary>
    Public Sub WriteLogRecord(ByRef ID As Integer)
        Dim db_name As String
        Dim MyLen As Integer
        Dim TooMany As Integer
        Dim Msgstr As String
        MyLen = MainFrm.lst_log.Items.Count
        TooMany = MyLen - MaxLogrecords2Store
        ' The note row is written only when lines are left out; a Nothing note is skipped below.
        Msgstr = Nothing
        If TooMany >= 1 Then
            ' The list is cut to the first MaxLogrecords2Store items, so the newest lines are the
            ' ones dropped if the list grows at its end.
            MyLen = CInt(MaxLogrecords2Store)
            Msgstr = "Too many lines in log, " & TooMany & " line(s) not stored."
        End If
        Try
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand
            Dim Query As String
            Dim MySQL As String = "insert into Logrecord (MHN_ID ,REGELNR ,TEXT ) VALUES ("
            Dim logmessage As String
            Dim i As Integer
            mycmd = Connect.CreateCommand

            ' The loop runs one step past the last item index. That extra pass, where i equals
            ' MyLen, carries the note row.
            For i = 0 To MyLen
                If i <> MyLen Then
                    db_name = MainFrm.lst_log.Items(i).ToString
                Else
                    db_name = Msgstr
                End If
                If Not IsNothing(db_name) Then
                    ' Single quotes are doubled so the text fits inside the SQL string literal.
                    ' For example, don't is written as 'don''t'.
                    logmessage = ID & "," & i & ",'" & db_name.Replace("'", "''") & "');"
                    Query = MySQL & logmessage
                    If Debugrun Then WriteLog(Query)
                    mycmd.CommandText = Query
                    mycmd.ExecuteNonQuery()
                End If
            Next
            mycmd.Dispose()
        Catch ex As Exception
            ' An error ends the loop. Rows inserted before it stay in the table, and nothing tells
            ' the caller what failed.
            MsgBox("[WriteLogRecord] error: " & ex.Message, vbExclamation, "Senet says:")
        End Try
    End Sub

    ''' <summary>
    ''' Each row's INX picks the Pawns entry to overwrite. The location columns hold control names,
    ''' which are looked up among the main form's direct controls and cast with TryCast. A name that
    ''' matches no PictureBox there leaves that location as Nothing. Returns True if at least one
    ''' row with a non-null first column was read.
    ''' </summary>
    Public Function Get_Pawns(ByVal MySQL) As Boolean
        Dim IsSucces As Boolean = False
        Dim inx As Integer
        Dim loc As String = ""
        Dim bse As String = ""
        Dim fin As String = ""
        Dim dst As String = ""
        Try
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
            mycmd.CommandText = MySQL
            Dim myreader As SQLite.SQLiteDataReader = mycmd.ExecuteReader
            Do While myreader.Read()
                If myreader.HasRows Then
                    If Not IsDBNull(myreader.Item(0)) = True Then
                        ' The flag is set before the row is copied. If a later column or an INX
                        ' outside the array raises an error, the Catch resets it to False, but the
                        ' entries already filled keep their new values.
                        IsSucces = True
                        inx = myreader.GetInt32(myreader.GetOrdinal("INX"))
                        loc = myreader.GetString(myreader.GetOrdinal("MyCurrentLocation"))
                        bse = myreader.GetString(myreader.GetOrdinal("MyBaseLocation"))
                        fin = myreader.GetString(myreader.GetOrdinal("MyFinishLocation"))
                        dst = myreader.GetString(myreader.GetOrdinal("MyDestination"))

                        Pawns(inx).MyCurrentLocation = TryCast(MainFrm.Controls(loc), PictureBox)
                        Pawns(inx).MyBaseLocation = TryCast(MainFrm.Controls(bse), PictureBox)
                        Pawns(inx).MyFinishLocation = TryCast(MainFrm.Controls(fin), PictureBox)
                        ' An empty stored name means the pawn has no destination, so Destination
                        ' is cleared rather than looked up.
                        If dst = "" Then
                            Pawns(inx).Destination = Nothing
                        Else
                            Pawns(inx).Destination = TryCast(MainFrm.Controls(dst), PictureBox)
                        End If

                        Pawns(inx).MyColor = myreader.GetString(myreader.GetOrdinal("MyColor"))
                        ' GetBoolean reads the 0 and 1 integers that WritePawns writes for these
                        ' flags.
                        Pawns(inx).CanMove = myreader.GetBoolean(myreader.GetOrdinal("CanMove"))
                        Pawns(inx).Swappable = myreader.GetBoolean(myreader.GetOrdinal("Swappable"))
                        Pawns(inx).Blockade = myreader.GetBoolean(myreader.GetOrdinal("Blockade"))
                        Pawns(inx).EnteredTheHouseOfHappiness = myreader.GetBoolean(myreader.GetOrdinal("EnteredTheHouseOfHappiness"))
                        Pawns(inx).Finished = myreader.GetBoolean(myreader.GetOrdinal("Finished"))

                    End If
                End If
            Loop
            mycmd.Dispose()
            myreader.Close()
            myreader.Dispose()
        Catch ex As Exception
            IsSucces = False
            If Debugrun Then WriteLog("[Get_Pawns] error: " & ex.Message)
            MsgBox("[Get_Pawns] error: " & ex.Message, vbExclamation, "Senet says:")
        End Try
        Return (IsSucces)
    End Function

    ''' <summary>
    ''' Same pattern as Get_Pawns for players: INX selects the PlayerSequence entry, and the alias,
    ''' player type, color and first dice throw are copied into it. Returns False when no usable row
    ''' is read or any step fails.
    ''' </summary>
    Public Function Get_player(MySQL As String) As Boolean
        Get_player = False
        Dim IsSucces As Boolean = False
        Dim id As Integer
        Try
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
            mycmd.CommandText = MySQL
            Dim myreader As SQLite.SQLiteDataReader = mycmd.ExecuteReader
            Do While myreader.Read()
                If myreader.HasRows Then
                    If Not IsDBNull(myreader.Item(0)) = True Then
                        IsSucces = True
                        id = myreader.GetInt32(myreader.GetOrdinal("INX"))
                        PlayerSequence(id).myAlias = myreader.GetString(myreader.GetOrdinal("MyAlias"))
                        PlayerSequence(id).myTypeOfPlayer = myreader.GetString(myreader.GetOrdinal("myTypeOfPlayer"))
                        PlayerSequence(id).myColor = myreader.GetString(myreader.GetOrdinal("myColor"))
                        PlayerSequence(id).FirstDiceThrow = myreader.GetInt32(myreader.GetOrdinal("FirstDiceThrow"))

                    End If
                End If
            Loop
            mycmd.Dispose()
            myreader.Close()
            myreader.Dispose()
        Catch ex As Exception
            IsSucces = False
            If Debugrun Then WriteLog("[Get_player] error  " & ex.Message)
            MsgBox("[Get_player] error " & ex.Message, vbExclamation, "Senet says:")
        End Try
        Return (IsSucces)
    End Function

    ''' <summary>
    ''' Reads only the first row of the query into SaveGameArray(0) and always returns that entry.
    ''' When there is no row, the first column is null, or an error occurs, the entry keeps its
    ''' previous contents and Succes is False. Callers must check Succes before using the returned
    ''' record.
    ''' </summary>
    Public Function Get_SaveGames(ByVal MySQL As String, ByRef Succes As Boolean) As SavegamesRecord
        Try
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
            mycmd.CommandText = MySQL
            Dim myreader As SQLite.SQLiteDataReader = mycmd.ExecuteReader
            ' The result of Read is ignored; HasRows alone decides whether the row is used.
            myreader.Read()
            If myreader.HasRows = True Then
                If Not IsDBNull(myreader.Item(0)) = True Then
                    Succes = True
                    SaveGameArray(0).ID = myreader.GetInt32(myreader.GetOrdinal("ID"))
                    SaveGameArray(0).GAMESTAGE = myreader.GetString(myreader.GetOrdinal("GAMESTAGE"))
                    SaveGameArray(0).CURRENT_PLAYER = myreader.GetInt32(myreader.GetOrdinal("CURRENT_PLAYER"))
                    SaveGameArray(0).TXT_INFO = myreader.GetString(myreader.GetOrdinal("TXT_INFO"))
                    SaveGameArray(0).DESCRIPTION = myreader.GetString(myreader.GetOrdinal("DESCRIPTION"))
                    SaveGameArray(0).Score = myreader.GetInt32(myreader.GetOrdinal("Score"))
                    SaveGameArray(0).SpinnerState = myreader.GetBoolean(myreader.GetOrdinal("SpinnerState"))
                Else
                    Succes = False
                End If
            Else
                Succes = False
            End If
            mycmd.Dispose()
            myreader.Close()
            myreader.Dispose()
        Catch ex As Exception
            Succes = False
            If Debugrun Then WriteLog("[Get_SaveGames] error: " & ex.Message)
            MsgBox("[Get_SaveGames] error: " & ex.Message, vbExclamation, "Backgammon says:")
        End Try
        Return (SaveGameArray(0))
    End Function

    ''' <summary>
    ''' Inserts one Pawns row per array entry, with INX equal to the index and GME_ID equal to ID.
    ''' Locations are stored by control Name, so Get_Pawns can find the same PictureBox again. The
    ''' flags are written as 0 or 1 literals. Returns True only after every pawn is inserted; a
    ''' failure partway leaves the earlier rows in place.
    ''' </summary>
    Public Function WritePawns(ByRef ID As Integer) As Boolean
        WritePawns = False
        Dim IsSucces As Boolean = False
        Dim lastindex As Integer
        Dim Q_MySQL As String
        Dim MySQL As String
        Dim MyParms As String
        Dim mycmd As SQLite.SQLiteCommand
        Dim MyIsSwappable, amBlockade As String
        Dim AmEnteredTheHouseOfHappiness As String
        Dim AmAbleToMove As String
        Dim AmFinished As String
        Dim varDestination As String
        Dim i As Integer
        Try

            If Connect.State = ConnectionState.Closed Then Connect.Open()
            mycmd = Connect.CreateCommand

            MySQL = "insert into Pawns (INX , GME_ID ,MyCurrentLocation ,MyBaseLocation, MyFinishLocation, MyDestination , " _
                & "MyColor, CanMove, Swappable, Blockade, EnteredTheHouseOfHappiness, Finished ) VALUES ("
            AmEnteredTheHouseOfHappiness = "0"
            AmAbleToMove = "0"
            AmFinished = "0"
            MyIsSwappable = "0"
            amBlockade = "0"
            varDestination = ""

            lastindex = Pawns.Length - 1
            For i = 0 To lastindex
                '___ set some defaults
                MyIsSwappable = "0"
                amBlockade = "0"
                AmEnteredTheHouseOfHappiness = "0"
                AmAbleToMove = "0"
                AmFinished = "0"

                If Pawns(i).Swappable = True Then
                    MyIsSwappable = "1"
                End If
                If Pawns(i).Blockade = True Then
                    amBlockade = "1"
                End If
                If Pawns(i).EnteredTheHouseOfHappiness = True Then
                    AmEnteredTheHouseOfHappiness = "1"
                End If
                If Pawns(i).CanMove = True Then
                    AmAbleToMove = "1"
                End If
                If Pawns(i).Finished = True Then
                    AmFinished = "1"
                End If
                If Pawns(i).Destination Is Nothing Then
                    varDestination = "''"
                Else
                    varDestination = Pawns(i).Destination.Name
                End If
                ' Builds the values in column order. For example, pawn 3 of game 7 that can move
                ' and has no other flag set ends with ...,'color',1,0,0,0,0);. The location
                ' properties must not be Nothing here, or reading .Name raises an error and the
                ' save stops.
                MyParms = i & "," & ID & ",'" & Pawns(i).MyCurrentLocation.Name & "','" & Pawns(i).MyBaseLocation.Name & "','" _
                    & Pawns(i).MyFinishLocation.Name & "','" & varDestination & "','" & Pawns(i).MyColor & "'," & AmAbleToMove _
                    & "," & MyIsSwappable & "," & amBlockade & "," & AmEnteredTheHouseOfHappiness & "," & AmFinished & ");"
                Q_MySQL = MySQL & MyParms
                If Debugrun Then WriteLog(Q_MySQL)
                mycmd.CommandText = Q_MySQL
                mycmd.ExecuteNonQuery()

            Next

            mycmd.Dispose()
            IsSucces = True
        Catch ex As Exception
            MsgBox("[WritePawns] error: " & ex.Message, vbExclamation, "Senet says:")
        End Try
        Return (IsSucces)
    End Function

    ''' <summary>
    ''' Inserts one Player row per PlayerSequence entry. The numbers are placed in the SQL text, and
    ''' the three text fields are bound as parameters. Returns True only when every row was
    ''' inserted.
    ''' </summary>
    Public Function WritePlayer(ByRef ID As Integer) As Boolean
        WritePlayer = False
        Dim IsSucces As Boolean = False
        Dim lastindex As Integer
        Dim Q_MySQL As String
        Dim MySQL As String
        Dim MyParms As String
        Dim mycmd As SQLite.SQLiteCommand
        Dim i As Integer
        Try

            If Connect.State = ConnectionState.Closed Then Connect.Open()
            mycmd = Connect.CreateCommand

            MySQL = "insert into Player (INX , GME_ID ,FirstDiceThrow ,myAlias ,myTypeOfPlayer ,myColor) " _
                & " VALUES ("

            lastindex = PlayerSequence.Length - 1
            For i = 0 To lastindex

                MyParms = i & "," & ID & "," & PlayerSequence(i).FirstDiceThrow & ",@myAlias,@myTypeOfPlayer,@myColor);"
                Q_MySQL = MySQL & MyParms
                mycmd.CommandText = Q_MySQL
                ' The same command is reused for each player, so its parameters are cleared before
                ' the next three are added. Without this, earlier bindings would stay in the
                ' collection.
                mycmd.Parameters.Clear()
                ' Appending an empty string turns a Nothing field into an empty string, so an
                ' empty text value is stored instead of a null.
                mycmd.Parameters.AddWithValue("@myAlias", PlayerSequence(i).myAlias & "")
                mycmd.Parameters.AddWithValue("@myTypeOfPlayer", PlayerSequence(i).myTypeOfPlayer & "")
                mycmd.Parameters.AddWithValue("@myColor", PlayerSequence(i).myColor & "")
                mycmd.ExecuteNonQuery()

            Next

            mycmd.Dispose()
            IsSucces = True
        Catch ex As Exception
            MsgBox("[WritePlayer] error: " & ex.Message, vbExclamation, "Senet says:")
        End Try
        Return (IsSucces)
    End Function

    ''' <summary>
    ''' Inserts the SaveGames header row for game ID. It holds the current time, GameStage,
    ''' CurrentPlayer and Score, the info box text, the caller's description, and whether the turn
    ''' is waiting for a spin. The free-text fields are bound as parameters.
    ''' </summary>
    Public Function WriteToSaveGames(ByRef ID As Integer, ByRef Description As String) As Boolean

        WriteToSaveGames = False
        Dim IsSuccess As Boolean = False
        Dim My_SpinnerState As String
        Dim timestamp As String
        ' The year-month-day, 24-hour format sorts in time order when compared as text.
        timestamp = Now.ToString("yyyy-MM-dd HH:mm:ss")
        My_SpinnerState = "0"
        ' Whether the turn waits for a spin, the state in which the spinner button is enabled, is
        ' stored as 0 or 1 and read back as SpinnerState. The button itself reads as disabled while
        ' the modal save dialog is open under Mono.
        If Waiting4Dice = True Then
            My_SpinnerState = "1"
        End If
        Try
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
            Dim MySQL As String = "insert into SaveGames (ID, TIMESTAMP, GAMESTAGE,CURRENT_PLAYER,TXT_INFO,DESCRIPTION,Score,SpinnerState)" _
            & " VALUES (" & ID & ",'" & timestamp & "','" & GameStage & "'," & CurrentPlayer & "," _
            & "@txt_info,@description," & Score & "," & My_SpinnerState & ");"
            mycmd.CommandText = MySQL
            mycmd.Parameters.AddWithValue("@txt_info", MainFrm.txt_info.Text & "")
            mycmd.Parameters.AddWithValue("@description", Description & "")
            mycmd.ExecuteNonQuery()
            mycmd.Dispose()
            IsSuccess = True
        Catch ex As Exception
            MsgBox("[WriteToSaveGames] error: " & ex.Message, vbExclamation, "Senet-Ur says:")
        End Try
        Return (IsSuccess)
    End Function

    ''' <summary>
    ''' Deletes the SaveGames row whose ID is in the Savegame form's game ID box. Rows in the other
    ''' tables that carry the same ID are left unchanged. CInt runs outside the Try block, so text
    ''' that is not a number raises an error to the caller.
    ''' </summary>
    Public Sub doRollBack()
        Dim GameID As Integer = CInt(Savegame.txt_game_id.Text)
        Try
            ' As in RemoveSaveGame, an open connection is closed first, so the delete runs on a
            ' newly opened connection.
            If Connect.State = ConnectionState.Open Then Connect.Close()

            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
            Dim MySQL As String = "delete from SaveGames where ID =" & CStr(GameID)
            mycmd.CommandText = MySQL
            mycmd.ExecuteNonQuery()
            mycmd.Dispose()
        Catch ex As Exception
            MsgBox("[doRollBack] error " & ex.Message, vbExclamation, "Senet Ur says:")
        End Try
    End Sub

    ''' <summary>
    ''' Hands out the next game ID as the largest stored NEXTVAL plus 1, or 1 when the table is
    ''' empty or holds only null. It then stores the new value and deletes smaller ones, which
    ''' leaves a single row. Example: a maximum of 41 returns 42, inserts 42 and removes 41 and
    ''' below. Returns -1 on any failure.
    ''' </summary>
    Public Function GME_SEQ1_NEXTVAL() As Integer
        Dim LastVal As Integer = -1
        Dim ResultVal As Integer = -1
        Try
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand

            mycmd.CommandText = "select max(NEXTVAL) from GME_SEQ1"
            Dim myreader As SQLite.SQLiteDataReader = mycmd.ExecuteReader
            myreader.Read()
            If myreader.HasRows = True Then
                If Not IsDBNull(myreader.Item(0)) = True Then
                    LastVal = CInt(myreader.Item(0))
                Else
                    LastVal = 0
                End If
            Else
                LastVal = 0
            End If
            ResultVal = LastVal + 1

            ' The reader is closed before the same command is given the insert text.
            myreader.Close()
            mycmd.CommandText = "insert into GME_SEQ1 (NEXTVAL) values (" & ResultVal & ");"
            mycmd.ExecuteNonQuery()

            myreader.Close()
            myreader.Dispose()

            ' The connection is closed and reopened between the insert and the delete. It is
            ' closed again at the end, unlike the other routines here, which leave it open.
            Connect.Close()

            If Connect.State = ConnectionState.Closed Then Connect.Open()

            ' Deleting only values below ResultVal keeps the row just inserted.
            mycmd.CommandText = "delete from GME_SEQ1 where NEXTVAL < " & ResultVal & ";"
            mycmd.ExecuteNonQuery()
            mycmd.Dispose()

            If Connect.State = ConnectionState.Open Then Connect.Close()
        Catch ex As Exception
            MsgBox("[GME_SEQ1_NEXTVAL] error: " & ex.Message, vbExclamation, "Senet says:")
            ResultVal = -1
        End Try
        Return ResultVal
    End Function

    ''' <summary>
    ''' Runs any caller-supplied non-query and returns True if it raised no exception. Unlike
    ''' RemoveSaveGame, it reuses an already open connection instead of reopening it.
    ''' </summary>
    Public Function ExecuteSQL(SQLCmd As String) As Boolean

        ExecuteSQL = False
        Dim IsSucces As Boolean = False
        Try
            If Connect.State = ConnectionState.Closed Then Connect.Open()
            Dim mycmd As SQLite.SQLiteCommand = Connect.CreateCommand
            mycmd.CommandText = SQLCmd
            mycmd.ExecuteNonQuery()
            mycmd.Dispose()

            IsSucces = True
        Catch ex As Exception
            If Debugrun Then WriteLog("[ExecuteSQL] error: " & ex.Message)
            MsgBox("[ExecuteSQL] error: " & ex.Message, vbExclamation, "Fox and Geese says:")
        End Try
        Return (IsSucces)

    End Function


End Module
