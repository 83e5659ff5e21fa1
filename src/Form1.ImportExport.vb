Imports System.Data.OleDb
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "ConnectImportSet"
    ''' <summary>
    ''' Maps a line number and a set number within that line onto an NPinfo table number, for the
    ''' two connect layouts only. Nothing happens for PanelNo 0, for any other game mode, for a line
    ''' outside 1 to 21, or for a set number beyond that line's ranges.
    ''' </summary>
    Private Sub ImportSetConnect(lineNo As Integer, SetNo As Integer, PanelNo As Integer)
        ' A panel number of 0 returns before any lookup, so a "0" digit in an imported connect
        ' line leaves its table entry as it was.
        If PanelNo = 0 Then Exit Sub

        ' Each branch only adds a fixed offset to SetNo, and the If tests within a line never
        ' overlap, so a set number triggers at most one ImportSet call. The sets-below-10 blocks
        ' cover nine table numbers, the 10 to 12 blocks three, and the other blocks nine. A set
        ' number outside every range of its line falls through and is ignored.
        Select Case gGetPuzzl_GameMode
            Case Is = cQ9x9Connect4 '4つ並べ
                Select Case lineNo
                    Case 1
                        If SetNo < 10 Then
                            ImportSet(SetNo, PanelNo)
                        End If
                    Case 2
                        If SetNo < 10 Then
                            ImportSet(SetNo + 9, PanelNo)
                        End If
                    Case 3
                        If SetNo < 10 Then
                            ImportSet(SetNo + 18, PanelNo)
                        End If
                    Case 4
                        If SetNo < 10 Then
                            ImportSet(SetNo + 27, PanelNo)
                        End If
                    Case 5
                        If SetNo < 10 Then
                            ImportSet(SetNo + 36, PanelNo)
                        End If
                    Case 6
                        If SetNo < 10 Then
                            ImportSet(SetNo + 45, PanelNo)
                        End If
                    Case 7
                        If SetNo < 10 Then
                            ImportSet(SetNo + 100, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 48, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 188, PanelNo)
                        End If
                    Case 8
                        If SetNo < 10 Then
                            ImportSet(SetNo + 109, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 57, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 197, PanelNo)
                        End If
                    Case 9
                        If SetNo < 10 Then
                            ImportSet(SetNo + 118, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 66, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 206, PanelNo)
                        End If
                    Case 10
                        If SetNo < 10 Then
                            ImportSet(SetNo + 127, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 218, PanelNo)
                        End If
                    Case 11
                        If SetNo < 10 Then
                            ImportSet(SetNo + 136, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 227, PanelNo)
                        End If
                    Case 12
                        If SetNo < 10 Then
                            ImportSet(SetNo + 145, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 236, PanelNo)
                        End If
                    Case 13
                        If SetNo < 10 Then
                            ImportSet(SetNo + 154, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 294, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 242, PanelNo)
                        End If
                    Case 14
                        If SetNo < 10 Then
                            ImportSet(SetNo + 163, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 303, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 251, PanelNo)
                        End If
                    Case 15
                        If SetNo < 10 Then
                            ImportSet(SetNo + 172, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 312, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 260, PanelNo)
                        End If
                    Case 16
                        If SetNo < 10 Then
                            ImportSet(SetNo + 327, PanelNo)
                        End If
                    Case 17
                        If SetNo < 10 Then
                            ImportSet(SetNo + 336, PanelNo)
                        End If
                    Case 18
                        If SetNo < 10 Then
                            ImportSet(SetNo + 345, PanelNo)
                        End If
                    Case 19
                        If SetNo < 10 Then
                            ImportSet(SetNo + 354, PanelNo)
                        End If
                    Case 20
                        If SetNo < 10 Then
                            ImportSet(SetNo + 363, PanelNo)
                        End If
                    Case 21
                        If SetNo < 10 Then
                            ImportSet(SetNo + 372, PanelNo)
                        End If
                End Select

            Case Is = cQ9x9Connect5


                Select Case lineNo
                    Case 1
                        If SetNo < 10 Then
                            ImportSet(SetNo, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 91, PanelNo)
                        End If
                    Case 2
                        If SetNo < 10 Then
                            ImportSet(SetNo + 9, PanelNo) '10
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 100, PanelNo)
                        End If
                    Case 3
                        If SetNo < 10 Then
                            ImportSet(SetNo + 18, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 109, PanelNo) '127
                        End If
                    Case 4
                        If SetNo < 10 Then
                            ImportSet(SetNo + 27, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 118, PanelNo)
                        End If
                    Case 5
                        If SetNo < 10 Then
                            ImportSet(SetNo + 36, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 127, PanelNo)
                        End If
                    Case 6
                        If SetNo < 10 Then
                            ImportSet(SetNo + 45, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 136, PanelNo)
                        End If
                    Case 7
                        If SetNo < 10 Then
                            ImportSet(SetNo + 54, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 194, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 142, PanelNo)
                        End If
                    Case 8
                        If SetNo < 10 Then
                            ImportSet(SetNo + 63, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 203, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 151, PanelNo)
                        End If
                    Case 9
                        If SetNo < 10 Then
                            ImportSet(SetNo + 72, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 212, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 160, PanelNo)
                        End If
                    Case 10
                        If SetNo < 10 Then
                            ImportSet(SetNo + 227, PanelNo)
                        End If
                    Case 11
                        If SetNo < 10 Then
                            ImportSet(SetNo + 236, PanelNo)
                        End If
                    Case 12
                        If SetNo < 10 Then
                            ImportSet(SetNo + 245, PanelNo)
                        End If
                    Case 13
                        If SetNo < 10 Then
                            ImportSet(SetNo + 300, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 248, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 388, PanelNo)
                        End If
                    Case 14
                        If SetNo < 10 Then
                            ImportSet(SetNo + 309, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 257, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 397, PanelNo)
                        End If
                    Case 15
                        If SetNo < 10 Then
                            ImportSet(SetNo + 318, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 12 Then
                            ImportSet(SetNo + 266, PanelNo)
                        End If
                        If SetNo >= 13 And SetNo <= 21 Then
                            ImportSet(SetNo + 406, PanelNo)
                        End If
                    Case 16
                        If SetNo < 10 Then
                            ImportSet(SetNo + 327, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 418, PanelNo)
                        End If
                    Case 17
                        If SetNo < 10 Then
                            ImportSet(SetNo + 336, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 427, PanelNo)
                        End If
                    Case 18
                        If SetNo < 10 Then
                            ImportSet(SetNo + 345, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 436, PanelNo)
                        End If
                    Case 19
                        If SetNo < 10 Then
                            ImportSet(SetNo + 354, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 445, PanelNo)
                        End If
                    Case 20
                        If SetNo < 10 Then
                            ImportSet(SetNo + 363, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 454, PanelNo)
                        End If
                    Case 21
                        If SetNo < 10 Then
                            ImportSet(SetNo + 372, PanelNo)
                        End If
                        If SetNo >= 10 And SetNo <= 18 Then
                            ImportSet(SetNo + 463, PanelNo)
                        End If
                End Select
        End Select

    End Sub
    '各セット内マーク取り込み
    Private Sub ImportSet(tblNo As Integer, panelNo As Integer)
        Dim ConnectTblno As Integer
        ConnectTblno = 0
        ' Entries whose child is not shown are skipped entirely: no panel number is stored and
        ' HanteiMain is not called. panelNo indexes Childinfo, so it must be 0 to 25, and the
        ' entry must have been through Initialize.
        If NPinfo(tblNo).Childinfo(panelNo).ShowFLG = True Then
            NPinfo(tblNo).PanelNo = panelNo
            If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then '4つならべ
                ' In the connect modes, the mapped table gets the same panel number when
                ' ConnectPzzl_SorceToMeta returns non-zero. HanteiMain still runs for the source
                ' table only.
                ConnectTblno = ConnectPzzl_SorceToMeta(tblNo)
                If ConnectTblno <> 0 Then NPinfo(ConnectTblno).PanelNo = panelNo
            End If
            ' HanteiMain runs after both PanelNo writes and only for entries that pass the ShowFLG
            ' check. During an import it therefore runs once per accepted cell, in the order the
            ' cells are read.
            HanteiMain(tblNo)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Turns one text line into a string of cell digits. A blank or whitespace-only line gives "",
    ''' and so does a line whose first non-space character is not a digit. Non-digits after the
    ''' first character are dropped.
    ''' </summary>
    Private Function GetLineData(st As String, childMax As Integer) As String
        Dim ii As Integer
        Dim trimSt As String
        Dim tabst As String
        ' res starts as Nothing. Visual Basic concatenation treats Nothing as empty, so the first
        ' digit appended gives a one- or two-character string.
        Dim res As String = Nothing

        ii = 0
        trimSt = Nothing
        tabst = Nothing
        ' In Visual Basic, Nothing compares equal to "" here, so a Nothing line also returns "" at
        ' once.
        If st = "" Then
            res = ""
            Return res
        End If
        ' Tabs become spaces before Trim because Trim does not remove tabs. Without this, a
        ' leading tab would count as a non-digit and the whole line would be rejected.
        tabst = st.Replace(vbTab, " ")
        trimSt = Trim(tabst)
        If trimSt = "" Then
            res = ""
            Return res
        End If

        ' Walks the trimmed line one character at a time with 1-based Mid. Only the first
        ' character can reject the line. Later spaces or letters are skipped, so "12a3" gives the
        ' same digits as "123".
        For ii = 1 To trimSt.Length Step 1
            tabst = Mid(trimSt, ii, 1)
            Select Case tabst
                Case Is = "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    ' Connect modes keep one character per digit, because ImportSetConnect reads
                    ' each digit as a panel number and its position as a set number.
                    If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then '4並べ
                        res = res & tabst
                    Else
                        ' With childMax 9, each digit becomes a two-character cell, so "5 3" gives
                        ' "0503". Other sizes keep the digits as written, so the line must already
                        ' give two digits per cell.
                        If childMax = 9 Then
                            res = res & "0" & tabst
                        Else
                            res = res & tabst
                        End If
                    End If

                Case Is = vbTab
                    Continue For
                Case Else
                    If ii = 1 Then '最初の文字が数字以外なら、行単位で取り込まない
                        res = ""
                        Exit For
                    End If
            End Select
        Next
        ' Connect modes return the digits unpadded, so their length follows the line. Otherwise
        ' the result is padded with "0" or cut to exactly childMax * 2 characters: childMax 9 and
        ' "0503" give "0503" plus fourteen zeros.
        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
            'なにもしない
        Else
            If res <> "" Then res = Mid(res & StrDup(childMax * 2, "0"), 1, childMax * 2)
        End If
        Return res

    End Function
    ' インポート
    Private Sub ButtonImport_Click(sender As Object, e As EventArgs) Handles ButtonImport.Click
        ' childMax serves below as both the number of rows read and the number of cells in each
        ' row, so the imported grid is childMax by childMax.
        Dim childMax As Integer = retChildMax()
        Dim lineNo As Integer = 0
        Dim st As String
        Dim i As Integer

        ' Cancelling the dialog changes nothing.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Read in Shift_JIS, as ExportSave writes. Lines that GetLineData returns empty don't count.
        For Each line As String In System.IO.File.ReadAllLines(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
            st = GetLineData(line, childMax)
            If st = "" Then Continue For
            ' lineNo counts accepted lines only, so blank or rejected lines between rows do not
            ' shift the rows that follow.
            lineNo = lineNo + 1
            If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                For i = 1 To st.Length
                    ' Position i is the set number and the digit is the panel number. CInt of one
                    ' digit gives 0 to 9, so panel numbers here never exceed 9. Lines past 21 and
                    ' positions that the layout does not use are ignored by ImportSetConnect.
                    ImportSetConnect(lineNo, i, CInt(Mid(st, i, 1)))
                Next i
            ElseIf lineNo <= childMax Then
                ' Two digits a cell: line n fills row n.
                For i = 1 To childMax
                    ImportSet((lineNo - 1) * childMax + i, CInt(Mid(st, i * 2 - 1, 2)))
                Next i
            End If
        Next

        ' The panels are rebuilt, the table copied and the picture redrawn once, after every line
        ' has been imported, and not once per cell.
        Call PanelRemakeN()
        Call TableCopy()
        picQst.Refresh()
        ' The Import button stays enabled only when PanelCount still reports no panels after the
        ' import.
        If PanelCount() = 0 Then
            ButtonImport.Enabled = True
        Else
            ButtonImport.Enabled = False
        End If
    End Sub
    ' エクスポート
    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click
        Dim fname As String
        Dim res As DialogResult
        ' With no panels, the save dialog never opens.
        If PanelCount() = 0 Then '001
            Exit Sub
        End If

        fname = Nothing

        ' A blank puzzle name leaves whatever file name the dialog last held.
        If Trim(LabelMondaiName.Text) <> "" Then
            ' The dialog's suggested name is the trimmed puzzle name with ".txt" appended, so a
            ' label of " Q1 " suggests "Q1.txt".
            SaveFileDialog1.FileName = Trim(LabelMondaiName.Text) + ".txt"
        End If
        res = SaveFileDialog1.ShowDialog()
        ' Cancelling the dialog writes nothing.
        If res = Windows.Forms.DialogResult.OK Then
            fname = SaveFileDialog1.FileName
            ExportSave(fname)
        End If

    End Sub
    '初期表示
    Public Sub FirstDisp()
        ' Resets to answer mode, with editing, puzzle making and all their panels turned off.
        gEditMode = False
        gPuzzleMakeMode = False
        gGameMode = 1
        gAnsStartMode = True
        gEditStartMode = False
        ' All six panel groups are hidden before the layout is set, so Disp_Ans1(True) below is
        ' the only one of them left showing.
        Disp_Edit1(False)
        Disp_Edit2(False)
        Disp_Ans1(False)
        Disp_Ans2(False)
        Disp_PnlMake2(False)
        Disp_PnlMake1(False)

        picQst.Visible = False


        ' The grid sits 50 pixels below the menu, and the answer group 50 pixels right of the
        ' grid, so the group's position follows the grid's width.
        DataGridView1.Top = MenuStrip1.Height + 50
        DataGridView1.Left = 0
        GroupBoxAns.Top = DataGridView1.Top
        ' For example, a grid 400 pixels wide at Left 0 puts the answer group at x = 450.
        GroupBoxAns.Left = DataGridView1.Left + DataGridView1.Width + 50

        ' DataView_HEAD runs after the grid is positioned and before GridRowDataGet. The answer
        ' panel is shown only after both steps.
        DataView_HEAD()
        Disp_Ans1(True)
        ' Cleared first so that, if GridRowDataGet sets no ID, Start stays disabled and AnsSelect
        ' is not called.
        gMoveGameID = ""
        GridRowDataGet()
        If gMoveGameID = "" Then
            ButtonAnsStart.Enabled = False
        Else
            AnsSelect()
            ButtonAnsStart.Enabled = True
        End If



    End Sub

End Class
