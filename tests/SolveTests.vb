Imports EvtaLin

Public Class SolveTests
    Inherits ProgramTest

    <Fact>
    Public Sub AStoredPuzzleStartsFromTheBeginningAndACtrlClickEntersADigit()
        MakeBoard(0, "解く", 1, 5, 2, 6)
        F.Button2.PerformClick()
        StartSolving(F.rdbFirst)

        ' Solving mode shows the board and the save panel and hides the puzzle list.
        Assert.True(gAnsMode And F.picQst.Visible And F.GroupBoxAnsSave.Visible And Not F.DataGridView1.Visible)
        Assert.Equal("解く", F.lblMndaiName.Text)
        Assert.Equal({5, 6, 0}, Board(3))
        ' Given cells are locked so that clicks cannot change them.
        Assert.True(NPinfo(1).PnlLock)

        ClickCell(3, 7)                     ' a plain click only marks
        Assert.Equal(0, NPinfo(3).PanelNo)
        ClickCell(3, 7, ctrl:=True)
        Assert.Equal(7, NPinfo(3).PanelNo)
        ' _Label(n) shows digit n+1 as placed count over its total, so index 6 is digit 7.
        Assert.Equal("7: 1/9", F._Label(6).Text)
        Assert.False(F._Label(9).Visible)
        ClickCell(3, 7, MouseButtons.Right)
        Assert.Equal(0, NPinfo(3).PanelNo)
        Assert.Equal("7: 0/9", F._Label(6).Text)

        F.ButtonAnsBack.PerformClick()
        Assert.True(F.DataGridView1.Visible And Not F.picQst.Visible And Not gAnsMode)
    End Sub

    <Fact>
    Public Sub ALeftClickMarksACandidateWithTheChosenMark()
        MakeBoard(0, "", 1, 5)
        F.Button2.PerformClick()
        StartSolving()
        F.rbtMarkMaru.Checked = True
        ClickCell(2, 3)
        F.rbtMarkEQU.Checked = True
        ClickCell(2, 4)
        ' The chosen mark sets the value stored: Maru gives 1 and EQU gives 2.
        Assert.Equal({1, 2}, {NPinfo(2).Childinfo(3).MarkCheck, NPinfo(2).Childinfo(4).MarkCheck})
        ClickCell(2, 3, MouseButtons.Right)
        Assert.Equal(0, NPinfo(2).Childinfo(3).MarkCheck)
    End Sub

    <Fact>
    Public Sub FillingTheLastCellStoresTheAnswerThatShowAnswerThenLoads()
        MakeBoard(0, "完成", SolvedGivens(80, 81))
        F.Button2.PerformClick()
        StartSolving()
        ClickCell(80, Solution9(8, 7), ctrl:=True)
        ' Filling cell 80 does not complete the puzzle, so CMP_FLG stays 0 until cell 81 is
        ' filled.
        Assert.Equal(0L, Query("SELECT CMP_FLG FROM GAMEID"))
        ClickCell(81, 1)                    ' one candidate left: a plain click enters it
        Assert.Equal(Solution9(8, 8), NPinfo(81).PanelNo)

        ' Completion sets CMP_FLG and stores all 81 cells as MARK 5 rows, leaving no rows with
        ' MARK below 4.
        Assert.Equal(1L, Query("SELECT CMP_FLG FROM GAMEID"))
        Assert.Equal(81L, Query("SELECT COUNT(*) FROM NPINFO WHERE MARK = 5 AND PanelNo <> 0"))
        Assert.Equal(0L, Query("SELECT COUNT(*) FROM NPINFO WHERE MARK < 4"))

        F.ButtonAnsBack.PerformClick()
        Assert.Equal("○", F.DataGridView1.Rows(0).Cells(3).Value)
        StartSolving(F.rdbAns)
        ' Cell i of the loaded answer is compared with Solution9 at row i\9 and column i Mod 9.
        ' For example, i = 80 gives row 8, column 8.
        Assert.Equal(Enumerable.Range(0, 81).Select(Function(i) Solution9(i \ 9, i Mod 9)), Board(81))
    End Sub

    <Fact>
    Public Sub OnA25x25BoardAClickOpensTheHelperWindowThatEntersTheDigit()
        MakeBoard(4, "")
        ' On this board a click opens the helper window instead of entering a digit.
        ClickCell(1, 1)
        Assert.True(gSuppFLG)
        Assert.Equal(0, NPinfo(1).PanelNo)
        Dim slot As supp = gSuppTBL(17)
        ' The click position is slot 17's position plus the window's display offset, 5 pixels
        ' inside the slot.
        F.NpClickPosGet(gSuppDispX + slot.ShowX + 5, gSuppDispY + slot.ShowY + 5, 0)
        Assert.Equal(17, NPinfo(1).PanelNo)
        ' Cell 25 ends row 1, so once 17 is entered in cell 1, digit 17 is struck there.
        Assert.False(NPinfo(25).Childinfo(17).ShowFLG)
    End Sub

    <Fact>
    Public Sub TheDigitLabelsCountEachSharedCellOfALinkedBoardOnce()
        MakeBoard(5, "", 55, 3, 1, 4)
        F.Button2.PerformClick()
        StartSolving()
        ' Four grids of 81 share four boxes: 288 cells, 32 of each digit.
        Assert.Equal("3: 1/32", F._Label(2).Text)
        Assert.Equal("4: 1/32", F._Label(3).Text)
    End Sub
End Class
