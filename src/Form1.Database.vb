' Saves the puzzle board held in the NPinfo array to an OLE DB database and reads it back. Each
' game has one GAMEID header row. In NPINFO it has one row per cell for each MARK slot, with the
' per-cell child flags and marks packed into 25-character digit strings. DataWrite or
' DataWriteConnect creates a game with identical MARK 0 and MARK 4 copies. DataUpDate overwrites
' one slot and updates the header counters, and DataLoad reads a slot back and rebuilds the
' display bounds and child rectangles. Grid size comes from gGetPuzzl_GameMode; loading, saving
' and deleting act on the TIME_ID in gGetPuzzl_ID.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills NPinfo from the current game's NPINFO rows in the slot chosen by LoadTypeCheck, then
    ''' derives the overall display rectangle and every child rectangle before calling TableCopy.
    ''' Cells with no row in that slot keep their panel fields as TblSet_BaseClear left them.
    ''' </summary>
    Public Sub DataLoad()
        Dim iNo As Integer
        '-----------------
        Dim i6 As Integer
        Dim SqlTxt As String

        Dim i5 As Integer

        Dim tblMax As Integer
        Dim childMax As Integer

        Dim Datareader As OleDbDataReader
        Dim Command As OleDbCommand


        ' 読み込み形式を確認
        Dim LoadType As Integer = LoadTypeCheck()
        ' A result of 0 means no load option is selected; nothing is cleared or read in that case.
        If LoadType = 0 Then
            MessageBox.Show("読み込み形式が選択されていません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        '-----------------
        i6 = 0
        iNo = 0
        '-----------------
        tblMax = 0
        i5 = 0
        Dim Str1 As String = Nothing
        Dim Str2 As String = Nothing
        SqlTxt = Nothing

        Dim dCon As New OleDbConnection(gOleConText)
        Command = dCon.CreateCommand()

        ' tblMax is the number of NPinfo cells processed after reading and childMax the number of
        ' children per cell. Both Connect modes use the 625-cell table with 9 children, and an
        ' unrecognised mode leaves both at 0 so the later loops do nothing.
        childMax = 0
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                tblMax = 81
                childMax = 9
            Case cQ16x16, cQ16x16Diagonal : tblMax = 256 : childMax = 16
            Case cQ25x25 : tblMax = 625 : childMax = 25
            Case cQ9x9Connect4, cQ9x9Connect5 : tblMax = 625 : childMax = 9
        End Select


        ' 読み込み形式判別
        Select Case LoadType
            ' Load types 1 to 6 map to MARK 0 to 5, one less than the type, e.g. type 3 reads MARK
            ' = 2.
            Case 1 : Str1 = "MARK = 0 "
            Case 2 : Str1 = "MARK = 1 "
            Case 3 : Str1 = "MARK = 2 "
            Case 4 : Str1 = "MARK = 3 "
            Case 5 : Str1 = "MARK = 4 "
            Case 6 : Str1 = "MARK = 5 "
        End Select

        TblSet_BaseClear()
        ' The bounds start inverted (minimum 9999, maximum 0) so the first row read replaces both
        ' ends.
        gDispX1 = 9999
        gDispX2 = 0
        gDispY1 = 9999
        gDispY2 = 0
        '----------
        SqlTxt = "select * from NPINFO "
        ' Str1 holds the MARK filter here; it is reused below for the ChildFLG text, which does
        ' not affect the query because SqlTxt is already built.
        SqlTxt = SqlTxt & "where (TIME_ID ='" & gGetPuzzl_ID & "' and " & Str1 & " ) "
        dCon.Open()
        Command.CommandText = SqlTxt
        Datareader = Command.ExecuteReader()
        Do While Datareader.Read = True
            ' TBLNO is the 1-based cell number used directly as the NPinfo subscript, so each row
            ' overwrites exactly the cell it names.
            iNo = CType(Datareader("TBLNO"), Integer)
            ' Only a PanelLock value of 1 locks the panel; any other value unlocks it.
            If Datareader("PanelLock") = 1 Then
                NPinfo(iNo).PnlLock = True
            Else
                NPinfo(iNo).PnlLock = False
            End If

            NPinfo(iNo).PanelNo = CType(Datareader("PanelNo"), Integer)
            NPinfo(iNo).PanelGroup = CType(Datareader("PanelGroup"), Integer)
            NPinfo(iNo).PanelBackColor = CType(Datareader("PanelBackColor"), Integer)
            NPinfo(iNo).PanelPositionX = CType(Datareader("PanelPositionX"), Integer)
            NPinfo(iNo).PanelPositionY = CType(Datareader("PanelPositionY"), Integer)
            NPinfo(iNo).DiagGroup = CType(Datareader("DiagGroup"), Integer)

            NPinfo(iNo).ShowX = CType(Datareader("ShowX"), Integer)
            NPinfo(iNo).ShowY = CType(Datareader("ShowY"), Integer)
            NPinfo(iNo).ShowWidth = CType(Datareader("ShowWidth"), Integer)
            NPinfo(iNo).ShowHeight = CType(Datareader("ShowHeight"), Integer)

            ' A running minimum and maximum over every row gives the bounding box of all loaded
            ' cells, e.g. cells at ShowX 10 and 50, both 30 wide, give gDispX1 = 10 and gDispX2 =
            ' 80.
            If NPinfo(iNo).ShowX < gDispX1 Then
                gDispX1 = NPinfo(iNo).ShowX
            End If

            If NPinfo(iNo).ShowX + NPinfo(iNo).ShowWidth > gDispX2 Then
                gDispX2 = NPinfo(iNo).ShowX + NPinfo(iNo).ShowWidth
            End If

            If NPinfo(iNo).ShowY < gDispY1 Then
                gDispY1 = NPinfo(iNo).ShowY
            End If

            If NPinfo(iNo).ShowY + NPinfo(iNo).ShowHeight > gDispY2 Then
                gDispY2 = NPinfo(iNo).ShowY + NPinfo(iNo).ShowHeight
            End If


            ' ChildFLG and ChildMark are the packed strings written by the save methods, one
            ' character per child starting at position 1.
            Str1 = CStr(Datareader("ChildFLG"))
            Str2 = CStr(Datareader("ChildMark"))
            For i6 = 1 To childMax
                ' Only a "0" hides a child; any other character shows it, as does the empty string
                ' Mid returns when i6 is past the end of a shorter string.
                If Mid(Str1, i6, 1) = "0" Then
                    NPinfo(iNo).Childinfo(i6).ShowFLG = False
                Else
                    NPinfo(iNo).Childinfo(i6).ShowFLG = True

                End If
            Next i6

            For i6 = 1 To childMax
                ' Each mark character is converted to its digit, e.g. "2" gives MarkCheck 2; the
                ' save side writes only 0, 1 or 2.
                NPinfo(iNo).Childinfo(i6).MarkCheck = CType(Mid(Str2, i6, 1), Integer)
            Next i6


        Loop
        Datareader.Close()
        dCon.Close()

        ' The loop below reads ReadChildInfo entries 1 to childMax as offsets relative to a cell,
        ' after this call with the same childMax.
        ReadCoordinate_ChildXY(childMax)

        ' Every cell up to tblMax, loaded or not, gets child rectangles placed relative to its own
        ' ShowX and ShowY, e.g. a child offset of 5 in a cell at ShowX 100 lands at 105; width and
        ' height are copied unchanged.
        For i5 = 1 To tblMax

            For i6 = 1 To childMax
                NPinfo(i5).Childinfo(i6).ShowX = ReadChildInfo(i6).ShowX + NPinfo(i5).ShowX
                NPinfo(i5).Childinfo(i6).ShowY = ReadChildInfo(i6).ShowY + NPinfo(i5).ShowY
                NPinfo(i5).Childinfo(i6).ShowWidth = ReadChildInfo(i6).ShowWidth
                NPinfo(i5).Childinfo(i6).ShowHeight = ReadChildInfo(i6).ShowHeight
            Next i6

        Next i5

        TableCopy()
    End Sub

    ''' <summary>
    ''' Writes the current NPinfo board into one MARK slot of the current game, replacing that
    ''' slot's rows, then records the save in GAMEID. With compFLG True the board goes to the
    ''' completion slot MARK 5 and the game's other save slots are removed; otherwise the slot comes
    ''' from SaveTypeCheck.
    ''' </summary>
    Public Sub DataUpDate(ByVal compFLG As Boolean)
        Dim iNo As Integer
        '-----------------
        Dim TempUpdate As Integer
        Dim SqlTxt As String
        '-----------------
        Dim i6 As Integer
        Dim SaveMark As Integer

        SaveMark = 0
        If compFLG = True Then
            SaveMark = 5
        Else
            SaveMark = SaveTypeCheck() ' 保存形式取得

        End If

        ' This case arises only from SaveTypeCheck returning 0, since compFLG True forces 5.
        If SaveMark = 0 Then
            MessageBox.Show("保存形式が選択されていません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        '-----------------
        iNo = 0
        '-----------------
        i6 = 0
        Dim tblMax As Integer = 0
        Dim childMax As Integer
        Dim npKey As String = Nothing
        Dim GetModeStr As String = Nothing
        Dim StateModeStr As String = Nothing
        Dim Str1 As String = Nothing
        Dim Str2 As String = Nothing
        Dim TempSave As Integer = 0
        SqlTxt = Nothing

        Dim dCon As New OleDbConnection(gOleConText)
        Dim Command As OleDbCommand
        Command = dCon.CreateCommand()

        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                tblMax = 81
                childMax = 9
            Case cQ16x16, cQ16x16Diagonal : tblMax = 256 : childMax = 16
            Case cQ25x25 : tblMax = 625 : childMax = 25
            Case cQ9x9Connect4, cQ9x9Connect5 : tblMax = 625 : childMax = 9
        End Select

        ' Save types 1 to 4 map to MARK 0 to 3 and completion to MARK 5, so MARK 4, the copy
        ' written at creation, is never chosen here. StateModeStr is the same MARK as two digits
        ' for the row key.
        Select Case SaveMark
            Case 1
                GetModeStr = "MARK = 0 "
                StateModeStr = "00"
                TempSave = 0
            Case 2
                GetModeStr = "MARK = 1 "
                StateModeStr = "01"
                TempSave = 1

            Case 3
                GetModeStr = "MARK = 2 "
                StateModeStr = "02"
                TempSave = 2
            Case 4
                GetModeStr = "MARK = 3 "
                StateModeStr = "03"
                TempSave = 3
            Case 5
                GetModeStr = "MARK = 5 "
                StateModeStr = "05"
                TempSave = 5
        End Select

        dCon.Open()
        ' Deleting the slot first means the inserts below replace it rather than adding a second
        ' row for the same cell and slot.
        SqlTxt = "delete from NPINFO where TIME_ID ='" & gGetPuzzl_ID & "'  and " & GetModeStr
        Command.CommandText = SqlTxt
        Command.ExecuteNonQuery()
        Dim writeFLG As Boolean = False


        '-----------------
        For iNo = 1 To tblMax
            writeFLG = True
            ' In Connect modes only cells with a nonzero DiagGroup are stored, matching how
            ' DataWriteConnect created the game; other modes write all tblMax cells.
            If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then

                writeFLG = False
                If NPinfo(iNo).DiagGroup <> 0 Then

                    writeFLG = True
                End If
            End If

            If writeFLG = True Then
                ' The key joins the game ID, the cell number padded to three digits and the
                ' two-digit slot, e.g. cell 7 in save type 3 ends in 00702, so each cell and slot
                ' gets its own key.
                npKey = gGetPuzzl_ID & Format(iNo, "D3") & StateModeStr
                ' Values are positional with no column list, so their order must follow the NPINFO
                ' column order: key, TIME_ID, MARK, TBLNO, PanelLock, the panel fields, the Show
                ' rectangle, ChildFLG and ChildMark.
                SqlTxt = "INSERT INTO NPINFO VALUES ("
                SqlTxt = SqlTxt & npKey & ","
                SqlTxt = SqlTxt & "'" & gGetPuzzl_ID & "', " & TempSave & " ,"
                SqlTxt = SqlTxt & iNo & ", "
                If NPinfo(iNo).PnlLock = True Then
                    SqlTxt = SqlTxt & " 1,"
                Else
                    SqlTxt = SqlTxt & " 0,"
                End If
                SqlTxt = SqlTxt & NPinfo(iNo).PanelNo & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).PanelGroup & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).PanelBackColor & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).PanelPositionX & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).PanelPositionY & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).DiagGroup & " ,"


                SqlTxt = SqlTxt & NPinfo(iNo).ShowX & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).ShowY & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).ShowWidth & " ,"
                SqlTxt = SqlTxt & NPinfo(iNo).ShowHeight & " ,"

                ' Both strings are always 25 characters, the largest childMax value; positions past
                ' childMax stay "0".
                Str1 = StrDup(25, "0")
                Str2 = StrDup(25, "0")
                For i6 = 1 To childMax
                    If NPinfo(iNo).Childinfo(i6).ShowFLG = True Then
                        Mid(Str1, i6, 1) = "1"
                    End If
                Next i6

                ' MarkCheck values 1 and 2 are written as their digit; any other value stays "0"
                ' and loads back as 0.
                For i6 = 1 To childMax
                    If NPinfo(iNo).Childinfo(i6).MarkCheck = 1 Then
                        Mid(Str2, i6, 1) = "1"
                    End If
                    If NPinfo(iNo).Childinfo(i6).MarkCheck = 2 Then
                        Mid(Str2, i6, 1) = "2"
                    End If

                Next i6

                SqlTxt = SqlTxt & "'" & Str1 & "' ,"
                SqlTxt = SqlTxt & "'" & Str2 & "' )"

                Command.CommandText = SqlTxt
                Command.ExecuteNonQuery()

            End If
        Next iNo
        '-----------------

        TempUpdate = PanelCount()
        ' PanelCount's result goes into the slot's GAMEID column; a count of 0 is raised to 1 so a
        ' saved slot never holds 0, the value new games and the completion reset write.
        If TempUpdate = 0 Then
            TempUpdate = 1
        End If

        SqlTxt = "UPDATE GAMEID SET "
        ' Each save slot updates its own GAMEID column and enables the matching load option; the
        ' completion slot only sets CMP_FLG.
        Select Case SaveMark
            Case 1
                SqlTxt = SqlTxt & "TEMP = " & TempUpdate
                Me.rbtLoadLast.Enabled = True
            Case 2
                SqlTxt = SqlTxt & "MARK_1 = " & TempUpdate
                Me.rbtLoadMark1.Enabled = True
            Case 3
                SqlTxt = SqlTxt & "MARK_2 = " & TempUpdate
                Me.rbtLoadMark2.Enabled = True
            Case 4
                SqlTxt = SqlTxt & "MARK_3 = " & TempUpdate
                Me.rbtLoadMark3.Enabled = True
            Case 5
                SqlTxt = SqlTxt & "CMP_FLG = 1 "
        End Select
        SqlTxt = SqlTxt & " WHERE  TIME_ID ='" & gGetPuzzl_ID & "' "
        Command.CommandText = SqlTxt
        Command.ExecuteNonQuery()
        ' コンプリート データ書き込み　LOAD　一覧から消す
        If SaveMark = 5 Then
            ' After a completion save, slots MARK 0 to 3 are removed and their GAMEID counters
            ' zeroed, while the MARK 4 and MARK 5 rows stay.
            SqlTxt = "delete from NPINFO where TIME_ID ='" & gGetPuzzl_ID & "'  and MARK = 0 "
            Command.CommandText = SqlTxt
            Command.ExecuteNonQuery()
            SqlTxt = "delete from NPINFO where TIME_ID ='" & gGetPuzzl_ID & "'  and MARK = 1 "
            Command.CommandText = SqlTxt
            Command.ExecuteNonQuery()
            SqlTxt = "delete from NPINFO where TIME_ID ='" & gGetPuzzl_ID & "'  and MARK = 2 "
            Command.CommandText = SqlTxt
            Command.ExecuteNonQuery()
            SqlTxt = "delete from NPINFO where TIME_ID ='" & gGetPuzzl_ID & "'  and MARK = 3 "
            Command.CommandText = SqlTxt
            Command.ExecuteNonQuery()

            SqlTxt = "UPDATE GAMEID SET TEMP = 0 ,MARK_1 = 0,MARK_2 =0,MARK_3 =0"
            SqlTxt = SqlTxt & " WHERE  TIME_ID ='" & gGetPuzzl_ID & "' "
            Command.CommandText = SqlTxt
            Command.ExecuteNonQuery()

        End If
        dCon.Close()

    End Sub

    ''' <summary>
    ''' Creates a new Connect-mode game: one GAMEID row keyed by the current time and, for each of
    ''' the 625 cells with a nonzero DiagGroup, two NPINFO rows in slots MARK 0 and MARK 4.
    ''' </summary>
    Public Sub DataWriteConnect()
        Dim Str1 As String = Nothing
        Dim Str2 As String = Nothing
        Dim npKey As String = Nothing
        Dim sql As String = Nothing
        Dim savedate As Date = Date.Now
        ' The 12-character yyMMddHHmmss timestamp becomes the new TIME_ID and the fallback title.
        Dim savetime As String = savedate.ToString("yyMMddHHmmss")
        Dim i9 As Integer = 0
        Dim iNo As Integer = 0
        Dim dCon As New OleDbConnection(gOleConText)
        Dim WriteText As String = Nothing
        Dim Command As OleDbCommand
        Command = dCon.CreateCommand()
        Str1 = Nothing
        Str2 = Nothing

        ' A blank title box falls back to the timestamp as the game name.
        If Trim(Me.txtModaiNameCopy.Text) <> "" Then
            WriteText = Trim(Me.txtModaiNameCopy.Text)
        Else

            WriteText = savetime
        End If
        sql = "INSERT INTO GAMEID VALUES ("
        ' Only the name goes through a parameter; OLE DB binds "?" markers by position, so the
        ' name given to AddWithValue plays no part in matching.
        sql = sql & "'" & savetime & "',?,"
        sql = sql & "0," & gGetPuzzl_GameMode & ",0,0,0,0,0,0 )"

        Command.CommandText = sql
        Command.Parameters.AddWithValue("@WriteText", WriteText)


        dCon.Open()
        Command.ExecuteNonQuery()
        ' Parameters are cleared because the same command object then runs the cell inserts, which
        ' have no markers.
        Command.Parameters.Clear()
        For iNo = 1 To 625
            If NPinfo(iNo).DiagGroup <> 0 Then
                npKey = savetime & Format(iNo, "D3") & "00"
                sql = "INSERT INTO NPINFO VALUES ("
                sql = sql & npKey & ","
                sql = sql & "'" & savetime & "', 0,"
                sql = sql & iNo & ", "
                ' A cell with a nonzero PanelNo is written as locked and a cell with PanelNo 0 as
                ' unlocked.
                If NPinfo(iNo).PanelNo <> 0 Then
                    sql = sql & " 1,"
                Else
                    sql = sql & " 0,"
                End If
                sql = sql & NPinfo(iNo).PanelNo & " ,"
                sql = sql & NPinfo(iNo).PanelGroup & " ,"
                sql = sql & NPinfo(iNo).PanelBackColor & " ,"
                sql = sql & NPinfo(iNo).PanelPositionX & " ,"
                sql = sql & NPinfo(iNo).PanelPositionY & " ,"
                sql = sql & NPinfo(iNo).DiagGroup & " ,"

                sql = sql & NPinfo(iNo).ShowX & " ,"
                sql = sql & NPinfo(iNo).ShowY & " ,"
                sql = sql & NPinfo(iNo).ShowWidth & " ,"
                sql = sql & NPinfo(iNo).ShowHeight & " ,"

                ' Only the first 9 child flags are packed, the Connect-mode child count; ChildMark
                ' stays all zeros because a new game has no marks.
                Str1 = StrDup(25, "0")
                Str2 = StrDup(25, "0")
                For i9 = 1 To 9
                    If NPinfo(iNo).Childinfo(i9).ShowFLG = True Then
                        Mid(Str1, i9, 1) = "1"
                    End If
                Next i9

                sql = sql & "'" & Str1 & "' ,"
                sql = sql & "'" & Str2 & "' )"

                Command.CommandText = sql
                Command.ExecuteNonQuery()
                '----------------------------------------------

                npKey = savetime & Format(iNo, "D3") & "04"
                ' The MARK 4 row reuses the strings built for the MARK 0 row, so both copies
                ' differ only in key and MARK.
                sql = "INSERT INTO NPINFO VALUES ("
                sql = sql & npKey & ","
                sql = sql & "'" & savetime & "', 4,"
                sql = sql & iNo & ",  "
                If NPinfo(iNo).PanelNo <> 0 Then
                    sql = sql & " 1,"
                Else
                    sql = sql & " 0,"
                End If
                sql = sql & NPinfo(iNo).PanelNo & " ,"
                sql = sql & NPinfo(iNo).PanelGroup & " ,"
                sql = sql & NPinfo(iNo).PanelBackColor & " ,"
                sql = sql & NPinfo(iNo).PanelPositionX & " ,"
                sql = sql & NPinfo(iNo).PanelPositionY & " ,"
                sql = sql & NPinfo(iNo).DiagGroup & " ,"

                sql = sql & NPinfo(iNo).ShowX & " ,"
                sql = sql & NPinfo(iNo).ShowY & " ,"
                sql = sql & NPinfo(iNo).ShowWidth & " ,"
                sql = sql & NPinfo(iNo).ShowHeight & " ,"

                sql = sql & "'" & Str1 & "' ,"
                sql = sql & "'" & Str2 & "' )"

                Command.CommandText = sql
                Command.ExecuteNonQuery()
            End If
        Next iNo

        dCon.Close()

    End Sub

    ''' <summary>
    ''' Creates a new game for modes 0 to 4, writing every cell of the childMax by childMax board twice,
    ''' as MARK 0 and MARK 4.
    ''' </summary>
    Public Sub DataWrite()

        ' Connect modes use their own writer, which stores only cells with a nonzero DiagGroup.
        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
            DataWriteConnect()
            Exit Sub
        End If

        Dim Str1 As String = Nothing
        Dim Str2 As String = Nothing
        Dim npKey As String = Nothing
        Dim sql As String = Nothing
        Dim savedate As Date = Date.Now
        Dim savetime As String = savedate.ToString("yyMMddHHmmss")
        Dim childMax As Integer = 0
        Dim i9 As Integer = 0
        Dim iNo As Integer = 0
        Dim dCon As New OleDbConnection(gOleConText)
        Dim WriteText As String = Nothing
        Dim Command As OleDbCommand
        Command = dCon.CreateCommand()
        Str1 = Nothing
        Str2 = Nothing

        If Trim(Me.txtModaiNameCopy.Text) <> "" Then
            WriteText = Trim(Me.txtModaiNameCopy.Text)
        Else

            WriteText = savetime
        End If


        ' For an unknown mode childMax stays 0, so the GAMEID row is still inserted but no cell rows
        ' are written.
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                childMax = 9
            Case cQ16x16, cQ16x16Diagonal
                childMax = 16
            Case cQ25x25
                childMax = 25
        End Select

        '  GameHeard DATA WRITE 
        sql = "INSERT INTO GAMEID VALUES ("
        ' Same header layout as DataWriteConnect: timestamp ID, parameterised name, then the game
        ' mode among zeros.
        sql = sql & "'" & savetime & "',?,"
        sql = sql & "0," & gGetPuzzl_GameMode & ",0,0,0,0,0,0 )"
        Command.CommandText = sql
        Command.Parameters.AddWithValue("@WriteText", WriteText)
        '---------
        dCon.Open()
        Command.ExecuteNonQuery()
        Command.Parameters.Clear()

        ' childMax squared gives the cell count, e.g. 9 gives 81 and 16 gives 256.
        For iNo = 1 To (childMax * childMax)

            ' D3 pads the cell number to three digits, so keys stay fixed width up to cell 625 of
            ' the 25x25 board, e.g. cell 7 gives 007.
            npKey = savetime & Format(iNo, "D3") & "00"
            sql = "INSERT INTO NPINFO VALUES ("
            sql = sql & npKey & ","
            sql = sql & "'" & savetime & "', 0,"
            sql = sql & iNo & ", "
            If NPinfo(iNo).PanelNo <> 0 Then
                sql = sql & " 1,"
            Else
                sql = sql & " 0,"
            End If
            sql = sql & NPinfo(iNo).PanelNo & " ,"
            sql = sql & NPinfo(iNo).PanelGroup & " ,"
            sql = sql & NPinfo(iNo).PanelBackColor & " ,"
            sql = sql & NPinfo(iNo).PanelPositionX & " ,"
            sql = sql & NPinfo(iNo).PanelPositionY & " ,"
            sql = sql & NPinfo(iNo).DiagGroup & " ,"

            sql = sql & NPinfo(iNo).ShowX & " ,"
            sql = sql & NPinfo(iNo).ShowY & " ,"
            sql = sql & NPinfo(iNo).ShowWidth & " ,"
            sql = sql & NPinfo(iNo).ShowHeight & " ,"

            ' Child flags 1 to childMax are packed; the remaining positions and the whole mark
            ' string stay "0".
            Str1 = StrDup(25, "0")
            Str2 = StrDup(25, "0")
            For i9 = 1 To childMax
                If NPinfo(iNo).Childinfo(i9).ShowFLG = True Then
                    Mid(Str1, i9, 1) = "1"
                End If
            Next i9

            sql = sql & "'" & Str1 & "' ,"
            sql = sql & "'" & Str2 & "' )"

            Command.CommandText = sql
            Command.ExecuteNonQuery()

            ' The second copy goes to MARK 4 with the same strings; DataUpDate never deletes this
            ' slot.
            npKey = savetime & Format(iNo, "D3") & "04"
            sql = "INSERT INTO NPINFO VALUES ("
            sql = sql & npKey & ","
            sql = sql & "'" & savetime & "', 4,"
            sql = sql & iNo & ",  "
            If NPinfo(iNo).PanelNo <> 0 Then
                sql = sql & " 1,"
            Else
                sql = sql & " 0,"
            End If
            sql = sql & NPinfo(iNo).PanelNo & " ,"
            sql = sql & NPinfo(iNo).PanelGroup & " ,"
            sql = sql & NPinfo(iNo).PanelBackColor & " ,"
            sql = sql & NPinfo(iNo).PanelPositionX & " ,"
            sql = sql & NPinfo(iNo).PanelPositionY & " ,"
            sql = sql & NPinfo(iNo).DiagGroup & " ,"

            sql = sql & NPinfo(iNo).ShowX & " ,"
            sql = sql & NPinfo(iNo).ShowY & " ,"
            sql = sql & NPinfo(iNo).ShowWidth & " ,"
            sql = sql & NPinfo(iNo).ShowHeight & " ,"

            sql = sql & "'" & Str1 & "' ,"
            sql = sql & "'" & Str2 & "' )"

            Command.CommandText = sql
            Command.ExecuteNonQuery()


        Next iNo

        dCon.Close()


    End Sub


    ''' <summary>
    ''' Removes the current game entirely: its GAMEID header first, then all its NPINFO rows in
    ''' every slot.
    ''' </summary>
    Public Sub DataDelete_All()
        Dim sql As String = Nothing
        Dim dCon As New OleDbConnection(gOleConText)
        Dim Command As OleDbCommand
        Command = dCon.CreateCommand()
        dCon.Open()
        sql = "delete from GAMEID where TIME_ID ='" & gGetPuzzl_ID & "' "
        Command.CommandText = sql
        Command.ExecuteNonQuery()

        sql = "delete from NPINFO where TIME_ID ='" & gGetPuzzl_ID & "' "
        Command.CommandText = sql
        Command.ExecuteNonQuery()
        dCon.Close()
    End Sub

    ''' <summary>
    ''' Removes all NPINFO rows of the current game in every slot but keeps its GAMEID header.
    ''' </summary>
    Public Sub DataDelete_NPINFO()
        Dim sql As String = Nothing
        Dim dCon As New OleDbConnection(gOleConText)
        Dim Command As OleDbCommand
        Command = dCon.CreateCommand()

        sql = "delete from NPINFO where TIME_ID ='" & gGetPuzzl_ID & "' "
        dCon.Open()
        Command.CommandText = sql
        Command.ExecuteNonQuery()
        dCon.Close()
    End Sub

    ''' <summary>
    ''' Removes the current game's rows from the CHILDINFO table; no other method here reads or
    ''' writes that table.
    ''' </summary>
    Public Sub DataDelete_ChildINFO()
        Dim sql As String = Nothing
        Dim dCon As New OleDbConnection(gOleConText)
        Dim Command As OleDbCommand
        Command = dCon.CreateCommand()

        sql = "delete from CHILDINFO where TIME_ID ='" & gGetPuzzl_ID & "' "
        dCon.Open()
        Command.CommandText = sql
        Command.ExecuteNonQuery()
        dCon.Close()
    End Sub

End Class
