Imports EvtaLin

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartShowsTheStoredPuzzlesOnTheSolveList()
        Execute("INSERT INTO GAMEID VALUES ('261215120000', '初級', 1, 3, 0, 0, 0, 0, 0, 0)")
        F.Dispose()
        ' The GAMEID row is inserted directly, and restarting the program makes the puzzle list
        ' read that row at startup.
        F = StartProgram()

        Assert.True(F.DataGridView1.Visible And F.GroupBoxAns.Visible)
        Assert.Equal(1, F.DataGridView1.Rows.Count)
        Assert.Equal({"初級", "16x16", "○", "○"}, Enumerable.Range(0, 4).Select(Function(i) F.DataGridView1.Rows(0).Cells(i).Value.ToString()))
        Assert.True(F.ButtonAnsStart.Enabled)
        ' A new list starts from the beginning. The answer choice is enabled, but slot 1 stays
        ' disabled because the row has no saved progress.
        Assert.True(F.rdbFirst.Checked And F.rdbAns.Enabled And Not F.rdbMark1.Enabled)
    End Sub
End Class
