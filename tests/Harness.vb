Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports EvtaLin
Imports Mono.Data.Sqlite

' The tests share the program's module state, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts on a new evtalin.mdb made from src/evtalin.sql, beside EvtaLin.exe, with the
''' program started as NphClass.Main starts it, and drives Form1 as a user does.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Public Shared ReadOnly AppDir As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    Protected F As Form1
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private WithEvents dialogTimer As New Timer With {.Interval = 50}
    Private unansweredSince As Date?
    ''' <summary>What went wrong on the window's thread, and dialogs that had no answer.</summary>
    Private ReadOnly faults As New List(Of String)

    Protected Sub New()
        File.Delete(Path.Combine(AppDir, "evtalin.mdb"))
        Execute(File.ReadAllText(Path.Combine(AppDir, "evtalin.sql")))
        AddHandler Application.ThreadException, AddressOf Fault
        F = StartProgram()
        dialogTimer.Start()
    End Sub

    ''' <summary>What NphClass.Main does, with the window shown.</summary>
    Protected Shared Function StartProgram() As Form1
        TblSet_Base()
        InitialVal()
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogTimer.Dispose()
        RemoveHandler Application.ThreadException, AddressOf Fault
        F.Dispose()
        Assert.Empty(faults)
    End Sub

    Private Sub Fault(sender As Object, e As Threading.ThreadExceptionEventArgs)
        faults.Add(e.Exception.ToString())
    End Sub

    Protected Shared Sub Execute(ByVal sql As String)
        Using c As New SqliteConnection("Data Source=" & Path.Combine(AppDir, "evtalin.mdb"))
            c.Open()
            Using cmd As SqliteCommand = c.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Protected Shared Function Query(ByVal sql As String) As Object
        Using c As New SqliteConnection("Data Source=" & Path.Combine(AppDir, "evtalin.mdb"))
            c.Open()
            Using cmd As SqliteCommand = c.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The next modal window gets this answer: a DialogResult for a message box, a file path for a
    ''' file dialog (Nothing cancels it).
    ''' </summary>
    Protected Sub Answer(ByVal reply As Object)
        answers.Enqueue(reply)
    End Sub

    ''' <summary>
    ''' The newest shown dialog gets the next answer; a closed one may stay among the open forms,
    ''' hidden, to be shown again. A dialog left with no answer for 30 s is cancelled, and the test
    ''' fails.
    ''' </summary>
    Private Sub dialogTimer_Tick(sender As Object, e As EventArgs) Handles dialogTimer.Tick
        Dim open As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o IsNot F AndAlso o.Visible)
        If open Is Nothing Then
            unansweredSince = Nothing
            Return
        End If
        If answers.Count = 0 Then
            If unansweredSince Is Nothing Then unansweredSince = Date.Now
            If Date.Now - unansweredSince.Value > TimeSpan.FromSeconds(30) Then
                faults.Add("A dialog had no answer: " & open.Text)
                open.DialogResult = DialogResult.Cancel
            End If
            Return
        End If
        Dim reply As Object = answers.Dequeue()
        Dim text As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then
            Messages.Add(CStr(text.GetValue(open)))
            open.DialogResult = CType(reply, DialogResult)
        ElseIf reply Is Nothing Then
            open.DialogResult = DialogResult.Cancel
        Else
            ' The file name box is the dialog's last plain combo box.
            open.Controls.Cast(Of Control)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = CStr(reply)
            For Each c As Control In open.Controls
                If TypeOf c Is Button AndAlso (c.Text = "Open" Or c.Text = "Save") Then CType(c, Button).PerformClick()
            Next
        End If
    End Sub

    Protected Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>
    ''' A mouse click on candidate digit of cell, as picQst_MouseUp reads it: the cursor over the
    ''' candidate, then the button's release. Ctrl is held through the form's key events.
    ''' </summary>
    Protected Sub ClickCell(ByVal cell As Integer, ByVal digit As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left, Optional ByVal ctrl As Boolean = False)
        Dim child As NoInfo = NPinfo(cell).Childinfo(digit)
        Dim p As New Point(child.ShowX + child.ShowWidth \ 2, child.ShowY + child.ShowHeight \ 2)
        Application.DoEvents()
        If ctrl Then Raise(F, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
        Cursor.Position = F.picQst.PointToScreen(p)
        Raise(F.picQst, "OnMouseUp", New MouseEventArgs(button, 1, p.X, p.Y, 0))
        If ctrl Then Raise(F, "OnKeyUp", New KeyEventArgs(Keys.ControlKey))
        Application.DoEvents()
    End Sub

    ''' <summary>The user clicks row index of the puzzle list.</summary>
    Protected Sub ChooseRow(ByVal index As Integer)
        F.DataGridView1.CurrentCell = F.DataGridView1.Rows(index).Cells(0)
        Raise(F.DataGridView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
    End Sub

    ''' <summary>
    ''' The make screen: menu 問題を作る, the board type (RadioButton1..7 are modes 0..6), the name,
    ''' 次へ進む, then a click on each given digit (cell, digit).
    ''' </summary>
    Protected Sub MakeBoard(ByVal mode As Integer, ByVal name As String, ParamArray givens() As Integer)
        F.問題作成ToolStripMenuItem.PerformClick()
        CType(F.GroupBox1.Controls("RadioButton" & (mode + 1)), RadioButton).Checked = True
        F.txtModaiName.Text = name
        F.Button1.PerformClick()
        For i As Integer = 0 To givens.Length - 1 Step 2
            ClickCell(givens(i), givens(i + 1))
        Next
    End Sub

    ''' <summary>A 9x9 solution: digit of row r, column c (both from 0).</summary>
    Protected Shared Function Solution9(ByVal r As Integer, ByVal c As Integer) As Integer
        Return (r * 3 + r \ 3 + c) Mod 9 + 1
    End Function

    ''' <summary>Givens for MakeBoard: every 9x9 cell of the solution but the cells left out.</summary>
    Protected Shared Function SolvedGivens(ParamArray leftOut() As Integer) As Integer()
        Dim givens As New List(Of Integer)
        For cell As Integer = 1 To 81
            If Array.IndexOf(leftOut, cell) < 0 Then givens.AddRange({cell, Solution9((cell - 1) \ 9, (cell - 1) Mod 9)})
        Next
        Return givens.ToArray()
    End Function

    ''' <summary>Menu 問題を解く, the first row, a start choice and 開始.</summary>
    Protected Sub StartSolving(Optional ByVal choice As RadioButton = Nothing)
        F.ToolStripMenuItem1.PerformClick()
        ChooseRow(0)
        If choice IsNot Nothing Then choice.Checked = True
        F.ButtonAnsStart.PerformClick()
    End Sub

    Protected Shared Function Board(ByVal cells As Integer) As Integer()
        Return Enumerable.Range(1, cells).Select(Function(i) NPinfo(i).PanelNo).ToArray()
    End Function
End Class
