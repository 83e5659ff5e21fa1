' Runs the puzzle program's main window: choosing a board size and building a new puzzle, listing
' saved puzzles from the GAMEID table for editing, deleting or solving, and routing board clicks,
' painting and hints. The list grid is the hand-off point: DataView_HEAD fills it, GridRowDataGet
' copies the selected row into the gMove* globals, and the edit, delete and solve buttons copy
' those into gGetPuzzl_ID and gGetPuzzl_GameMode before loading. The gPuzzleMakeMode, gEditMode
' and gAnsMode flags record which screen is active, and the menu and button handlers set them as
' they swap the group boxes shown.
Imports System.Runtime.InteropServices
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the NPINFO rows of the puzzle in gGetPuzzl_ID from the NPinfo array, then clears
    ''' that puzzle's completion flag, marks and TEMP count in GAMEID. DataDelete_NPINFO runs before
    ''' the connection is opened and before any insert.
    ''' </summary>
    Public Sub DataReMake()
        Dim ChildMax As Integer
        Dim dCon As OleDbConnection
        Dim P_Count As Integer = 0
        Dim npKey As String
        Dim ChildCount As Integer
        Dim tblMax As Integer
        Dim ChildSHOW As String
        Dim ChildSHOW2 As String
        Dim Strsql As String
        Dim cmd As OleDbCommand

        npKey = Nothing
        tblMax = 0
        ChildSHOW = Nothing
        ChildSHOW2 = Nothing
        Strsql = Nothing
        ' Replaced in the two connect modes; in every other mode this value sets both the board
        ' size and the number of children per position.
        ChildMax = GameStart.retChildMax

        dCon = New OleDbConnection(Valueinit.gOleConText)
        cmd = dCon.CreateCommand()

        DataDelete_NPINFO()

        dCon.Open()

        ' Connect modes always scan a 25 by 25 table with 9 children. Other modes scan ChildMax
        ' squared positions, so a ChildMax of 16 gives positions 1 to 256.
        If Valueinit.gGetPuzzl_GameMode = cQ9x9Connect4 Or Valueinit.gGetPuzzl_GameMode = cQ9x9Connect5 Then
            tblMax = 25 * 25
            ChildMax = 9
        Else
            tblMax = ChildMax * ChildMax
        End If

        Dim writeFLG As Boolean = False

        For P_Count = 1 To tblMax
            writeFLG = True
            ' In modes 5 and 6 only positions whose DiagGroup holds a non-default value are
            ' written. In every other mode each position from 1 to tblMax is written.
            If Valueinit.gGetPuzzl_GameMode = cQ9x9Connect4 Or Valueinit.gGetPuzzl_GameMode = cQ9x9Connect5 Then
                writeFLG = False
                If Valueinit.NPinfo(P_Count).DiagGroup <> Nothing Then
                    writeFLG = True
                End If
            End If

            If writeFLG = True Then
                ' The key is the puzzle ID, the position as three digits, then a row-kind suffix.
                ' For puzzle ID X and position 7 this row gets X00700 and the second row gets
                ' X00704.
                npKey = Valueinit.gGetPuzzl_ID & Format(P_Count, "D3") & "00"

                Strsql = "INSERT INTO NPINFO VALUES ("
                ' The key goes into the SQL text without quotes, so the database reads it as a
                ' numeric literal.
                Strsql = Strsql & npKey & ","
                ' The ? is the only parameter. OLE DB binds parameters by position, not by name,
                ' so the "@TIME_ID" added below fills this slot.
                Strsql = Strsql & "?, 0,"
                Strsql = Strsql & P_Count & ", "
                ' The fifth value is 1 when the position holds a non-default PanelNo and 0
                ' otherwise. PanelNo itself follows as the next value.
                If Valueinit.NPinfo(P_Count).PanelNo <> Nothing Then
                    Strsql = Strsql & " 1,"
                Else
                    Strsql = Strsql & " 0,"
                End If
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelNo & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelGroup & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelBackColor & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelPositionX & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelPositionY & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).DiagGroup & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowX & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowY & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowWidth & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowHeight & " ,"


                ' Both strings are 25 characters, enough for the largest child count. ChildSHOW2
                ' always stays all zeros.
                ChildSHOW = StrDup(25, "0")
                ChildSHOW2 = StrDup(25, "0")

                ' Character n is set to "1" when child n is shown. With ChildMax 9 and children 2
                ' and 5 shown, the string becomes "01001" followed by twenty zeros.
                For ChildCount = 1 To ChildMax
                    If Valueinit.NPinfo(P_Count).Childinfo(ChildCount).ShowFLG = True Then
                        Mid(ChildSHOW, ChildCount, 1) = "1"
                    End If
                Next

                Strsql = Strsql & "'" & ChildSHOW & "' ,"

                Strsql = Strsql & "'" & ChildSHOW2 & "' )"

                ' The command object is reused for every statement, so its parameters are cleared
                ' before each new one is bound.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@TIME_ID", Valueinit.gGetPuzzl_ID)
                cmd.CommandText = Strsql
                cmd.ExecuteNonQuery()

                ' The second row differs from the first only in its key suffix and the kind value
                ' 4. It reuses the ChildSHOW built for the first row.
                npKey = Valueinit.gGetPuzzl_ID & Format(P_Count, "D3") & "04"

                Strsql = "INSERT INTO NPINFO VALUES ("
                Strsql = Strsql & npKey & ","
                Strsql = Strsql & "?, 4,"
                Strsql = Strsql & P_Count & ", "
                If Valueinit.NPinfo(P_Count).PanelNo <> Nothing Then
                    Strsql = Strsql & " 1,"
                Else
                    Strsql = Strsql & " 0,"
                End If
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelNo & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelGroup & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelBackColor & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelPositionX & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).PanelPositionY & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).DiagGroup & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowX & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowY & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowWidth & " ,"
                Strsql = Strsql & Valueinit.NPinfo(P_Count).ShowHeight & " ,"
                Strsql = Strsql & "'" & ChildSHOW & "' ,"
                Strsql = Strsql & "'" & ChildSHOW2 & "' )"

                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@TIME_ID", Valueinit.gGetPuzzl_ID)
                cmd.CommandText = Strsql
                cmd.ExecuteNonQuery()
            End If
        Next
        ' Resetting these counters brings the saved play state back to its start, as the edit
        ' screen's label warns. The list then shows the puzzle as unsolved with no marks.
        Strsql = "UPDATE GAMEID SET "
        Strsql = Strsql & "CMP_FLG = 0 , MARK_1 = 0 , MARK_2 = 0 , MARK_3 = 0 , MARK_5 = 0 , TEMP = 0 "
        Strsql = Strsql & " WHERE  TIME_ID = ? "

        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TIME_ID", Valueinit.gGetPuzzl_ID)
        cmd.CommandText = Strsql
        cmd.ExecuteNonQuery()
        dCon.Close()

    End Sub

    ''' <summary>
    ''' Sets the game mode from whichever radio button is checked; if none is checked, the previous
    ''' mode stays. It then builds the empty board with PanelMake and opens it for puzzle making.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If RadioButton1.Checked = True Then
            Valueinit.gGetPuzzl_GameMode = cQ9x9
        ElseIf RadioButton2.Checked = True Then
            Valueinit.gGetPuzzl_GameMode = cQ9x9Diagonal
        ElseIf RadioButton3.Checked = True Then
            Valueinit.gGetPuzzl_GameMode = cQ16x16
        ElseIf RadioButton4.Checked = True Then
            Valueinit.gGetPuzzl_GameMode = cQ16x16Diagonal
        ElseIf RadioButton5.Checked = True Then
            Valueinit.gGetPuzzl_GameMode = cQ25x25
        ElseIf RadioButton6.Checked = True Then
            Valueinit.gGetPuzzl_GameMode = cQ9x9Connect4
        ElseIf RadioButton7.Checked = True Then
            Valueinit.gGetPuzzl_GameMode = cQ9x9Connect5
        End If

        ' The copy is overwritten only when the typed name is not blank after trimming.
        If Trim(txtModaiName.Text) <> "" Then
            txtModaiNameCopy.Text = Trim(txtModaiName.Text)
        End If

        Button3.Enabled = True
        Button2.Enabled = True

        PanelMake()

        picQst.Visible = True
        Valueinit.gPuzzleMakeMode = True

        picQst.Refresh()
        ButtonImport.Enabled = True
    End Sub

    Private Sub picQst_Click(sender As Object, e As EventArgs) Handles picQst.Click

    End Sub

    Private Sub picQst_Invalidated(sender As Object, e As InvalidateEventArgs) Handles picQst.Invalidated
    End Sub

    Private Sub picQst_MouseEnter(sender As Object, e As EventArgs) Handles picQst.MouseEnter
        picQst.Cursor = Cursors.Hand
    End Sub


    Private Sub picQst_MouseLeave(sender As Object, e As EventArgs) Handles picQst.MouseLeave
        picQst.Cursor = Cursors.Hand
    End Sub


    Private Sub picQst_MouseMove(sender As Object, e As MouseEventArgs) Handles picQst.MouseMove
    End Sub


    ''' <summary>
    ''' Sends a click inside the board's display rectangle to the click handler for the current
    ''' mode, with 1 for the right button and 0 for any other.
    ''' </summary>
    Private Sub picQst_MouseUp(sender As Object, e As MouseEventArgs) Handles picQst.MouseUp
        Dim IMG_X As Integer
        Dim IMG_Y As Integer
        Dim UpButton As Integer
        ' The point comes from the current cursor position converted to picQst coordinates, not
        ' from e.X and e.Y.
        Dim p As Point = picQst.PointToClient(Cursor.Position)

        IMG_X = p.X
        IMG_Y = p.Y

        ' The bounds are inclusive: a click exactly on gDispX1 or gDispX2 still counts, and one
        ' pixel outside is ignored.
        If IMG_X < Valueinit.gDispX1 Or IMG_X > Valueinit.gDispX2 Then
            Exit Sub
        End If

        If IMG_Y < Valueinit.gDispY1 Or IMG_Y > Valueinit.gDispY2 Then
            Exit Sub
        End If
        UpButton = 0
        If e.Button = Windows.Forms.MouseButtons.Right Then
            UpButton = 1
        End If
        If Valueinit.gGetPuzzl_GameMode = cQ9x9Connect4 Or Valueinit.gGetPuzzl_GameMode = cQ9x9Connect5 Then
            NpClickPosGetConnect(IMG_X, IMG_Y, UpButton)
        Else
            NpClickPosGet(IMG_X, IMG_Y, UpButton)
        End If


    End Sub


    ''' <summary>
    ''' Stretches imgPuzz over gPuzz's visible clip bounds, then clears gSuppFLG and gSTOP after
    ''' every repaint.
    ''' </summary>
    Private Sub picQst_Paint(sender As Object, e As PaintEventArgs) Handles picQst.Paint
        Dim g As Graphics

        g = picQst.CreateGraphics

        g.DrawImage(imgPuzz, gPuzz.VisibleClipBounds)

        g.Dispose()
        gSuppFLG = False
        gSTOP = False
    End Sub
    ''' <summary>
    ''' Filled in Form1_Load in digit order, so index 0 is the label for digit 1. lblNo_Click
    ''' depends on that order.
    ''' </summary>
    Public _Label As New List(Of Label)

    ''' <summary>
    ''' The picture box is given imgPuzz, and the setup group is placed 10 pixels below the menu
    ''' bar.
    ''' </summary>
    Sub New()
        InitializeComponent()
        '初期設定
        picQst.Image = imgPuzz
        GroupBox1.Top = MenuStrip1.Height + 10
    End Sub

    '
    ' フォームを閉じる時
    '
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                                            Handles Me.FormClosing

        ' PgEND runs for every close reason except ApplicationExitCall, FormOwnerClosing and
        ' MdiFormClosing, which do nothing here.
        Select Case (e.CloseReason)

            Case CloseReason.ApplicationExitCall

            Case CloseReason.FormOwnerClosing
            Case CloseReason.MdiFormClosing

            Case CloseReason.TaskManagerClosing
                PgEND()

            Case CloseReason.UserClosing


                PgEND()

            Case CloseReason.WindowsShutDown


                PgEND()

            Case CloseReason.None


                PgEND()

            Case Else


                PgEND()

        End Select


    End Sub

    ''' <summary>
    ''' Each key press first clears all three modifier flags and then sets only those held in this
    ''' event, so a released modifier doesn't stay set.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        gKeyALT = False
        gKeyCTRL = False
        gKeySHIFT = False

        If e.Alt = True Then
            gKeyALT = True
        End If

        If e.Shift = True Then
            gKeySHIFT = True
        End If

        If e.Control = True Then
            gKeyCTRL = True
        End If
    End Sub

    ''' <summary>
    ''' Any key release clears all three flags, even if a modifier is still held.
    ''' </summary>
    Private Sub Form1_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        gKeyALT = False
        gKeyCTRL = False
        gKeySHIFT = False

    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim strPath As String = Nothing


        ' When another process with this program's name is running, a message is shown and End
        ' stops the program before any setup runs.
        If Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).Length > 1 Then
            MessageBox.Show("多重起動はできません。")
            End
        End If


        ' The database file is looked up in the application folder that GameStart.GetAppPath
        ' returns.
        strPath = GameStart.GetAppPath
        strPath = strPath + "\evtalin.mdb"

        ' The program cannot run without evtalin.mdb in the application folder.
        If System.IO.File.Exists(strPath) Then
        Else
            MessageBox.Show("ゲームに必要なデータファイルが存在しません")
            End
        End If

        ' DataGridInitial hides columns 6 to 11, so it must run before DataView_HEAD adds any
        ' rows.
        DataGridInitial()

        ' Adding lblNo1 first makes its index 0, so lblNo_Click turns that index into digit 1.
        _Label.Add(lblNo1)
        _Label.Add(lblNo2)
        _Label.Add(lblNo3)
        _Label.Add(lblNo4)
        _Label.Add(lblNo5)
        _Label.Add(lblNo6)
        _Label.Add(lblNo7)
        _Label.Add(lblNo8)
        _Label.Add(lblNo9)
        _Label.Add(lblNo10)
        _Label.Add(lblNo11)
        _Label.Add(lblNo12)
        _Label.Add(lblNo13)
        _Label.Add(lblNo14)
        _Label.Add(lblNo15)
        _Label.Add(lblNo16)
        _Label.Add(lbl17)
        _Label.Add(lbl18)
        _Label.Add(lbl19)
        _Label.Add(lbl20)
        _Label.Add(lbl21)
        _Label.Add(lbl22)
        _Label.Add(lbl23)
        _Label.Add(lbl24)
        _Label.Add(lbl25)


        OpenFileDialog1.InitialDirectory = GameStart.GetAppPath()
        OpenFileDialog1.Filter = "すべてのファイル|*.*"
        OpenFileDialog1.FileName = ""

        SaveFileDialog1.InitialDirectory = GameStart.GetAppPath()
        SaveFileDialog1.Filter = "すべてのファイル|*.*"

        ' FirstDisp runs last, after the grid and labels are ready.
        FirstDisp()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        PuzzleClear()
        picQst.Visible = False
        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        Button1.Enabled = True

        GroupBox2.Visible = False

    End Sub


    ''' <summary>
    ''' Returns from the board to the setup screen. When panels have already been placed, it asks
    ''' first, with No as the default button, and No leaves everything as it is.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Dim ckDialog As New DialogResult


        If GameStart.PanelCount <> 0 Then
            ckDialog = MessageBox.Show("問題作成途中ですが設定画面に戻ってもいいですか？", Me.Text,
          MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If (ckDialog = Windows.Forms.DialogResult.Yes) Then
                'YesButtonが押された時の処理
            ElseIf (ckDialog = Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        End If

        PuzzleClear()
        picQst.Visible = False
        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        Button1.Enabled = True

        GroupBox2.Visible = False

        ' All three mode flags are cleared, so no screen is marked active once the setup screen is
        ' back.
        Valueinit.gPuzzleMakeMode = False
        Valueinit.gAnsMode = False
        Valueinit.gEditMode = False
    End Sub

    ''' <summary>
    ''' Enables all three menu items, then disables those that would clash with the active mode. The
    ''' flags are read before being cleared, so the order of these steps matters.
    ''' </summary>
    Private Sub PUZZLEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PUZZLEToolStripMenuItem.Click

        問題作成ToolStripMenuItem.Enabled = True
        ToolStripMenuItem1.Enabled = True
        問題修正削除ToolStripMenuItem.Enabled = True


        ' In edit mode the make and solve items are disabled. In solve mode the make and edit
        ' items are disabled. In make mode the solve and edit items are disabled.
        If gEditMode = True Then
            問題作成ToolStripMenuItem.Enabled = False
            ToolStripMenuItem1.Enabled = False
        End If

        If gAnsMode = True Then
            問題作成ToolStripMenuItem.Enabled = False
            問題修正削除ToolStripMenuItem.Enabled = False
        End If

        If gPuzzleMakeMode = True Then
            ToolStripMenuItem1.Enabled = False
            問題修正削除ToolStripMenuItem.Enabled = False
        End If
        ' Every mode and start flag is cleared as soon as this menu opens.
        gAnsMode = False
        gAnsStartMode = False
        gEditMode = False
        gEditStartMode = False
        gPuzzleMakeMode = False

    End Sub

    ''' <summary>
    ''' Saves the new puzzle with DataWrite and returns to the setup screen. When no panel has been
    ''' placed, it shows an error and nothing is written.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click

        If GameStart.PanelCount = 0 Then
            MessageBox.Show("問題が作成されていません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Both buttons stay disabled while DataWrite runs. Button1_Click enables them again when
        ' the next board is built.
        Button2.Enabled = False
        Button3.Enabled = False

        DataWrite()

        PuzzleClear()

        picQst.Visible = False
        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        Button1.Enabled = True

        GroupBox2.Visible = False

        Valueinit.gPuzzleMakeMode = False
    End Sub

    Private Sub 終了XToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了XToolStripMenuItem.Click
        PgEND()
    End Sub

    ''' <summary>
    ''' Leaves any open board, clears the edit and solve flags, hides every other screen and shows
    ''' only the setup group.
    ''' </summary>
    Private Sub 問題作成ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 問題作成ToolStripMenuItem.Click

        If gPuzzleMakeMode = True Then
            picQst.Visible = False
            GroupBox1.Visible = True
            GroupBox1.Enabled = True
            Button1.Enabled = True

            GroupBox2.Visible = False
            Valueinit.gPuzzleMakeMode = False
        End If
        Valueinit.gAnsMode = False
        Valueinit.gEditMode = False
        Valueinit.gEditStartMode = False
        Valueinit.gAnsStartMode = False
        Disp_Edit1(False)
        Disp_Edit2(False)
        Disp_Ans1(False)
        Disp_Ans2(False)
        Disp_PnlMake2(False)
        Disp_PnlMake1(True)
        Disp_PnlMake2(False)
    End Sub
    ''' <summary>
    ''' The setup group's visibility and enabled state both follow ShowFLG.
    ''' </summary>
    Private Sub Disp_PnlMake1(ByVal ShowFLG As Boolean)
        GroupBox1.Visible = ShowFLG
        GroupBox1.Enabled = ShowFLG
    End Sub
    Private Sub Disp_PnlMake2(ByVal ShowFLG As Boolean)
        GroupBox2.Visible = ShowFLG
    End Sub


    ''' <summary>
    ''' The list grid and the edit/delete group are both shown or both hidden.
    ''' </summary>
    Private Sub Disp_Edit1(ByVal ShowFLG As Boolean)

        DataGridView1.Visible = ShowFLG
        GroupBoxEditDelete.Visible = ShowFLG


    End Sub

    ''' <summary>
    ''' Uses the same DataGridView1 as the edit list, together with the solve-choice group.
    ''' </summary>
    Private Sub Disp_Ans1(ByVal ShowFLG As Boolean)

        DataGridView1.Visible = ShowFLG
        GroupBoxAns.Visible = ShowFLG


    End Sub

    Private Sub Disp_Edit2(ByVal ShowFLG As Boolean)
        picQst.Visible = ShowFLG
        GroupBoxEdit.Visible = ShowFLG
    End Sub

    ''' <summary>
    ''' Shows or hides the board together with every play-screen control.
    ''' </summary>
    Private Sub Disp_Ans2(ByVal ShowFLG As Boolean)
        picQst.Visible = ShowFLG
        GroupBoxAnsSave.Visible = ShowFLG
        GroupBoxAnsLoad.Visible = ShowFLG
        GroupBoxAnsBack.Visible = ShowFLG
        pnlNoDisp.Visible = ShowFLG
        GroupBoxMark.Visible = ShowFLG
        lblMndaiName.Visible = ShowFLG
    End Sub

    ''' <summary>
    ''' Sets up the puzzle list that DataView_HEAD fills and GridRowDataGet reads: one whole row is
    ''' selected at a time, there is no new-row line, and columns 6 to 11 are kept but not shown.
    ''' </summary>
    Private Sub DataGridInitial()
        Dim i As Integer
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
        DataGridView1.AllowUserToAddRows = False
        For i = 6 To 11
            DataGridView1.Columns(i).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Enables the start and load choices that the chosen row's saved slots allow, with 最初から
    ''' checked. The list's panel count is TEMP plus the three marks, so TEMP is what is left.
    ''' </summary>
    Private Sub AnsSelect()
        ' The list's panel count is TEMP plus the three marks, so this is non-zero only when TEMP
        ' is non-zero.
        rdbLastSave.Enabled = (gMovePanelCount - gMoveMark1 - gMoveMark2 - gMoveMark3 <> 0)
        rdbMark1.Enabled = (gMoveMark1 <> 0)
        rdbMark2.Enabled = (gMoveMark2 <> 0)
        rdbMark3.Enabled = (gMoveMark3 <> 0)
        rdbAns.Enabled = gMoveCompFLG
        rdbFirst.Checked = True

        rbtLoadLast.Enabled = rdbLastSave.Enabled
        rbtLoadMark1.Enabled = rdbMark1.Enabled
        rbtLoadMark2.Enabled = rdbMark2.Enabled
        rbtLoadMark3.Enabled = rdbMark3.Enabled
        rbtLoadAns.Enabled = rdbAns.Enabled
        ' Unchecks any load choice that has just been disabled, so ButtonLoad can't act on a slot
        ' with no saved data.
        For Each rbt As RadioButton In New RadioButton() {rbtLoadLast, rbtLoadMark1, rbtLoadMark2, rbtLoadMark3, rbtLoadAns}
            If rbt.Enabled = False Then rbt.Checked = False
        Next
    End Sub

    '
    ' データヘッダ内容の表示
    '
    Private Sub DataView_HEAD()
        ' Clears the grid and adds one row for every GAMEID record, holding the shown columns and
        ' the hidden values that GridRowDataGet reads back.
        Dim CmpFLG As Integer
        Dim dCon As OleDbConnection
        Dim StrTimeID As String
        Dim GameMode As Integer
        Dim strMondaiLevel As String
        Dim strDiagonal As String
        Dim strDate As String
        Dim strSQL As String
        Dim cmd As OleDbCommand
        Dim DrMy As OleDbDataReader
        Dim NmeID As String = Nothing
        Dim strTemp As String = Nothing
        Dim strPanelCount As String = Nothing
        Dim pntTemp As Integer = 0
        Dim GameModeStr As String = Nothing
        Dim TempMark1 As Integer = 0
        Dim TempMark2 As Integer = 0
        Dim TempMark3 As Integer = 0
        Dim strTempMark As String = Nothing

        dCon = New OleDbConnection(Valueinit.gOleConText)
        cmd = dCon.CreateCommand()

        CmpFLG = 0
        StrTimeID = Nothing
        GameMode = 0
        strMondaiLevel = Nothing
        strDate = Nothing
        strSQL = Nothing

        GridAllEraze()


        strSQL = "select * from GAMEID "

        dCon.Open()
        cmd.CommandText = strSQL
        DrMy = cmd.ExecuteReader()

        While DrMy.Read


            ' Reset for each row so that a puzzle without marks gets a blank mark column.
            strTempMark = " "
            strDiagonal = " "

            StrTimeID = DrMy("TIME_ID")
            NmeID = DrMy("NAME_ID")
            CmpFLG = DrMy("CMP_FLG")
            GameModeStr = DrMy("GAME_TYPE")
            ' GAME_TYPE is read as a string, kept for hidden column 8, and converted to an integer
            ' for the Select Case.
            GameMode = GameModeStr

            TempMark1 = DrMy("MARK_1")
            TempMark2 = DrMy("MARK_2")
            TempMark3 = DrMy("MARK_3")
            pntTemp = DrMy("TEMP")

            ' TIME_ID is split into two-character pairs as aa/bb/cc dd:ee:ff. An ID of
            ' 123456789012 is shown as 12/34/56 78:90:12.
            strDate = Mid(StrTimeID, 1, 2) & "/" & Mid(StrTimeID, 3, 2) & "/" & Mid(StrTimeID, 5, 2) & " " & Mid(StrTimeID, 7, 2) & ":" & Mid(StrTimeID, 9, 2) & ":" & Mid(StrTimeID, 11, 2)

            Dim PCount As Integer = 0
            ' Panel count is the sum of the four counters. TEMP 10 with marks 3, 0 and 2 shows 15.
            PCount = pntTemp + TempMark1 + TempMark2 + TempMark3


            strPanelCount = PCount

            Select Case GameMode
                Case cQ9x9
                    strMondaiLevel = "9x9"
                    strDiagonal = ""
                Case cQ9x9Diagonal
                    strMondaiLevel = "9x9"
                    strDiagonal = "○"
                Case cQ16x16
                    strMondaiLevel = "16x16"
                    strDiagonal = ""
                Case cQ16x16Diagonal
                    strMondaiLevel = "16x16"
                    strDiagonal = "○"
                Case cQ25x25
                    strMondaiLevel = "25x25"
                    strDiagonal = ""
                Case cQ9x9Connect4
                    strMondaiLevel = "9x9 (4)"
                    strDiagonal = ""
                Case cQ9x9Connect5
                    strMondaiLevel = "9x9 (5)"
                    strDiagonal = ""
            End Select

            If TempMark1 <> 0 Or TempMark2 <> 0 Or TempMark3 <> 0 Then
                strTempMark = "有"
            End If


            ' "○" marks a solved puzzle. GridRowDataGet compares column 3 with this exact string
            ' to set gMoveCompFLG.
            If CmpFLG <> 0 Then
                strTemp = "○"
            Else
                strTemp = "未"
            End If

            ' Column order is fixed: 0 name, 1 size, 2 diagonal, 3 solved, 4 marks, 5 time, then
            ' hidden 6 TIME_ID, 7 panel count, 8 game type and 9 to 11 the three marks.
            Me.DataGridView1.Rows.Add(NmeID, strMondaiLevel, strDiagonal, strTemp, strTempMark, strDate, StrTimeID, strPanelCount, GameModeStr, "" & TempMark1, "" & TempMark2, "" & TempMark3)

        End While

        DrMy.Close()
        ' 接続オブジェクトを解放します
        dCon.Close()

    End Sub

    ''' <summary>
    ''' Opens the edit/delete list. If an edit board is open, it is closed first; then gGameMode is
    ''' set to 2, the list is reloaded, and the buttons are enabled only when a row is selected.
    ''' </summary>
    Private Sub 問題修正削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 問題修正削除ToolStripMenuItem.Click

        If Valueinit.gEditMode = True Then
            GroupBoxEdit.Visible = False
            picQst.Visible = False
            Disp_PnlMake2(False)
            GroupBoxEditDelete.Visible = True
            DataGridView1.Visible = True
            Valueinit.gEditMode = False
        End If

        Valueinit.gPuzzleMakeMode = False
        Valueinit.gAnsMode = False
        Valueinit.gAnsStartMode = False
        Valueinit.gEditStartMode = True
        Valueinit.gGameMode = 2

        Disp_Edit2(False)
        Disp_Ans1(False)
        Disp_Ans2(False)
        Disp_PnlMake2(False)
        Disp_PnlMake1(False)

        picQst.Visible = False
        Label3.Text = "修正を行うと保存データは" & vbCrLf & _
                      "初期状態になります" & vbCrLf & _
                      vbCrLf & "行を選択して" & vbCrLf & "修正か削除のボタンを" & vbCrLf & "押してください"

        ' The grid is placed 50 pixels below the menu bar, and the button group to its right at
        ' the same height.
        DataGridView1.Top = MenuStrip1.Height + 50
        DataGridView1.Left = 0
        GroupBoxEditDelete.Top = DataGridView1.Top
        GroupBoxEditDelete.Left = DataGridView1.Left + DataGridView1.Width + 50

        DataView_HEAD()

        Disp_Edit1(True)

        GridRowDataGet()

        If Valueinit.gMoveGameID = "" Then
            ButtonEditStart.Enabled = False
            ButtonDelete.Enabled = False
        Else
            ButtonEditStart.Enabled = True
            ButtonDelete.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Clears the gMove* globals and then fills them from the selected grid row. When nothing is
    ''' selected they stay empty or zero, which callers test through gMoveGameID = "".
    ''' </summary>
    Private Sub GridRowDataGet()
        Dim cnt As Integer = -1
        Valueinit.gMovePanelCount = 0
        Valueinit.gMoveGameID = ""
        Valueinit.gMoveGameType = 0
        Valueinit.gMoveMark1 = 0
        Valueinit.gMoveMark2 = 0
        Valueinit.gMoveMark3 = 0
        Valueinit.gMoveCompFLG = False
        Valueinit.gMoveGameName = ""


        ButtonEditStart.Enabled = True

        ' With MultiSelect off, at most one row is selected. If several were, the last one listed
        ' would win.
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            'DataGridView1の選択された行のインデックスを取得
            cnt = row.Index

        Next

        If cnt >= 0 Then
            If DataGridView1.Rows(cnt).Cells(3).Value.ToString = "○" Then
                Valueinit.gMoveCompFLG = True
            End If
            ' Cell strings are converted to the numeric globals by assignment, so these columns
            ' must hold numbers written by DataView_HEAD.
            Valueinit.gMovePanelCount = DataGridView1.Rows(cnt).Cells(7).Value.ToString
            Valueinit.gMoveGameID = DataGridView1.Rows(cnt).Cells(6).Value.ToString
            Valueinit.gMoveGameType = DataGridView1.Rows(cnt).Cells(8).Value.ToString
            Valueinit.gMoveMark1 = DataGridView1.Rows(cnt).Cells(9).Value.ToString
            Valueinit.gMoveMark2 = DataGridView1.Rows(cnt).Cells(10).Value.ToString
            Valueinit.gMoveMark3 = DataGridView1.Rows(cnt).Cells(11).Value.ToString
            Valueinit.gMoveGameName = DataGridView1.Rows(cnt).Cells(0).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Draws the one-based row number, right-aligned, in each row header. Setting Handled stops the
    ''' grid from drawing the header again over it.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'デフォルトの描画を行う
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'セルの描画範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinking the rectangle by 2 pixels on each side keeps the number off the header
            ' border.
            indexRect.Inflate(-2, -2)

            'インデックスを描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                indexRect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            'DataGridViewCellPaintingEventArgs.Handledをtrueにする
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Removes row 0 once for each row counted at the start, which empties the grid.
    ''' </summary>
    Private Sub GridAllEraze()
        Dim intI As Integer

        If DataGridView1.Rows.Count > 0 Then
            For intI = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows.RemoveAt(0)
            Next intI
        End If
    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
    End Sub

    ''' <summary>
    ''' Loads the selected puzzle for editing. DataView_DataEditMode runs before PanelMake_DataRead,
    ''' and gGetPuzzl_ID and gGetPuzzl_GameMode must be set before either.
    ''' </summary>
    Private Sub ButtonEditStart_Click(sender As Object, e As EventArgs) Handles ButtonEditStart.Click


        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        GridRowDataGet()

        If Valueinit.gMoveGameID = "" Then
            Exit Sub
        End If

        Valueinit.gGetPuzzl_ID = Valueinit.gMoveGameID
        Valueinit.gGetPuzzl_GameMode = Valueinit.gMoveGameType


        GroupBoxEditDelete.Visible = False
        DataGridView1.Visible = False

        GameStart.DataView_DataEditMode()
        PanelMake_DataRead()

        Valueinit.gGameMode = 2
        Valueinit.gEditMode = True

        picQst.Left = 0
        picQst.Top = MenuStrip1.Height + 10
        ' The board is sized from the display extents with a 10-pixel margin, and the edit group
        ' stands 20 pixels to its right.
        picQst.Width = gDispX2 + 10
        picQst.Height = gDispY2 + 10
        picQst.Visible = True


        GroupBoxEdit.Top = picQst.Top
        GroupBoxEdit.Left = picQst.Left + picQst.Width + 20
        GroupBoxEdit.Visible = True

        GameStart.TableCopy()

        LabelMondaiName.Text = Valueinit.gMoveGameName

    End Sub

    Private Sub ButtonEditBack_Click(sender As Object, e As EventArgs) Handles ButtonEditBack.Click
        GroupBoxEdit.Visible = False
        picQst.Visible = False
        GroupBoxEditDelete.Visible = True
        DataGridView1.Visible = True
        Valueinit.gEditMode = False
        Valueinit.gAnsMode = False
        Valueinit.gPuzzleMakeMode = False
        Valueinit.gEditStartMode = True
    End Sub

    ''' <summary>
    ''' Deletes the selected puzzle with DataDelete_All, reloads the list and reselects. The button
    ''' stays disabled during the work and is enabled again only if a row is still selected
    ''' afterwards.
    ''' </summary>
    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click

        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        ButtonDelete.Enabled = False

        GridRowDataGet()

        If Valueinit.gMoveGameID = "" Then
            ButtonDelete.Enabled = True
            Exit Sub
        End If

        Valueinit.gGetPuzzl_ID = Valueinit.gMoveGameID
        Valueinit.gGetPuzzl_GameMode = Valueinit.gMoveGameType

        DataDelete_All()

        DataView_HEAD()

        GridRowDataGet()

        ' When the list is now empty, the edit button is disabled and the delete button stays
        ' disabled.
        If Valueinit.gMoveGameID = "" Then
            ButtonEditStart.Enabled = False
        Else
            ButtonEditStart.Enabled = True
            ButtonDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited board back through DataReMake, then reloads the list so the puzzle shows
    ''' as unsolved with no marks.
    ''' </summary>
    Private Sub ButtonEditWrite_Click(sender As Object, e As EventArgs) Handles ButtonEditWrite.Click
        GroupBoxEdit.Visible = False
        ButtonEditWrite.Enabled = False
        DataReMake()

        DataView_HEAD()
        GridRowDataGet()

        picQst.Visible = False
        GroupBoxEditDelete.Visible = True
        DataGridView1.Visible = True
        Valueinit.gEditMode = False
        ButtonEditWrite.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' FirstDisp leaves the make or edit screen and shows the solve list.
        Valueinit.gAnsMode = False
        FirstDisp()
    End Sub

    ''' <summary>
    ''' Reads the clicked row and enables the solve or edit/delete buttons, depending on which list
    ''' screen is shown.
    ''' </summary>
    Private Sub DataGridView1_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseUp
        GridRowDataGet()
        If GroupBoxAns.Visible = True Then
            If gMoveGameID = "" Then
                ButtonAnsStart.Enabled = False
            Else
                AnsSelect()
                ButtonAnsStart.Enabled = True
            End If
        ElseIf GroupBoxEditDelete.Visible = True Then
            ButtonEditStart.Enabled = (gMoveGameID <> "")
            ButtonDelete.Enabled = (gMoveGameID <> "")
        End If
    End Sub

    ''' <summary>
    ''' Starts play on the selected puzzle. The load type defaults to starting from the beginning,
    ''' and whichever start choice is checked replaces it before DataView_DataAns and
    ''' PanelMake_DataRead build the board.
    ''' </summary>
    Private Sub ButtonAnsStart_Click(sender As Object, e As EventArgs) Handles ButtonAnsStart.Click
        Dim loadType As Integer = cLoadFirst
        Dim pnlCnt As Integer = 0

        GridRowDataGet()
        If gMoveGameID = "" Then
            Exit Sub
        End If
        gGetPuzzl_ID = gMoveGameID
        gGetPuzzl_GameMode = gMoveGameType

        If rdbLastSave.Checked = True Then loadType = cLoadLastSave
        If rdbMark1.Checked = True Then loadType = cLoadMark1
        If rdbMark2.Checked = True Then loadType = cLoadMark2
        If rdbMark3.Checked = True Then loadType = cLoadMark3
        If rdbAns.Checked = True Then loadType = cLoadAns
        DataView_DataAns(loadType)
        PanelMake_DataRead()

        picQst.Left = 0
        picQst.Top = MenuStrip1.Height + 10
        picQst.Width = gDispX2 + 10
        picQst.Height = gDispY2 + 10

        ' The play screen's groups stand in one column right of the board, the digit labels below both.
        lblMndaiName.Location = New Point(picQst.Left + picQst.Width + 20, picQst.Top)
        GroupBoxAnsSave.Location = New Point(lblMndaiName.Left, lblMndaiName.Bottom + 10)
        GroupBoxAnsLoad.Location = New Point(lblMndaiName.Left, GroupBoxAnsSave.Bottom + 10)
        GroupBoxMark.Location = New Point(lblMndaiName.Left, GroupBoxAnsLoad.Bottom + 10)
        GroupBoxAnsBack.Location = New Point(lblMndaiName.Left, GroupBoxMark.Bottom + 10)
        ' The digit panel is placed below whichever is lower, the board or the last group.
        pnlNoDisp.Location = New Point(picQst.Left, Math.Max(picQst.Bottom, GroupBoxAnsBack.Bottom))

        gAnsMode = True
        Disp_Ans1(False)
        Disp_Ans2(True)
        lblMndaiName.Text = gMoveGameName
        DispPanelCount(pnlCnt)
    End Sub

    Private Sub ButtonAnsBack_Click(sender As Object, e As EventArgs) Handles ButtonAnsBack.Click
        gAnsMode = False
        FirstDisp()
    End Sub

    ''' <summary>
    ''' Saves the current play state with DataUpDate(False).
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        DataUpDate(False)
    End Sub

    ''' <summary>
    ''' Loads saved play data, rebuilds the panels from it and repaints the board.
    ''' </summary>
    Private Sub ButtonLoad_Click(sender As Object, e As EventArgs) Handles ButtonLoad.Click
        Dim pnlCnt As Integer = 0
        DataLoad()
        PanelMake_DataRead()
        picQst.Refresh()
        DispPanelCount(pnlCnt)
    End Sub

    ''' <summary>
    ''' Asks for a hint only in the 16x16 and 25x25 modes. In other modes, or when no hint comes
    ''' back, parentNo or childNo stays 0 and nothing changes.
    ''' </summary>
    Private Sub ButtonHint_Click(sender As Object, e As EventArgs) Handles ButtonHint.Click
        Dim parentNo As Integer = 0
        Dim childNo As Integer = 0
        Dim hintType As String = Nothing

        Select Case gGetPuzzl_GameMode
            Case cQ16x16, cQ16x16Diagonal
                Hint16x16(parentNo, childNo, hintType)
            Case cQ25x25
                Hint25x25(parentNo, childNo, hintType)
        End Select
        If parentNo = 0 Or childNo = 0 Then
            Exit Sub
        End If
        ' The child is marked with value 3 before PanelRemakeN and TableCopy rebuild the board
        ' data and the picture is repainted.
        NPinfo(parentNo).Childinfo(childNo).MarkCheck = 3
        PanelRemakeN()
        TableCopy()
        picQst.Refresh()
    End Sub

    Private Sub lblNo_Click(sender As Object, e As EventArgs) Handles lblNo1.Click, lblNo2.Click, lblNo3.Click, lblNo4.Click, lblNo5.Click, _
        lblNo6.Click, lblNo7.Click, lblNo8.Click, lblNo9.Click, lblNo10.Click, lblNo11.Click, lblNo12.Click, lblNo13.Click, lblNo14.Click, _
        lblNo15.Click, lblNo16.Click, lbl17.Click, lbl18.Click, lbl19.Click, lbl20.Click, lbl21.Click, lbl22.Click, lbl23.Click, lbl24.Click, lbl25.Click
        ' _Label holds the labels in digit order.
        LabelClickHint(_Label.IndexOf(sender) + 1)
    End Sub

End Class
