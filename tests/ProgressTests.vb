Imports EvtaLin

Public Class ProgressTests
    Inherits ProgramTest

    <Fact>
    Public Sub ABookmarkSavedBringsItsBoardBackAfterAChangeAndARestart()
        MakeBoard(0, "栞", 1, 5)
        F.Button2.PerformClick()
        StartSolving()
        ' With Ctrl held the click enters 6 in cell 2 rather than marking it. That entry is what
        ' the save in slot 1 must keep.
        ClickCell(2, 6, ctrl:=True)
        F.rdbSaveMark1.Checked = True
        F.ButtonSave.PerformClick()
        ' Saving to slot 1 writes GAMEID's MARK_1 column and enables the matching load choice.
        Assert.Equal(2L, Query("SELECT MARK_1 FROM GAMEID"))
        Assert.True(F.rbtLoadMark1.Enabled)

        ClickCell(3, 7, ctrl:=True)
        F.rbtLoadMark1.Checked = True
        F.ButtonLoad.PerformClick()
        ' The 7 entered after the save is gone once slot 1 is loaded. Cells 1 to 3 are back to 5,
        ' 6 and empty, and the label for 7 counts 0 of 9 again.
        Assert.Equal({5, 6, 0}, Board(3))
        Assert.Equal("7: 0/9", F._Label(6).Text)

        F.Dispose()
        F = StartProgram()
        ' After a restart the puzzle list flags the saved progress, and starting from slot 1
        ' rebuilds the same board from the database.
        Assert.Equal("有", F.DataGridView1.Rows(0).Cells(4).Value)
        StartSolving(F.rdbMark1)
        Assert.Equal({5, 6, 0}, Board(3))
    End Sub

    <Fact>
    Public Sub SavingOrLoadingWithNoChoiceIsRefused()
        MakeBoard(0, "", 1, 5)
        F.Button2.PerformClick()
        StartSolving()
        ClickCell(2, 6, ctrl:=True)
        ' The row count and the PanelNo sum are joined into one value, so the refused save and
        ' load can be shown to leave NPINFO untouched.
        Dim rows As Object = Query("SELECT COUNT(*) || '/' || SUM(PanelNo) FROM NPINFO")

        ' Each Answer comes before the click whose message it replies to.
        Answer(DialogResult.OK)
        F.ButtonSave.PerformClick()
        Answer(DialogResult.OK)
        F.ButtonLoad.PerformClick()

        Assert.Equal({"保存形式が選択されていません", "読み込み形式が選択されていません"}, Messages)
        Assert.Equal(rows, Query("SELECT COUNT(*) || '/' || SUM(PanelNo) FROM NPINFO"))
        Assert.Equal({5, 6}, Board(2))
    End Sub

    <Fact>
    Public Sub ALoadChoiceLeftFromAnotherPuzzleStaysUnchosenWhenItsSlotIsEmpty()
        MakeBoard(0, "A", 1, 5)
        F.Button2.PerformClick()
        Threading.Thread.Sleep(1000)            ' TIME_ID is the save time to the second
        MakeBoard(0, "B", 1, 3)
        F.Button2.PerformClick()
        StartSolving()
        F.rdbSaveMark2.Checked = True
        F.ButtonSave.PerformClick()
        F.rbtLoadMark2.Checked = True
        F.ButtonLoad.PerformClick()

        F.ButtonAnsBack.PerformClick()
        ChooseRow(1)
        F.ButtonAnsStart.PerformClick()
        Answer(DialogResult.OK)
        F.ButtonLoad.PerformClick()
        ' The board is still the one just started, with 3 in cell 1 and cell 2 empty, because the
        ' load was refused.
        Assert.Equal({3, 0}, Board(2))
        Assert.Equal({"読み込み形式が選択されていません"}, Messages)
    End Sub
End Class
