Public Class NphClass
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '　数独パズルの問題の作成
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Public Sub QuestTableMake()
        '初期化
        Dim x_Num As Integer
        Dim x_Sq As Integer
        ' Modes 0 and 1 use 9 per side, 2 and 3 use 16, and 4 uses 25. Any other mode leaves both
        ' values at 0.
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                x_Num = 9 'サイズ
                ' Total cells are the side squared, for example 9 × 9 = 81.
                x_Sq = 81 '総升数
            Case cQ16x16, cQ16x16Diagonal
                x_Num = 16 'サイズ
                x_Sq = 256 '総升数
            Case cQ25x25
                x_Num = 25 'サイズ
                x_Sq = 625 '総升数
        End Select
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    <STAThread()> _
    Public Shared Sub Main()
        ' Both setup calls run before Form1 is created.
        Call TblSet_Base()  '基盤データの設定
        Call InitialVal()   '各種初期化
        Dim Start As New Form1
        ' Blocks until the main window closes, then Main returns.
        Application.Run(Start)

    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
End Class
''次のアイテムの情報を格納する構造体  NextStart Object
Public Structure NoInfo
    Dim MarkCheck As Integer        'マークされているかどうを 0=マークされていない 1,2,3,4...?=マークされている
    Dim ShowFLG As Boolean          '何も書かれていないか 
    Dim ShowX As Integer            'ボタン、ラベル等の表示座標
    Dim ShowY As Integer
    Dim ShowWidth As Integer        '幅
    Dim ShowHeight As Integer       '長さ
End Structure
''保留した数などの情報を格納する構造体  SupplyStart Object
Public Structure supp
    Property MarkCheck As Integer        'マークされているかどうを 0=マークされていない 1,2,3,4...?=マークされている
    Dim ShowFLG As Boolean          '何も書かれていないか 
    Dim ShowX As Integer            'ラベルの表示座標
    Dim ShowY As Integer
    Property ShowWidth As Integer        '幅
    Property ShowHeight As Integer       '長さ
End Structure
