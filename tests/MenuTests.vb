Imports System.Diagnostics
Imports System.IO
Imports EvtaLin

Public Class MenuTests
    Inherits ProgramTest

    <Fact>
    Public Sub ThePuzzleMenuLeavesABoardOnlyTheWayItCame()
        MakeBoard(0, "", 1, 5)
        F.PUZZLEToolStripMenuItem.PerformClick()
        Assert.Equal({True, False, False}, {F.問題作成ToolStripMenuItem.Enabled, F.ToolStripMenuItem1.Enabled, F.問題修正削除ToolStripMenuItem.Enabled})
        F.問題作成ToolStripMenuItem.PerformClick()
        Assert.True(F.GroupBox1.Visible And F.GroupBox1.Enabled And Not F.picQst.Visible)

        F.Button1.PerformClick()
        ClickCell(1, 5)
        F.Button2.PerformClick()
        F.PUZZLEToolStripMenuItem.PerformClick()
        F.ToolStripMenuItem1.PerformClick()
        Assert.True(F.GroupBoxAns.Visible And Not F.GroupBox1.Visible)
        ChooseRow(0)
        F.ButtonAnsStart.PerformClick()
        F.PUZZLEToolStripMenuItem.PerformClick()
        Assert.Equal({False, True, False}, {F.問題作成ToolStripMenuItem.Enabled, F.ToolStripMenuItem1.Enabled, F.問題修正削除ToolStripMenuItem.Enabled})
        F.ToolStripMenuItem1.PerformClick()
        Assert.True(F.GroupBoxAns.Visible And Not F.picQst.Visible And Not F.GroupBoxMark.Visible)

        F.PUZZLEToolStripMenuItem.PerformClick()
        F.問題修正削除ToolStripMenuItem.PerformClick()
        Assert.True(F.GroupBoxEditDelete.Visible And Not F.GroupBoxAns.Visible)
    End Sub

    ''' <summary>
    ''' The program as its users start it, in its own process on the test display: once its menu or
    ''' its message's OK button shows (for up to a minute), it is running, and the keys typed end it.
    ''' </summary>
    Private Shared Sub TypedKeysEndTheProgram(ByVal ParamArray typed() As String)
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDir, "EvtaLin.exe") & """") With {.UseShellExecute = False})
        Try
            For tries As Integer = 1 To 120
                Dim search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name ""^(MenuStrip1|OK)$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                search.StandardOutput.ReadToEnd()
                search.WaitForExit()
                If search.ExitCode = 0 Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Threading.Thread.Sleep(1000)
            Assert.False(program.HasExited)
            Keys(typed)
            Assert.True(program.WaitForExit(15000))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    ''' <summary>Keys typed into the window in the middle of the screen, where the program opens.</summary>
    Private Shared Sub Keys(ByVal ParamArray keys() As String)
        Process.Start("xdotool", "mousemove 960 540").WaitForExit()
        For Each k As String In keys
            Process.Start("xdotool", "key " & k).WaitForExit()
            Threading.Thread.Sleep(500)
        Next
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        F.Hide()
        TypedKeysEndTheProgram("alt+f", "x")
    End Sub

    <Fact>
    Public Sub WithoutTheDatabaseTheProgramSaysSoAndStops()
        F.Hide()
        File.Delete(Path.Combine(AppDir, "evtalin.mdb"))
        TypedKeysEndTheProgram("Return")            ' its message waits for the user
    End Sub
End Class
