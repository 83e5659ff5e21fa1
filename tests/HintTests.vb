Imports EvtaLin

Public Class HintTests
    Inherits ProgramTest

    <Fact>
    Public Sub OnA16x16BoardTheHintMarksTheForcedDigitThatAClickEnters()
        ' Row 1 holds 1..15, so its last cell can only take 16.
        MakeBoard(2, "", Enumerable.Range(1, 15).SelectMany(Function(i) {i, i}).ToArray())
        F.Button2.PerformClick()
        StartSolving()
        F.ButtonHint.PerformClick()
        ' Cell i gets digit i for i from 1 to 15, because the pairs run 1,1,2,2 up to 15,15. Cell
        ' 16 then closes row 1 and is the one cell the hint marks, with mark value 3, on digit 16.
        Assert.Equal(3, NPinfo(16).Childinfo(16).MarkCheck)

        ' The click asks for digit 1, yet 16 is entered: a click on a cell the hint has marked
        ' enters the marked digit.
        ClickCell(16, 1)
        Assert.Equal(16, NPinfo(16).PanelNo)
    End Sub

    <Fact>
    Public Sub TheHintFindsADigitWithOnePlaceLeftInABox()
        ' 16 in rows 2..4 and columns 2..4 outside box 1 leaves it only cell 1 there.
        MakeBoard(2, "", 21, 16, 41, 16, 61, 16, 66, 16, 131, 16, 196, 16)
        F.Button2.PerformClick()
        StartSolving()
        F.ButtonHint.PerformClick()
        Assert.Equal(3, NPinfo(1).Childinfo(16).MarkCheck)
        ' Summing over all 256 cells and 16 digits shows that the hint places exactly one mark.
        Assert.Equal(1, Enumerable.Range(1, 256).Sum(Function(i) Enumerable.Range(1, 16).Count(Function(j) NPinfo(i).Childinfo(j).MarkCheck = 3)))
    End Sub

    <Fact>
    Public Sub ADigitLabelMarksExactlyTheEmptyCellsWhereItMayGo()
        MakeBoard(0, "", 1, 5, 14, 6, 80, 5)
        F.Button2.PerformClick()
        StartSolving()
        F.ButtonHint.PerformClick()                 ' 9x9 has no hint routine
        Assert.Empty(Enumerable.Range(1, 81).Where(Function(i) NPinfo(i).Childinfo(5).MarkCheck = 3))

        Raise(F.lblNo5, "OnClick", EventArgs.Empty)
        Dim marked = Enumerable.Range(1, 81).Where(Function(i) NPinfo(i).Childinfo(5).MarkCheck = 3).ToArray()
        ' A digit label marks every empty cell that still shows 5 as a candidate, and marks no
        ' other cell.
        Assert.Equal(Enumerable.Range(1, 81).Where(Function(i) NPinfo(i).PanelNo = 0 And NPinfo(i).Childinfo(5).ShowFLG), marked)
        Assert.Contains(41, marked)
        Assert.DoesNotContain(2, marked)            ' row 1 has its 5

        Raise(F.lblNo6, "OnClick", EventArgs.Empty)
        ' A second label click clears the first digit's marks. Cell 37 opens row 5, which has no
        ' 6, so it is marked.
        Assert.Empty(Enumerable.Range(1, 81).Where(Function(i) NPinfo(i).Childinfo(5).MarkCheck = 3))
        Assert.Equal(3, NPinfo(37).Childinfo(6).MarkCheck)
        ClickCell(37, 1)                            ' the marked digit is entered
        Assert.Equal(6, NPinfo(37).PanelNo)
    End Sub
End Class
