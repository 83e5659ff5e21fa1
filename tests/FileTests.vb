Imports System.IO
Imports System.Text
Imports EvtaLin

''' <summary>
''' Drives Form1 through the ProgramTest helpers to test importing and exporting boards as text, and
''' editing and deleting stored puzzles. Each test builds a board with MakeBoard and queues a file
''' path with Answer before pressing the button that opens a file dialog. It then checks the cells
''' through Board, the lines written to the file, or the database through Query. Files are written
''' and read as Shift_JIS. A board must be stored with Button2 before it shows in the list that
''' StartEditing and the delete test take row 0 from.
''' </summary>
Public Class FileTests
    Inherits ProgramTest

    Private Shared ReadOnly ShiftJis As Encoding = Encoding.GetEncoding("Shift_JIS")

    ''' <summary>
    ''' A new text file in a folder of the tests' own. Mono's file dialog shows the folder that it last
    ''' used, and can hang when it is closed while it draws a picture file of that folder.
    ''' </summary>
    Private Shared Function TempFile(ByVal ParamArray lines() As String) As String
        ' A new GUID name per call keeps each test's file apart, while CreateDirectory reuses the
        ' folder if it already exists.
        Dim name As String = Path.Combine(Directory.CreateDirectory(Path.Combine(AppDir, "files")).FullName, Guid.NewGuid().ToString("N") & ".txt")
        ' With no lines no file is written, so an export gets a path that does not exist yet.
        If lines.Length > 0 Then File.WriteAllLines(name, lines, ShiftJis)
        Return name
    End Function

    ''' <summary>The edit list, its first row and 修正開始.</summary>
    Private Sub StartEditing()
        F.問題修正削除ToolStripMenuItem.PerformClick()
        ChooseRow(0)
        F.ButtonEditStart.PerformClick()
    End Sub

    <Fact>
    Public Sub ImportingA9x9FilePlacesItsDigits()
        MakeBoard(0, "")
        Dim name As String = TempFile("530 070 000", "600 195 000", "", "題名", "098 000 060", "800 060 003",
                                      "400 803 001", "700 020 006", "060 000 280", "000 419 005", "000 080 079")
        Answer(name)
        F.ButtonImport.PerformClick()

        ' Cells 1-18 come from the first two lines, and cells 19-21 start at "098", so the blank
        ' line and the 題名 line add no cells.
        Assert.Equal({5, 3, 0, 0, 7, 0, 0, 0, 0, 6, 0, 0, 1, 9, 5, 0, 0, 0, 0, 9, 8}, Board(21))
        Assert.Equal({0, 0, 0, 0, 8, 0, 0, 7, 9}, Board(81).Skip(72))
        Assert.False(F.ButtonImport.Enabled)
    End Sub

    <Fact>
    Public Sub ALinkedBoardExportedImportsBackTheSame()
        MakeBoard(6, "五連", 1, 1, 61, 2, 109, 3, 205, 4, 301, 5, 481, 6, 155, 7)
        ' Stores the board so that it appears in the edit list.
        F.Button2.PerformClick()
        StartEditing()
        Dim made As Integer() = Board(625)
        Dim name As String = TempFile()
        Answer(name)
        F.ButtonExport.PerformClick()
        Assert.Equal(21, File.ReadAllLines(name, ShiftJis).Length)

        ' A new empty board of the same type, so the match below comes from the import alone.
        MakeBoard(6, "")
        Answer(name)
        F.ButtonImport.PerformClick()
        Assert.Equal(made, Board(625))
    End Sub

    <Fact>
    Public Sub AFileOfNoDigitLinesOrACancelledDialogLeavesTheBoardEmpty()
        MakeBoard(0, "")
        ' Even "題名 123" and "-- 456" give no cells: a line with other text is not read as a row.
        Answer(TempFile("", "   ", "題名 123", "-- 456"))
        F.ButtonImport.PerformClick()
        Answer(Nothing)
        F.ButtonImport.PerformClick()
        Assert.Equal(0, PanelCount())
        Assert.True(F.ButtonImport.Enabled)
    End Sub

    <Fact>
    Public Sub ExportWritesTheBoardAsText()
        ' Cell 81 is row 9, column 9, so its 9 ends the last line.
        MakeBoard(0, "書出", 1, 5, 2, 3, 81, 9)
        F.Button2.PerformClick()
        StartEditing()
        Dim name As String = TempFile()
        Answer(name)
        F.ButtonExport.PerformClick()
        Assert.Equal({"530 000 000", "000 000 000", "000 000 000", "000 000 000", "000 000 000",
                      "000 000 000", "000 000 000", "000 000 000", "000 000 009"}, File.ReadAllLines(name, ShiftJis))
    End Sub

    <Fact>
    Public Sub ExportLaysOutTwoDigitCellsAndLinkedGrids()
        MakeBoard(2, "", 1, 12, 256, 3)
        Dim name As String = TempFile()
        ExportSave(name)
        Dim lines As String() = File.ReadAllLines(name, ShiftJis)
        ' A 16x16 cell takes two characters: 12 fills the first two, and the 3 in cell 256 is
        ' written as "03".
        Assert.Equal("12000000 00000000 00000000 00000000", lines(0))
        Assert.Equal("00000000 00000000 00000000 00000003", lines(15))

        ' Four grids: grid 1 above, 2 and 3 beside each other, 4 below; a shared box is written once.
        MakeBoard(5, "", 1, 1, 55, 2, 301, 3, 209, 4)
        ExportSave(name)
        lines = File.ReadAllLines(name, ShiftJis)
        Assert.Equal(21, lines.Length)
        ' The eight spaces are the width of "000 000 ", so grid 1 sits above the middle three
        ' columns.
        Assert.Equal("        100 000 000", lines(0))
        Assert.Equal("000 000 200 000 000 000 004", lines(6))
        Assert.Equal("000 000 000     000 000 000", lines(9))
        Assert.Equal("000 000 300 000 000 000 000", lines(12))
        Assert.Equal("        000 000 000", lines(20))
    End Sub

    <Fact>
    Public Sub EditingRewritesThePuzzleAndResetsItsProgress()
        MakeBoard(0, "修正", 1, 5)
        F.Button2.PerformClick()
        StartSolving()
        ' Saves progress to mark 1 so the test can show that editing clears it.
        F.rdbSaveMark1.Checked = True
        F.ButtonSave.PerformClick()

        StartEditing()
        Assert.True(gEditMode And F.GroupBoxEdit.Visible And F.picQst.Visible)
        Assert.Equal("修正", F.LabelMondaiName.Text)
        Assert.Equal({5, 0}, Board(2))
        ClickCell(2, 6)
        F.ButtonEditWrite.PerformClick()

        Assert.Equal(6L, Query("SELECT PanelNo FROM NPINFO WHERE MARK = 4 AND TBLNO = 2"))
        ' Both the mark count and the MARK = 1 rows saved earlier are gone after the rewrite.
        Assert.Equal(0L, Query("SELECT MARK_1 FROM GAMEID"))
        Assert.Equal(0L, Query("SELECT COUNT(*) FROM NPINFO WHERE MARK = 1"))
        Assert.Equal(" ", F.DataGridView1.Rows(0).Cells(4).Value)
        Assert.True(F.DataGridView1.Visible And F.GroupBoxEditDelete.Visible And Not F.picQst.Visible)

        F.ButtonEditStart.PerformClick()
        ' Leaving a second edit session returns to the list with edit mode off.
        F.ButtonEditBack.PerformClick()
        Assert.True(F.DataGridView1.Visible And Not F.picQst.Visible And Not gEditMode)
    End Sub

    <Fact>
    Public Sub DeletingRemovesThePuzzleAndAllItsRows()
        MakeBoard(0, "消す", 1, 5)
        F.Button2.PerformClick()
        F.問題修正削除ToolStripMenuItem.PerformClick()
        ChooseRow(0)
        F.ButtonDelete.PerformClick()

        Assert.Equal(0L, Query("SELECT COUNT(*) FROM GAMEID"))
        Assert.Equal(0L, Query("SELECT COUNT(*) FROM NPINFO"))
        Assert.Equal(0, F.DataGridView1.Rows.Count)
        ' With the list empty, nothing can be chosen to edit.
        Assert.False(F.ButtonEditStart.Enabled)
    End Sub
End Class
