Imports EvtaLin

Public Class MakeTests
    Inherits ProgramTest

    <Fact>
    Public Sub AMadePuzzleIsStoredAndListedOnBothLists()
        MakeBoard(1, "対角", 1, 5, 11, 6)
        F.Button2.PerformClick()

        Assert.Equal(1L, Query("SELECT COUNT(*) FROM GAMEID WHERE NAME_ID = '対角' AND GAME_TYPE = 1"))
        Assert.Equal(5L, Query("SELECT PanelNo FROM NPINFO WHERE MARK = 4 AND TBLNO = 1 AND PanelLock = 1"))
        Assert.Equal(81L, Query("SELECT COUNT(*) FROM NPINFO WHERE MARK = 0"))
        Assert.True(F.GroupBox1.Visible And F.GroupBox1.Enabled And Not F.picQst.Visible)
        F.ToolStripMenuItem1.PerformClick()
        Assert.Equal("対角", F.DataGridView1.Rows(0).Cells(0).Value)
        F.問題修正削除ToolStripMenuItem.PerformClick()
        Assert.Equal("対角", F.DataGridView1.Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub AnEmptyBoardIsRefusedAndGoingBackAsksFirst()
        MakeBoard(0, "空")
        Answer(DialogResult.OK)
        F.Button2.PerformClick()
        Assert.Equal({"問題が作成されていません"}, Messages)
        Assert.Equal(0L, Query("SELECT COUNT(*) FROM GAMEID"))

        ClickCell(1, 5)
        Answer(DialogResult.No)
        F.Button3.PerformClick()
        Assert.True(F.picQst.Visible And F.GroupBox2.Visible)
        Answer(DialogResult.Yes)
        F.Button3.PerformClick()
        Assert.Equal(3, Messages.Count)
        Assert.True(F.GroupBox1.Visible And Not F.picQst.Visible)
    End Sub

    <Fact>
    Public Sub PlacedDigitsStrikeTheirRowColumnAndBoxAndARightClickGivesThemBack()
        MakeBoard(0, "", 41, 5)
        Assert.False(NPinfo(37).Childinfo(5).ShowFLG)   ' row
        Assert.False(NPinfo(5).Childinfo(5).ShowFLG)    ' column
        Assert.False(NPinfo(31).Childinfo(5).ShowFLG)   ' box
        Assert.True(NPinfo(1).Childinfo(5).ShowFLG)
        Assert.True(NPinfo(37).Childinfo(4).ShowFLG)

        ClickCell(41, 5, MouseButtons.Right)
        Assert.Equal(0, NPinfo(41).PanelNo)
        Assert.True(NPinfo(37).Childinfo(5).ShowFLG)
    End Sub

    <Fact>
    Public Sub OnADiagonalBoardTheDiagonalsStrikeToo()
        MakeBoard(1, "", 1, 7)
        Assert.False(NPinfo(81).Childinfo(7).ShowFLG)   ' same diagonal
        Assert.False(NPinfo(41).Childinfo(7).ShowFLG)   ' the centre, on both
        Assert.True(NPinfo(33).Childinfo(7).ShowFLG)    ' the other diagonal

        MakeBoard(0, "", 1, 7)
        Assert.True(NPinfo(81).Childinfo(7).ShowFLG)
    End Sub

    <Fact>
    Public Sub OnLinkedBoardsASharedCellStrikesInBothGrids()
        ' Cell 55 of grid 1 (its box 7) is cell 107 of grid 2 (its box 3).
        MakeBoard(5, "", 55, 3)
        Assert.Equal(3, NPinfo(107).PanelNo)
        Assert.False(NPinfo(101).Childinfo(3).ShowFLG)  ' grid 2's row
        Assert.False(NPinfo(179).Childinfo(3).ShowFLG)  ' grid 2's column
        Assert.False(NPinfo(1).Childinfo(3).ShowFLG)    ' grid 1's column
        Assert.True(NPinfo(209).Childinfo(3).ShowFLG)   ' grid 3 shares no line with it

        ' Five grids: cell 61 of grid 1 (box 9) is cell 201 of the centre grid (box 1).
        MakeBoard(6, "", 61, 8)
        Assert.Equal(8, NPinfo(201).PanelNo)
        Assert.False(NPinfo(209).Childinfo(8).ShowFLG)
        Assert.False(NPinfo(55).Childinfo(8).ShowFLG)
    End Sub

    <Fact>
    Public Sub AClickIsTakenAsTheCellUnderIt()
        MakeBoard(0, "")
        ' Cells are 45 wide from x 10, with a 1 pixel gap and 3 between boxes: column 4 is 150..195.
        Assert.Equal(40, PicClickFirst(160, 200, 9))
        Assert.Equal(1, PicClickFirst(10, 10, 9))
        Assert.Equal(0, PicClickFirst(148, 200, 9))
        Assert.Equal(0, PicClickFirst(5, 5, 9))

        MakeBoard(5, "")
        ' Twins of a shared box lie on one spot: the lower-numbered grid's copy is taken.
        Assert.Equal(55, PicClickFirstConnect(NPinfo(107).ShowX + 5, NPinfo(107).ShowY + 5))
        Assert.Equal(101, PicClickFirstConnect(NPinfo(101).ShowX + 5, NPinfo(101).ShowY + 5))
        Assert.Equal(0, PicClickFirstConnect(NPinfo(1).ShowX - 5, NPinfo(1).ShowY))
    End Sub
End Class
