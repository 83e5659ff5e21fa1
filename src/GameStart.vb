Imports System.Reflection
Imports System.Text
Imports System.IO
Imports System.Data.OleDb
Module GameStart
    Public Sub QuestMake()

    End Sub

    ''' <summary>
    ''' The database file is looked up next to the executable, not in the working directory. This
    ''' must run before any routine opens gOleConText.
    ''' </summary>
    Public Sub InitialVal()
        Dim sPath As String
        Dim dbPath As String

        sPath = GetAppPath()
        dbPath = sPath & "\evtalin.mdb"

        ' The connection text is built in two pieces: provider and data source first, then the
        ' security options. Each OleDbConnection in this module is created from gOleConText, so
        ' both loaders use whatever text this routine last assembled.
        gOleConText = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath
        gOleConText += ";Persist Security Info=False;User ID=Admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

    End Sub

    ''' <summary>
    ''' Sizes the shared tables and must run before every other routine here. NPinfo and NPinfoBack
    ''' have entries 0..625 with cells at 1..625. Candidates and support entries use 1..25, and
    ''' support also uses 0.
    ''' </summary>
    Public Sub TblSet_Base()
        Dim Wd As Integer
        Dim Hei As Integer
        Dim supNo As Integer = 0
        Dim dummyNo As Integer = 0
        Dim tbl_X As Integer
        Dim tbl_Y As Integer
        Dim dispX As Integer = 0
        Dim dispY As Integer = 0

        'サポート画面抽出設定
        Wd = 40
        Hei = 30
        tbl_X = 0
        tbl_Y = 0
        ' gSuppDispWidth is five box widths, 5 x 40 = 200. Support entry 0 below gets the same
        ' width, so the strip spans the whole five-column support grid.
        gSuppDispWidth = Wd * 5

        ' ReDim without Preserve replaces the arrays. A second call to TblSet_Base therefore
        ' discards every placed digit, flag and coordinate, whereas TblSet_BaseClear resets the
        ' contents and keeps the arrays.
        ReDim NPinfo(625)
        ReDim NPinfoBack(625)
        ReDim ReadChildInfo(25)
        ReDim gSuppTBL(25)


        'サポート(お題)グループの座標設定
        For supNo = 0 To 25
            ' Every support entry starts hidden with MarkCheck 0. Entry 0 and entries 1..25 differ
            ' only in where their rectangles sit.
            gSuppTBL(supNo).ShowFLG = False
            gSuppTBL(supNo).MarkCheck = 0
            If supNo = 0 Then
                gSuppTBL(0).ShowX = 0
                gSuppTBL(0).ShowY = 150
                gSuppTBL(0).ShowWidth = Wd * 5
                gSuppTBL(0).ShowHeight = Hei
            Else
                ' Entries 1..25 form a 5x5 grid of 40x30 boxes. Example: entry 7 gives column 1,
                ' row 1, so (40,30). Entry 0 is a 200-wide strip at y 150, directly under the five
                ' rows.
                tbl_X = ((supNo - 1) Mod 5)
                ' Int floors the Double quotient before it is stored. Without it, assigning (supNo
                ' - 1) / 5 to an Integer would round to nearest, so entry 4, with 3/5 = 0.6, would
                ' land in row 1 instead of row 0.
                tbl_Y = Int((supNo - 1) / 5)

                dispX = Wd * tbl_X
                dispY = Hei * tbl_Y
                gSuppTBL(supNo).ShowX = dispX
                gSuppTBL(supNo).ShowY = dispY
                gSuppTBL(supNo).ShowWidth = Wd
                gSuppTBL(supNo).ShowHeight = Hei
            End If
        Next supNo

        '教科書の初期化
        For dummyNo = 0 To 625
            ' Initialize runs on every element, 0 included, before any Childinfo slot is touched.
            ' The loops below then write Childinfo(1..25) directly, so they rely on Initialize
            ' having given each cell those slots.
            NPinfo(dummyNo).Initialize()
        Next dummyNo
        For dummyNo = 0 To 625
            NPinfoBack(dummyNo).Initialize()
        Next dummyNo
        '教科書の子要素の初期化
        For dummyNo = 1 To 625
            For supNo = 1 To 25
                ' Candidates start visible, with no mark and an empty rectangle. A GrpCoordinate
                ' routine or a loader gives each slot its real rectangle later.
                NPinfo(dummyNo).Childinfo(supNo).MarkCheck = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowFLG = True
                NPinfo(dummyNo).Childinfo(supNo).ShowX = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowY = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowWidth = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowHeight = 0
            Next supNo
        Next dummyNo
        '読み込み用領域の初期化
        For dummyNo = 1 To 25
            ' ReadChildInfo holds per-slot offsets relative to a cell's corner. It is zeroed here
            ' and filled by ReadCoordinate_ChildXY when a saved board is loaded.
            ReadChildInfo(dummyNo).ShowX = 0
            ReadChildInfo(dummyNo).ShowY = 0
            ReadChildInfo(dummyNo).ShowWidth = 0
            ReadChildInfo(dummyNo).ShowHeight = 0
        Next dummyNo
        '予備の領域の初期化
        For dummyNo = 1 To 625
            For supNo = 1 To 25
                ' Only ShowFLG is set on the backup here, so its MarkCheck keeps whatever
                ' Initialize left. TblSet_BaseClear also zeroes the backup's marks.
                NPinfoBack(dummyNo).Childinfo(supNo).ShowFLG = True
            Next supNo
        Next dummyNo
        '教科書のお題状態設定初期化
        For dummyNo = 1 To 625
            ' NPinfo(0) gets no further setup. The layout routines and candidate scans in this
            ' module work on indexes from 1, and the rulers used by the linked layouts start at
            ' 601.
            NPinfo(dummyNo).PnlLock = False
            NPinfo(dummyNo).PanelNo = 0
            NPinfo(dummyNo).PanelGroup = 0
            NPinfo(dummyNo).PanelBackColor = 0
            NPinfo(dummyNo).PanelPositionX = 0
            NPinfo(dummyNo).PanelPositionY = 0
            NPinfo(dummyNo).DiagGroup = 0
            NPinfo(dummyNo).ShowX = 0
            NPinfo(dummyNo).ShowY = 0
            NPinfo(dummyNo).ShowWidth = 0
            NPinfo(dummyNo).ShowHeight = 0
        Next dummyNo
        'のこりてき
        For dummyNo = 1 To 625
            ' PanelNo is the only cell-level field cleared in the backup. This matches TableCopy,
            ' which copies PanelNo and the slot flags and marks, but not coordinates or groups.
            NPinfoBack(dummyNo).PanelNo = 0
        Next dummyNo


    End Sub

    ''' <summary>
    ''' Same reset as TblSet_Base without re-dimensioning, so TblSet_Base must have run. gSuppTBL
    ''' and ReadChildInfo are left as they are.
    ''' </summary>
    Public Sub TblSet_BaseClear()
        Dim supNo As Integer = 0
        Dim dummyNo As Integer = 0

        '教科書の子要素の初期化
        For dummyNo = 1 To 625
            For supNo = 1 To 25
                ' These resets repeat the ones in TblSet_Base. A change to the starting state of a
                ' cell or slot has to be made in both routines to keep a fresh start and a clear
                ' in step.
                NPinfo(dummyNo).Childinfo(supNo).MarkCheck = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowFLG = True
                NPinfo(dummyNo).Childinfo(supNo).ShowX = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowY = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowWidth = 0
                NPinfo(dummyNo).Childinfo(supNo).ShowHeight = 0
            Next supNo
        Next dummyNo
        'のこりてきその2
        For dummyNo = 1 To 625
            For supNo = 1 To 25
                ' Here the backup's MarkCheck is zeroed as well, so after a clear NPinfoBack holds
                ' no marks until TableCopy runs again.
                NPinfoBack(dummyNo).Childinfo(supNo).ShowFLG = True
                NPinfoBack(dummyNo).Childinfo(supNo).MarkCheck = 0
            Next supNo
        Next dummyNo

        '教科書のお題状態設定初期化
        For dummyNo = 1 To 625
            ' Clearing DiagGroup, PanelGroup and the positions leaves a cleared board with no
            ' grid, box, row or column. A layout routine or a loader sets them again.
            NPinfo(dummyNo).PnlLock = False
            NPinfo(dummyNo).PanelNo = 0
            NPinfo(dummyNo).PanelGroup = 0
            NPinfo(dummyNo).PanelBackColor = 0
            NPinfo(dummyNo).PanelPositionX = 0
            NPinfo(dummyNo).PanelPositionY = 0
            NPinfo(dummyNo).DiagGroup = 0
            NPinfo(dummyNo).ShowX = 0
            NPinfo(dummyNo).ShowY = 0
            NPinfo(dummyNo).ShowWidth = 0
            NPinfo(dummyNo).ShowHeight = 0
        Next dummyNo
        'のこりてき
        For dummyNo = 1 To 625
            NPinfoBack(dummyNo).PanelNo = 0
        Next dummyNo
    End Sub
    ''' <summary>
    ''' Lays out five linked 9x9 grids in an X: grids 1 and 2 across the top, grid 3 in the centre,
    ''' and grids 4 and 5 below. Grid g uses NPinfo((g-1)*100 + 1) to (g-1)*100 + 81, and entries
    ''' 601..609 serve as a nine-step coordinate ruler. Cells are 36 pixels with 12-pixel candidate
    ''' slots. It neither sets the gDisp bounds nor calls TableCopy.
    ''' </summary>
    Public Sub GrpCoordinate9Connect5()
        Dim supNo As Integer = 0
        Dim dummyNo As Integer = 0
        Dim Hei As Integer = 0
        Dim Wd As Integer = 0
        Dim wk_G As Boolean = False
        Dim wk_child_X As Integer
        Dim wk_child_Y As Integer

        Dim tbl_No As Integer = 0
        Dim Gx As Integer = 0
        Dim Gy As Integer = 0
        Dim setX As Integer = 0
        Dim setY As Integer = 0
        Dim Me_No As Integer = 0

        Dim sWx As Integer = 0
        Dim sWy As Integer = 0


        Hei = 36
        Wd = 36

        '初期値設定
        NPinfo(1).ShowX = cGRPBaseX '表示X座標
        NPinfo(1).ShowY = cGRPBaseY '表示Y座標
        NPinfo(1).ShowWidth = Wd
        NPinfo(1).ShowHeight = Hei

        'お題グループの座標設定
        For dummyNo = 1 To 625
            ' In the linked layouts DiagGroup holds the grid number 1..5, not a diagonal. Entries
            ' outside the five ranges, such as 82..100 and 601..625, match no Case and keep the
            ' DiagGroup they already had, which is 0 after either reset.
            Select Case dummyNo
                Case Is <= 81
                    NPinfo(dummyNo).DiagGroup = 1
                Case 101 To 181
                    NPinfo(dummyNo).DiagGroup = 2
                Case 201 To 281
                    NPinfo(dummyNo).DiagGroup = 3
                Case 301 To 381
                    NPinfo(dummyNo).DiagGroup = 4
                Case 401 To 481
                    NPinfo(dummyNo).DiagGroup = 5
            End Select
            If NPinfo(dummyNo).DiagGroup <> 0 Then
                ' A cell index is grid*100 + position, so the last two digits of the three-digit
                ' form give the 1..81 position. Example: 167 becomes "167", then 67. That is row
                ' Int(66/9)+1 = 8, column 66 Mod 9 + 1 = 4, and box 2 + (3-1)*3 = 8.
                tbl_No = Val(Mid(dummyNo.ToString("D3"), 2, 2))

                '横
                Gy = Int((tbl_No - 1) / 9) + 1
                Gx = ((tbl_No - 1) Mod 9) + 1
                '縦
                setY = Int((Gy - 1) / 3) + 1
                setX = Int((Gx - 1) / 3) + 1
                Me_No = setX + (setY - 1) * 3

                ' PanelGroup is the box 1..9 inside its own grid, so the same box number occurs in
                ' every grid. The linked scans compare DiagGroup first so that boxes from
                ' different grids are not mixed.
                NPinfo(dummyNo).PanelGroup = Me_No
                NPinfo(dummyNo).PanelPositionX = Gx
                NPinfo(dummyNo).PanelPositionY = Gy

                '色
                If Me_No Mod 2 = 0 Then
                    NPinfo(dummyNo).PanelBackColor = 1
                End If
            End If
        Next dummyNo
        '表示座標
        NPinfo(601).ShowX = 0
        NPinfo(602).ShowX = NPinfo(601).ShowX + Wd
        NPinfo(603).ShowX = NPinfo(602).ShowX + Wd
        NPinfo(604).ShowX = NPinfo(603).ShowX + Wd
        NPinfo(605).ShowX = NPinfo(604).ShowX + Wd
        NPinfo(606).ShowX = NPinfo(605).ShowX + Wd
        NPinfo(607).ShowX = NPinfo(606).ShowX + Wd
        NPinfo(608).ShowX = NPinfo(607).ShowX + Wd
        NPinfo(609).ShowX = NPinfo(608).ShowX + Wd

        ' The Y ruler also steps by Wd, so row spacing follows the width. With Hei also 36, the
        ' cells stay square.
        NPinfo(601).ShowY = 0
        NPinfo(602).ShowY = NPinfo(601).ShowY + Wd
        NPinfo(603).ShowY = NPinfo(602).ShowY + Wd
        NPinfo(604).ShowY = NPinfo(603).ShowY + Wd
        NPinfo(605).ShowY = NPinfo(604).ShowY + Wd
        NPinfo(606).ShowY = NPinfo(605).ShowY + Wd
        NPinfo(607).ShowY = NPinfo(606).ShowY + Wd
        NPinfo(608).ShowY = NPinfo(607).ShowY + Wd
        NPinfo(609).ShowY = NPinfo(608).ShowY + Wd


        'タイトルX
        sWx = 0

        'タイトルY
        sWy = 0

        'メイン
        For dummyNo = 1 To 625
            Select Case dummyNo
                Case 1 To 81
                    sWx = 10
                    sWy = 10
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
                Case 101 To 181
                    ' Grid 2 starts at x 442 = 10 + 12 x 36. Its box 7, columns 1..3 of rows 7..9,
                    ' therefore falls at (442, 226), the same spot as grid 3's box 3.
                    sWx = 442
                    sWy = 10
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
                ' Grid 3 takes its origin from cell 61, row 7 column 7 of grid 1, at (216 + 10,
                ' 216 + 10) = (226, 226), so its box 1 covers grid 1's box 9. Grid 1 must already
                ' be placed, which the ascending loop guarantees.
                Case 201 To 281
                    sWx = NPinfo(61).ShowX
                    sWy = NPinfo(61).ShowY
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
                Case 301 To 381
                    ' Grid 4 keeps x 10 and takes y from cell 255, row 7 of grid 3, which is 216 +
                    ' 226 = 442. Its box 3 then sits on grid 3's box 7 at (226, 442).
                    sWx = 10
                    sWy = NPinfo(255).ShowY
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
                ' Grid 5 starts at cell 261, row 7 column 7 of grid 3, at (442, 442), so its box 1
                ' covers grid 3's box 9. These four overlaps are the twin pairs that
                ' ConnectPzzl_SorceToMeta maps in this mode.
                Case 401 To 481
                    sWx = NPinfo(261).ShowX
                    sWy = NPinfo(261).ShowY
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
            End Select
            ' Every entry 1..625 gets the 36-pixel size, including the ruler entries and the
            ' indexes between grids.
            NPinfo(dummyNo).ShowWidth = Wd
            NPinfo(dummyNo).ShowHeight = Hei
        Next dummyNo

        '子要素の座標設定
        wk_G = False
        ' Only entries in the five grid ranges get slot rectangles. wk_G is reset for each entry
        ' so that a previous match does not carry over.
        For dummyNo = 1 To 625
            wk_G = False
            Select Case dummyNo
                Case 1 To 81
                    wk_G = True
                Case 101 To 181
                    wk_G = True
                Case 201 To 281
                    wk_G = True
                Case 301 To 381
                    wk_G = True
                Case 401 To 481
                    wk_G = True
            End Select
            If wk_G = True Then
                ' Slot s sits at column (s - 1) Mod 3 and row (s - 1) \ 3 inside the cell, 12
                ' pixels per step. Example: slot 6 is at (+24, +12) and slot 8 at (+12, +24).
                For supNo = 1 To 9
                    Select Case supNo
                        Case 1
                            wk_child_X = NPinfo(dummyNo).ShowX
                            wk_child_Y = NPinfo(dummyNo).ShowY

                        Case 2
                            ' 36/3 gives 12-pixel candidate slots, three per row.
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                            wk_child_Y = NPinfo(dummyNo).ShowY
                        Case 3
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                            wk_child_Y = NPinfo(dummyNo).ShowY

                        Case 4
                            wk_child_X = NPinfo(dummyNo).ShowX
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3

                        Case 5
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3

                        Case 6
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3

                        Case 7
                            wk_child_X = NPinfo(dummyNo).ShowX
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2

                        Case 8
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2

                        Case 9
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2

                    End Select
                    NPinfo(dummyNo).Childinfo(supNo).ShowX = wk_child_X
                    NPinfo(dummyNo).Childinfo(supNo).ShowY = wk_child_Y
                    ' 36 / 3 is exactly 12, so the Double from '/' converts to Integer without
                    ' rounding. A cell size not divisible by 3 would be rounded to the nearest
                    ' integer on storing.
                    NPinfo(dummyNo).Childinfo(supNo).ShowWidth = Wd / 3
                    NPinfo(dummyNo).Childinfo(supNo).ShowHeight = Wd / 3
                Next supNo
            End If
        Next dummyNo

    End Sub
    ''' <summary>
    ''' Four-grid form of GrpCoordinate9Connect5, laid out as a diamond with grids 1..4 in NPinfo
    ''' 1..81, 101..181, 201..281 and 301..381. It uses the same 601..609 ruler, 36-pixel cells and
    ''' 12-pixel slots; only the grid origins and the number of grids differ. Like the five-grid
    ''' routine, it sets no gDisp bounds and does not call TableCopy.
    ''' </summary>
    Public Sub GrpCoordinate9Connect4()
        Dim supNo As Integer = 0
        Dim dummyNo As Integer = 0
        Dim Hei As Integer = 0
        Dim Wd As Integer = 0
        Dim wk_G As Boolean = False
        Dim wk_child_X As Integer
        Dim wk_child_Y As Integer

        Dim tbl_No As Integer = 0
        Dim Gx As Integer = 0
        Dim Gy As Integer = 0
        Dim setX As Integer = 0
        Dim setY As Integer = 0
        Dim Me_No As Integer = 0

        Dim sWx As Integer = 0
        Dim sWy As Integer = 0

        Hei = 36
        Wd = 36

        '初期値設定
        NPinfo(1).ShowX = cGRPBaseX '表示X座標
        NPinfo(1).ShowY = cGRPBaseY '表示Y座標
        NPinfo(1).ShowWidth = Wd
        NPinfo(1).ShowHeight = Hei

        'お題グループの座標設定
        For dummyNo = 1 To 625
            ' There is no Case for 401..481, so in this layout those entries keep the DiagGroup
            ' they already had, 0 after either reset. The linked routines then skip them.
            Select Case dummyNo
                Case Is <= 81
                    NPinfo(dummyNo).DiagGroup = 1
                Case 101 To 181
                    NPinfo(dummyNo).DiagGroup = 2
                Case 201 To 281
                    NPinfo(dummyNo).DiagGroup = 3
                Case 301 To 381
                    NPinfo(dummyNo).DiagGroup = 4
            End Select
            If NPinfo(dummyNo).DiagGroup <> 0 Then
                tbl_No = Val(Mid(dummyNo.ToString("D3"), 2, 2))

                '横
                Gy = Int((tbl_No - 1) / 9) + 1
                Gx = ((tbl_No - 1) Mod 9) + 1
                '縦
                setY = Int((Gy - 1) / 3) + 1
                setX = Int((Gx - 1) / 3) + 1
                ' Example: cell 155, grid 2 position 55, is row 7 and column 1. That gives setY 3,
                ' setX 1 and box 1 + (3 - 1) * 3 = 7.
                Me_No = setX + (setY - 1) * 3

                NPinfo(dummyNo).PanelGroup = Me_No
                NPinfo(dummyNo).PanelPositionX = Gx
                NPinfo(dummyNo).PanelPositionY = Gy

                '色
                If Me_No Mod 2 = 0 Then
                    NPinfo(dummyNo).PanelBackColor = 1
                End If
                If dummyNo = 10 Then
                    tbl_No = tbl_No
                End If
            End If
        Next dummyNo
        '表示座標
        NPinfo(601).ShowX = 0
        NPinfo(602).ShowX = NPinfo(601).ShowX + Wd
        NPinfo(603).ShowX = NPinfo(602).ShowX + Wd
        NPinfo(604).ShowX = NPinfo(603).ShowX + Wd
        NPinfo(605).ShowX = NPinfo(604).ShowX + Wd
        NPinfo(606).ShowX = NPinfo(605).ShowX + Wd
        NPinfo(607).ShowX = NPinfo(606).ShowX + Wd
        NPinfo(608).ShowX = NPinfo(607).ShowX + Wd
        NPinfo(609).ShowX = NPinfo(608).ShowX + Wd

        NPinfo(601).ShowY = 0
        NPinfo(602).ShowY = NPinfo(601).ShowY + Wd
        NPinfo(603).ShowY = NPinfo(602).ShowY + Wd
        NPinfo(604).ShowY = NPinfo(603).ShowY + Wd
        NPinfo(605).ShowY = NPinfo(604).ShowY + Wd
        NPinfo(606).ShowY = NPinfo(605).ShowY + Wd
        NPinfo(607).ShowY = NPinfo(606).ShowY + Wd
        NPinfo(608).ShowY = NPinfo(607).ShowY + Wd
        NPinfo(609).ShowY = NPinfo(608).ShowY + Wd
        '■タイトルX
        sWx = 0

        '■タイトルY
        sWy = 0

        ' The origins are grid 1 (226,10), grid 2 (10,226) from the row of cell 55, grid 3
        ' (442,226) from cell 61, and grid 4 (226,442) from cell 155. Each grid's corner box lands
        ' exactly on a corner box of the grid it touches, and the order of the ranges matters
        ' because later grids read earlier ones.
        For dummyNo = 1 To 625
            Select Case dummyNo
                Case 1 To 81
                    sWx = 226
                    sWy = 10
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
                Case 101 To 181
                    sWx = 10
                    sWy = NPinfo(55).ShowY
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
                Case 201 To 281
                    sWx = NPinfo(61).ShowX
                    sWy = NPinfo(61).ShowY
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
                Case 301 To 381
                    sWx = 226
                    sWy = NPinfo(155).ShowY
                    NPinfo(dummyNo).ShowX = NPinfo(600 + NPinfo(dummyNo).PanelPositionX).ShowX + sWx
                    NPinfo(dummyNo).ShowY = NPinfo(600 + NPinfo(dummyNo).PanelPositionY).ShowY + sWy
            End Select
            NPinfo(dummyNo).ShowWidth = Wd
            NPinfo(dummyNo).ShowHeight = Hei
        Next dummyNo

        '子要素の座標設定
        wk_G = False
        For dummyNo = 1 To 625
            wk_G = False
            Select Case dummyNo
                Case 1 To 81
                    wk_G = True
                Case 101 To 181
                    wk_G = True
                Case 201 To 281
                    wk_G = True
                Case 301 To 381
                    wk_G = True
            End Select
            If wk_G = True Then
                For supNo = 1 To 9
                    Select Case supNo
                        Case 1
                            wk_child_X = NPinfo(dummyNo).ShowX
                            wk_child_Y = NPinfo(dummyNo).ShowY

                        Case 2
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                            wk_child_Y = NPinfo(dummyNo).ShowY
                        Case 3
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                            wk_child_Y = NPinfo(dummyNo).ShowY

                        Case 4
                            wk_child_X = NPinfo(dummyNo).ShowX
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3

                        Case 5
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3

                        Case 6
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3

                        Case 7
                            wk_child_X = NPinfo(dummyNo).ShowX
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2

                        Case 8
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2

                        Case 9
                            wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                            wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2

                    End Select
                    NPinfo(dummyNo).Childinfo(supNo).ShowX = wk_child_X
                    NPinfo(dummyNo).Childinfo(supNo).ShowY = wk_child_Y
                    NPinfo(dummyNo).Childinfo(supNo).ShowWidth = Wd / 3
                    NPinfo(dummyNo).Childinfo(supNo).ShowHeight = Wd / 3
                Next supNo
            End If
        Next dummyNo

    End Sub
    ''' <summary>
    ''' Lays out the 81-cell board with 45-pixel cells and a 3x3 grid of 15-pixel candidate slots in
    ''' each.
    ''' </summary>
    Public Sub GrpCoordinate9()
        Dim supNo As Integer = 0
        Dim dummyNo As Integer = 0
        Dim Hei As Integer = 0
        Dim Wd As Integer = 0
        Dim wk_X As Integer = 0
        Dim wk_Y As Integer = 0
        Dim wk_child_X As Integer
        Dim wk_child_Y As Integer
        Dim wB As Integer = 0


        Wd = 45
        Hei = 45

        '■初期値設定
        NPinfo(1).ShowX = cGRPBaseX   '■表示X座標
        NPinfo(1).ShowY = cGRPBaseY   '■表示Y座標
        NPinfo(1).ShowWidth = Wd '■表示幅
        NPinfo(1).ShowHeight = Hei   '■表示高さ

        '■お題グループの座標設定
        '色

        For dummyNo = 1 To 81
            NPinfo(dummyNo).PanelBackColor = 0
        Next
        NPinfo(2).PanelBackColor = 1
        NPinfo(4).PanelBackColor = 1
        NPinfo(6).PanelBackColor = 1
        NPinfo(8).PanelBackColor = 1

        '●サイズ一括設定
        For dummyNo = 2 To 81
            ' Cells 2..81 copy cell 1's size, so Wd and Hei above are the single place where the
            ' 9x9 cell size is set.
            NPinfo(dummyNo).ShowWidth = NPinfo(1).ShowWidth
            NPinfo(dummyNo).ShowHeight = NPinfo(1).ShowHeight
        Next dummyNo

        '●左上を起点に設定
        For dummyNo = 1 To 81
            ' (n + 9) Mod 10 = 0 holds for 1, 11, 21, ..., 81, the cells where row equals column,
            ' and marks them as group 1.
            If (dummyNo + 9) Mod 10 = 0 Then
                NPinfo(dummyNo).DiagGroup = 1
            End If
            ' Starting from 9 in steps of 8, this test marks the anti-diagonal but also matches 41
            ' and 81. The two assignments after the loop make 41, which lies on both diagonals,
            ' group 3, and return 81 to group 1.
            If dummyNo > 8 And (dummyNo - 1) Mod 8 = 0 Then
                NPinfo(dummyNo).DiagGroup = 2
            End If
        Next dummyNo
        NPinfo(41).DiagGroup = 3
        NPinfo(81).DiagGroup = 1

        '●X座標一括設定
        'タイトルX

        For dummyNo = 2 To 9
            Select Case dummyNo
                Case 4, 7
                    wB = 3
                Case Else
                    wB = 1
            End Select
            ' Each step adds the cell width plus a 1-pixel gap, or 3 pixels before columns 4 and 7
            ' to mark box borders. Column 2 is at 56, column 4 at 150, and column 9 at 382.
            NPinfo(dummyNo).ShowX = NPinfo(dummyNo - 1).ShowX + NPinfo(1).ShowWidth + wB
        Next dummyNo
        ' Copies row 1's X values into rows 2..9, so row 1 must be complete first.
        For dummyNo = 10 To 73 Step 9
            NPinfo(dummyNo).ShowX = NPinfo(1).ShowX
            NPinfo(dummyNo + 1).ShowX = NPinfo(2).ShowX
            NPinfo(dummyNo + 2).ShowX = NPinfo(3).ShowX
            NPinfo(dummyNo + 3).ShowX = NPinfo(4).ShowX
            NPinfo(dummyNo + 4).ShowX = NPinfo(5).ShowX
            NPinfo(dummyNo + 5).ShowX = NPinfo(6).ShowX
            NPinfo(dummyNo + 6).ShowX = NPinfo(7).ShowX
            NPinfo(dummyNo + 7).ShowX = NPinfo(8).ShowX
            NPinfo(dummyNo + 8).ShowX = NPinfo(9).ShowX
        Next dummyNo
        '●Y座標一括設定
        For dummyNo = 10 To 73 Step 9
            Select Case dummyNo
                Case 28, 55
                    wB = 3
                Case Else
                    wB = 1
            End Select
            ' Rows 4 and 7 (cells 28 and 55) get the 3-pixel box gap.
            NPinfo(dummyNo).ShowY = NPinfo(dummyNo - 9).ShowY + NPinfo(1).ShowHeight + wB
        Next dummyNo
        ' Each row's Y is then copied from its first cell to the other eight, which needs column 1
        ' finished first.
        For dummyNo = 2 To 9
            NPinfo(dummyNo).ShowY = NPinfo(1).ShowY
            NPinfo(dummyNo + 9).ShowY = NPinfo(10).ShowY
            NPinfo(dummyNo + 18).ShowY = NPinfo(19).ShowY
            NPinfo(dummyNo + 27).ShowY = NPinfo(28).ShowY
            NPinfo(dummyNo + 36).ShowY = NPinfo(37).ShowY
            NPinfo(dummyNo + 45).ShowY = NPinfo(46).ShowY
            NPinfo(dummyNo + 54).ShowY = NPinfo(55).ShowY
            NPinfo(dummyNo + 63).ShowY = NPinfo(64).ShowY
            NPinfo(dummyNo + 72).ShowY = NPinfo(73).ShowY
        Next dummyNo

        'sudokuグループ座表設定
        For dummyNo = 1 To 81
            ' Boxes come from Q9x9GroupCul. Even boxes 2, 4, 6 and 8 are shaded, which with three
            ' boxes per band gives a checkerboard.
            NPinfo(dummyNo).PanelGroup = Q9x9GroupCul(dummyNo)
            Select Case NPinfo(dummyNo).PanelGroup
                Case 2, 4, 6, 8
                    NPinfo(dummyNo).PanelBackColor = 1
                Case Else
                    NPinfo(dummyNo).PanelBackColor = 0
            End Select
        Next dummyNo

        '子要素の座標設定
        For dummyNo = 1 To 81
            ' PanelPositionX and PanelPositionY are the 1-based column and row that
            ' HanteiMainAllSetX and HanteiMainAllSetY match on. Example: cell 40 gets column 4 and
            ' row 5.
            wk_Y = Int((dummyNo - 1) / 9) + 1
            wk_X = ((dummyNo - 1) Mod 9) + 1
            NPinfo(dummyNo).PanelPositionX = wk_X
            NPinfo(dummyNo).PanelPositionY = wk_Y
            For supNo = 1 To 9
                Select Case supNo
                    Case 1
                        wk_child_X = NPinfo(dummyNo).ShowX
                        wk_child_Y = NPinfo(dummyNo).ShowY
                    Case 2
                        wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                        wk_child_Y = NPinfo(dummyNo).ShowY
                    Case 3
                        wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                        wk_child_Y = NPinfo(dummyNo).ShowY

                    Case 4
                        wk_child_X = NPinfo(dummyNo).ShowX
                        wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3
                    Case 5
                        wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                        wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3
                    Case 6
                        wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                        wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3

                    Case 7
                        wk_child_X = NPinfo(dummyNo).ShowX
                        wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2
                    Case 8
                        wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3
                        wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2
                    Case 9
                        wk_child_X = NPinfo(dummyNo).ShowX + Wd / 3 * 2
                        wk_child_Y = NPinfo(dummyNo).ShowY + Wd / 3 * 2
                End Select
                ' Slots use Wd in both directions. Hei is the same 45, so each slot is a 15-pixel
                ' square.
                NPinfo(dummyNo).Childinfo(supNo).ShowX = wk_child_X
                NPinfo(dummyNo).Childinfo(supNo).ShowY = wk_child_Y
                NPinfo(dummyNo).Childinfo(supNo).ShowWidth = Wd / 3
                NPinfo(dummyNo).Childinfo(supNo).ShowHeight = Wd / 3
            Next supNo
        Next dummyNo

        ' Bounding box of the drawn board: (10,10) to (427,427).
        gDispX1 = NPinfo(1).ShowX
        gDispY1 = NPinfo(1).ShowY
        gDispX2 = NPinfo(81).ShowX + NPinfo(81).ShowWidth
        gDispY2 = NPinfo(81).ShowY + NPinfo(81).ShowHeight


        TableCopy()

    End Sub
    ''' <summary>
    ''' Takes the candidate count per cell (9, 16 or 25) and fills ReadChildInfo with slot offsets
    ''' relative to a cell's top-left. The loaders add the cell origin. Any other value leaves
    ''' ReadChildInfo unchanged.
    ''' </summary>
    Public Sub ReadCoordinate_ChildXY(ByVal tblMax As Integer)
        ' The layout routine and this offset table must agree on the cell size for the current
        ' mode. The loaders place slots by adding these offsets to the stored cell corners.
        Select Case tblMax
            Case 9
                ReadCoordinate_ChildXY9()
            Case 16
                ReadCoordinate_ChildXY16()
            Case 25
                ReadCoordinate_ChildXY25()
        End Select
    End Sub

    ''' <summary>
    ''' Produces offsets only and reads nothing from NPinfo. Slot s sits at column (s - 1) Mod 3 and
    ''' row (s - 1) \ 3 of the cell.
    ''' </summary>
    Public Sub ReadCoordinate_ChildXY9()
        Dim supNo As Integer = 0
        Dim wk_child_X As Integer = 0
        Dim wk_child_Y As Integer = 0
        Dim bW As Integer = 0

        ' The width must match the layout routines: 45 for modes 0 and 1, 36 for the linked
        ' boards. Example at 45: slot 6 is at (30,15).
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                bW = 45
            Case Else
                bW = 36
        End Select


        For supNo = 1 To 9
            Select Case supNo
                Case 1
                    wk_child_X = 0  '点線込みでXを計算する
                    wk_child_Y = 0  '点線込みでXを計算する
                Case 2
                    ' At 45 the step is 15, and at 36 it is 12. Both divide evenly, so no rounding
                    ' enters the offsets.
                    wk_child_X = bW / 3
                    wk_child_Y = 0
                Case 3
                    wk_child_X = bW / 3 * 2
                    wk_child_Y = 0

                Case 4
                    wk_child_X = 0
                    wk_child_Y = bW / 3

                Case 5
                    wk_child_X = bW / 3
                    wk_child_Y = bW / 3

                Case 6
                    wk_child_X = bW / 3 * 2
                    wk_child_Y = bW / 3

                Case 7
                    wk_child_X = 0
                    wk_child_Y = bW / 3 * 2

                Case 8
                    wk_child_X = bW / 3
                    wk_child_Y = bW / 3 * 2

                Case 9
                    wk_child_X = bW / 3 * 2
                    wk_child_Y = bW / 3 * 2

            End Select
            ReadChildInfo(supNo).ShowX = wk_child_X
            ReadChildInfo(supNo).ShowY = wk_child_Y
            ReadChildInfo(supNo).ShowWidth = bW / 3
            ReadChildInfo(supNo).ShowHeight = bW / 3
        Next supNo
    End Sub
    ''' <summary>
    ''' Offsets for a 48-pixel cell in a 4x4 pattern with 12-pixel steps, matching GrpCoordinate16.
    ''' Slot s is at column (s - 1) Mod 4 and row (s - 1) \ 4; slot 7, for example, is at (24, 12).
    ''' </summary>
    Public Sub ReadCoordinate_ChildXY16()


        Dim supNo As Integer = 0
        Dim wk_child_X As Integer = 0
        Dim wk_child_Y As Integer = 0
        Dim bW As Integer = 0
        Dim bH As Integer = 0


        bW = 48
        bH = 48

        For supNo = 1 To 16
            Select Case supNo
                Case 1
                    wk_child_X = 0  '点線込みでXを計算する
                    wk_child_Y = 0  '点線込みでXを計算する
                Case 2
                    wk_child_X = bW / 4
                    wk_child_Y = 0
                Case 3
                    wk_child_X = bW / 4 * 2
                    wk_child_Y = 0
                Case 4
                    wk_child_X = bW / 4 * 3
                    wk_child_Y = 0

                Case 5
                    wk_child_X = 0
                    wk_child_Y = bH / 4

                Case 6
                    wk_child_X = bW / 4 * 1
                    wk_child_Y = bH / 4 * 1
                Case 7
                    wk_child_X = bW / 4 * 2
                    wk_child_Y = bH / 4 * 1
                Case 8
                    wk_child_X = bW / 4 * 3
                    wk_child_Y = bH / 4 * 1

                Case 9
                    wk_child_X = 0
                    wk_child_Y = bH / 4 * 2
                Case 10
                    wk_child_X = bW / 4 * 1
                    wk_child_Y = bH / 4 * 2
                Case 11
                    wk_child_X = bW / 4 * 2
                    wk_child_Y = bH / 4 * 2
                Case 12
                    wk_child_X = bW / 4 * 3
                    wk_child_Y = bH / 4 * 2

                Case 13
                    wk_child_X = 0
                    wk_child_Y = bH / 4 * 3
                Case 14
                    wk_child_X = bW / 4 * 1
                    wk_child_Y = bH / 4 * 3
                Case 15
                    wk_child_X = bW / 4 * 2
                    wk_child_Y = bH / 4 * 3
                Case 16
                    wk_child_X = bW / 4 * 3
                    wk_child_Y = bH / 4 * 3
            End Select
            ReadChildInfo(supNo).ShowX = wk_child_X
            ReadChildInfo(supNo).ShowY = wk_child_Y
            ReadChildInfo(supNo).ShowWidth = bW / 4
            ReadChildInfo(supNo).ShowHeight = bH / 4
        Next supNo
    End Sub
    ''' <summary>
    ''' Offsets in a 5x5 pattern: slot s sits at column (s - 1) Mod 5 and row (s - 1) \ 5, stepping
    ''' 10 across and 6 down on the cell. Slot 13, for example, is at (20, 12).
    ''' </summary>
    Public Sub ReadCoordinate_ChildXY25()
        Dim supNo As Integer = 0
        Dim wk_child_X As Integer = 0
        Dim wk_child_Y As Integer = 0
        Dim bW As Integer = 0
        Dim bH As Integer = 0


        bW = 48
        bH = 48
        ' The final 50x30 matches the cell size of GrpCoordinate25.
        bW = 50
        bH = 30
        '●子要素の座標設定
        For supNo = 1 To 25
            Select Case supNo
                Case 1
                    wk_child_X = 0  '点線込みでXを計算する
                    wk_child_Y = 0  '点線込みでXを計算する
                Case 2
                    wk_child_X = bW / 5
                    wk_child_Y = 0
                Case 3
                    wk_child_X = bW / 5 * 2
                    wk_child_Y = 0
                Case 4
                    wk_child_X = bW / 5 * 3
                    wk_child_Y = 0
                Case 5
                    wk_child_X = bW / 5 * 4
                    wk_child_Y = 0

                Case 6
                    wk_child_X = 0
                    wk_child_Y = bH / 5

                Case 7
                    wk_child_X = bW / 5 * 1
                    wk_child_Y = bH / 5 * 1
                Case 8
                    wk_child_X = bW / 5 * 2
                    wk_child_Y = bH / 5 * 1
                Case 9
                    wk_child_X = bW / 5 * 3
                    wk_child_Y = bH / 5 * 1
                Case 10
                    wk_child_X = bW / 5 * 4
                    wk_child_Y = bH / 5 * 1

                Case 11
                    wk_child_X = 0
                    wk_child_Y = bH / 5 * 2
                Case 12
                    wk_child_X = bW / 5 * 1
                    wk_child_Y = bH / 5 * 2
                Case 13
                    wk_child_X = bW / 5 * 2
                    wk_child_Y = bH / 5 * 2
                Case 14
                    wk_child_X = bW / 5 * 3
                    wk_child_Y = bH / 5 * 2
                Case 15
                    wk_child_X = bW / 5 * 4
                    wk_child_Y = bH / 5 * 2

                Case 16
                    wk_child_X = 0
                    wk_child_Y = bH / 5 * 3
                Case 17
                    wk_child_X = bW / 5 * 1
                    wk_child_Y = bH / 5 * 3
                Case 18
                    wk_child_X = bW / 5 * 2
                    wk_child_Y = bH / 5 * 3
                Case 19
                    wk_child_X = bW / 5 * 3
                    wk_child_Y = bH / 5 * 3
                Case 20
                    wk_child_X = bW / 5 * 4
                    wk_child_Y = bH / 5 * 3

                Case 21
                    wk_child_X = 0
                    wk_child_Y = bH / 5 * 4
                Case 22
                    wk_child_X = bW / 5 * 1
                    wk_child_Y = bH / 5 * 4
                Case 23
                    wk_child_X = bW / 5 * 2
                    wk_child_Y = bH / 5 * 4
                Case 24
                    wk_child_X = bW / 5 * 3
                    wk_child_Y = bH / 5 * 4
                Case 25
                    wk_child_X = bW / 5 * 4
                    wk_child_Y = bH / 5 * 4
            End Select
            ReadChildInfo(supNo).ShowX = wk_child_X
            ReadChildInfo(supNo).ShowY = wk_child_Y
            ReadChildInfo(supNo).ShowWidth = bW / 4
            ReadChildInfo(supNo).ShowHeight = bH / 4
        Next supNo
    End Sub
    ''' <summary>
    ''' 50x30 cells. Candidate slots are 10 pixels apart across and 6 pixels down.
    ''' </summary>
    Public Sub GrpCoordinate25()
        Dim dummyNo As Integer = 0
        Dim supNo As Integer = 0
        Dim wX As Integer = 0
        Dim wY As Integer = 0
        Dim gyX As Integer = 0
        Dim gyY As Integer = 0
        Dim tgX As Integer = 0
        Dim tgY As Integer = 0
        Dim bH As Integer = 0
        Dim bW As Integer = 0

        '●基本の幅
        bW = 50
        bH = 30

        '●初期値設定
        NPinfo(1).ShowX = cGRPBaseX   '表示X座標
        NPinfo(1).ShowY = cGRPBaseY   '表示Y座標
        NPinfo(1).ShowWidth = bW  '表示幅
        NPinfo(1).ShowHeight = bH   '表示高さ

        '●幅一括設定
        For dummyNo = 2 To 625
            NPinfo(dummyNo).ShowWidth = NPinfo(1).ShowWidth
            NPinfo(dummyNo).ShowHeight = NPinfo(1).ShowHeight
        Next dummyNo


        '●X座標一括設定
        For dummyNo = 2 To 25
            Select Case dummyNo
                ' Columns 6, 11, 16 and 21 get the 3-pixel box gap.
                Case 6, 11, 16, 21
                    wX = 3
                Case Else
                    wX = 1
            End Select
            ' Example: column 2 is 51 right of column 1. Column 6, after four 1-pixel gaps and one
            ' 3-pixel gap, is 5 * 50 + 4 + 3 = 257 right.
            NPinfo(dummyNo).ShowX = NPinfo(dummyNo - 1).ShowX + NPinfo(1).ShowWidth + wX
        Next dummyNo

        ' Rows 2..25 start at cells 26, 51, ..., 601, and each copies the 25 X values of row 1,
        ' which must be finished first.
        For dummyNo = 26 To 601 Step 25
            NPinfo(dummyNo).ShowX = NPinfo(1).ShowX
            NPinfo(dummyNo + 1).ShowX = NPinfo(2).ShowX
            NPinfo(dummyNo + 2).ShowX = NPinfo(3).ShowX
            NPinfo(dummyNo + 3).ShowX = NPinfo(4).ShowX
            NPinfo(dummyNo + 4).ShowX = NPinfo(5).ShowX
            NPinfo(dummyNo + 5).ShowX = NPinfo(6).ShowX
            NPinfo(dummyNo + 6).ShowX = NPinfo(7).ShowX
            NPinfo(dummyNo + 7).ShowX = NPinfo(8).ShowX
            NPinfo(dummyNo + 8).ShowX = NPinfo(9).ShowX
            NPinfo(dummyNo + 9).ShowX = NPinfo(10).ShowX
            NPinfo(dummyNo + 10).ShowX = NPinfo(11).ShowX
            NPinfo(dummyNo + 11).ShowX = NPinfo(12).ShowX
            NPinfo(dummyNo + 12).ShowX = NPinfo(13).ShowX
            NPinfo(dummyNo + 13).ShowX = NPinfo(14).ShowX
            NPinfo(dummyNo + 14).ShowX = NPinfo(15).ShowX
            NPinfo(dummyNo + 15).ShowX = NPinfo(16).ShowX
            NPinfo(dummyNo + 16).ShowX = NPinfo(17).ShowX
            NPinfo(dummyNo + 17).ShowX = NPinfo(18).ShowX
            NPinfo(dummyNo + 18).ShowX = NPinfo(19).ShowX
            NPinfo(dummyNo + 19).ShowX = NPinfo(20).ShowX
            NPinfo(dummyNo + 20).ShowX = NPinfo(21).ShowX
            NPinfo(dummyNo + 21).ShowX = NPinfo(22).ShowX
            NPinfo(dummyNo + 22).ShowX = NPinfo(23).ShowX
            NPinfo(dummyNo + 23).ShowX = NPinfo(24).ShowX
            NPinfo(dummyNo + 24).ShowX = NPinfo(25).ShowX
        Next dummyNo

        '●Y座標一括設定
        For dummyNo = 26 To 601 Step 25
            ' Matches row starts 126, 251, 376 and 501, i.e. rows 6, 11, 16 and 21.
            If (dummyNo - 1) Mod 125 = 0 And dummyNo > 125 Then
                wY = 3
            Else
                wY = 1
            End If
            ' Each row's first cell is placed below the previous row's. Example: row 2 is 31 below
            ' row 1, and row 6 (cell 126) is 5 * 30 + 4 + 3 = 157 below.
            NPinfo(dummyNo).ShowY = NPinfo(dummyNo - 25).ShowY + NPinfo(1).ShowHeight + wY
        Next dummyNo
        ' Each row's Y is then copied from its first cell to its other 24 cells; dummyNo + 600
        ' covers 602..625, the last row.
        For dummyNo = 2 To 25
            NPinfo(dummyNo).ShowY = NPinfo(1).ShowY
            NPinfo(dummyNo + 25).ShowY = NPinfo(26).ShowY
            NPinfo(dummyNo + 50).ShowY = NPinfo(51).ShowY
            NPinfo(dummyNo + 75).ShowY = NPinfo(76).ShowY
            NPinfo(dummyNo + 100).ShowY = NPinfo(101).ShowY
            NPinfo(dummyNo + 125).ShowY = NPinfo(126).ShowY
            NPinfo(dummyNo + 150).ShowY = NPinfo(151).ShowY
            NPinfo(dummyNo + 175).ShowY = NPinfo(176).ShowY
            NPinfo(dummyNo + 200).ShowY = NPinfo(201).ShowY
            NPinfo(dummyNo + 225).ShowY = NPinfo(226).ShowY
            NPinfo(dummyNo + 250).ShowY = NPinfo(251).ShowY
            NPinfo(dummyNo + 275).ShowY = NPinfo(276).ShowY
            NPinfo(dummyNo + 300).ShowY = NPinfo(301).ShowY
            NPinfo(dummyNo + 325).ShowY = NPinfo(326).ShowY
            NPinfo(dummyNo + 350).ShowY = NPinfo(351).ShowY
            NPinfo(dummyNo + 375).ShowY = NPinfo(376).ShowY
            NPinfo(dummyNo + 400).ShowY = NPinfo(401).ShowY
            NPinfo(dummyNo + 425).ShowY = NPinfo(426).ShowY
            NPinfo(dummyNo + 450).ShowY = NPinfo(451).ShowY
            NPinfo(dummyNo + 475).ShowY = NPinfo(476).ShowY
            NPinfo(dummyNo + 500).ShowY = NPinfo(501).ShowY
            NPinfo(dummyNo + 525).ShowY = NPinfo(526).ShowY
            NPinfo(dummyNo + 550).ShowY = NPinfo(551).ShowY
            NPinfo(dummyNo + 575).ShowY = NPinfo(576).ShowY
            NPinfo(dummyNo + 600).ShowY = NPinfo(601).ShowY
        Next dummyNo

        '●子要素の座標設定
        For dummyNo = 1 To 625
            ' tgY and tgX are the 1-based row and column. Example: cell 30 is row 2, column 5, and
            ' Q25x25GroupCul puts it in box 1.
            tgY = Int((dummyNo - 1) / 25) + 1
            tgX = ((dummyNo - 1) Mod 25) + 1
            NPinfo(dummyNo).PanelPositionX = tgX
            NPinfo(dummyNo).PanelPositionY = tgY
            NPinfo(dummyNo).PanelGroup = Q25x25GroupCul(dummyNo)
            Select Case NPinfo(dummyNo).PanelGroup
                ' With five boxes per band, even box numbers already alternate in a checkerboard.
                Case 2, 4, 6, 8, 10, 12, 14, 16, 18, 20, 22, 24
                    NPinfo(dummyNo).PanelBackColor = 1
                Case Else
                    NPinfo(dummyNo).PanelBackColor = 0
            End Select

            ' Slot s sits at column (s - 1) Mod 5 and row (s - 1) \ 5, so slot 19 lands at (+30,
            ' +18) and slot 25 at (+40, +24).
            For supNo = 1 To 25
                Select Case supNo
                    Case 1
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY
                    Case 2
                        gyX = NPinfo(dummyNo).ShowX + bW / 5
                        gyY = NPinfo(dummyNo).ShowY
                    Case 3
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 2
                        gyY = NPinfo(dummyNo).ShowY
                    Case 4
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 3
                        gyY = NPinfo(dummyNo).ShowY
                    Case 5
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 4
                        gyY = NPinfo(dummyNo).ShowY
                    Case 6
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY + bH / 5
                    Case 7
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 1
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 1
                    Case 8
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 2
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 1
                    Case 9
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 3
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 1
                    Case 10
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 4
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 1
                    Case 11
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 2
                    Case 12
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 1
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 2
                    Case 13
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 2
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 2
                    Case 14
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 3
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 2
                    Case 15
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 4
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 2
                    Case 16
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 3
                    Case 17
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 1
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 3
                    Case 18
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 2
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 3
                    Case 19
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 3
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 3
                    Case 20
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 4
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 3
                    Case 21
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 4
                    Case 22
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 1
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 4
                    Case 23
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 2
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 4
                    Case 24
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 3
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 4
                    Case 25
                        gyX = NPinfo(dummyNo).ShowX + bW / 5 * 4
                        gyY = NPinfo(dummyNo).ShowY + bH / 5 * 4
                End Select
                NPinfo(dummyNo).Childinfo(supNo).ShowX = gyX
                NPinfo(dummyNo).Childinfo(supNo).ShowY = gyY
                NPinfo(dummyNo).Childinfo(supNo).ShowWidth = bW / 4
                NPinfo(dummyNo).Childinfo(supNo).ShowHeight = bH / 4
            Next supNo
        Next dummyNo

        ' The board spans (10,10) to (1292,792).
        gDispX1 = NPinfo(1).ShowX
        gDispY1 = NPinfo(1).ShowY
        gDispX2 = NPinfo(625).ShowX + NPinfo(625).ShowWidth
        gDispY2 = NPinfo(625).ShowY + NPinfo(625).ShowHeight


        TableCopy()

    End Sub

    ''' <summary>
    ''' 48-pixel cells with a 4x4 grid of 12-pixel candidate slots.
    ''' </summary>
    Public Sub GrpCoordinate16()
        Dim dummyNo As Integer = 0
        Dim supNo As Integer = 0
        Dim wX As Integer = 0
        Dim wY As Integer = 0
        Dim gyX As Integer = 0
        Dim gyY As Integer = 0
        Dim tgX As Integer = 0
        Dim tgY As Integer = 0
        Dim bH As Integer = 0
        Dim bW As Integer = 0

        bW = 48
        bH = 48
        '●初期値設定
        NPinfo(1).ShowX = cGRPBaseX   '表示X座標
        NPinfo(1).ShowY = cGRPBaseY   '表示Y座標
        NPinfo(1).ShowWidth = bW  '表示幅
        NPinfo(1).ShowHeight = bH   '表示高さ

        '●幅一括設定
        For dummyNo = 2 To 256
            NPinfo(dummyNo).ShowWidth = NPinfo(1).ShowWidth
            NPinfo(dummyNo).ShowHeight = NPinfo(1).ShowHeight
        Next dummyNo

        '●色の初期化
        For dummyNo = 1 To 256
            NPinfo(dummyNo).PanelBackColor = 0
        Next dummyNo

        '●左上を起点に設定
        For dummyNo = 1 To 256
            Select Case dummyNo
                ' The main diagonal steps by 17 from 1, and the anti-diagonal steps by 15 from 16.
                Case 1, 18, 35, 52, 69, 86, 103, 120, 137, 154, 171, 188, 205, 222, 239, 256
                    NPinfo(dummyNo).DiagGroup = 1
                Case 16, 31, 46, 61, 76, 91, 106, 121, 136, 151, 166, 181, 196, 211, 226, 241
                    NPinfo(dummyNo).DiagGroup = 2
            End Select
        Next dummyNo

        '●X座標一括設定
        For dummyNo = 2 To 16
            Select Case dummyNo
                ' Columns 5, 9 and 13 get the 3-pixel box gap. Rows 5, 9 and 13 (cells 65, 129,
                ' 193) get the same gap below.
                Case 5, 9, 13
                    wX = 3
                Case Else
                    wX = 1
            End Select
            ' Example: column 2 is 49 right of column 1, and column 5 is 4 * 48 + 3 + 3 = 198
            ' right.
            NPinfo(dummyNo).ShowX = NPinfo(dummyNo - 1).ShowX + NPinfo(1).ShowWidth + wX
        Next dummyNo
        ' Rows 2..16 start at cells 17, 33, ..., 241 and copy the sixteen X values of row 1.
        For dummyNo = 17 To 241 Step 16
            NPinfo(dummyNo).ShowX = NPinfo(1).ShowX
            NPinfo(dummyNo + 1).ShowX = NPinfo(2).ShowX
            NPinfo(dummyNo + 2).ShowX = NPinfo(3).ShowX
            NPinfo(dummyNo + 3).ShowX = NPinfo(4).ShowX
            NPinfo(dummyNo + 4).ShowX = NPinfo(5).ShowX
            NPinfo(dummyNo + 5).ShowX = NPinfo(6).ShowX
            NPinfo(dummyNo + 6).ShowX = NPinfo(7).ShowX
            NPinfo(dummyNo + 7).ShowX = NPinfo(8).ShowX
            NPinfo(dummyNo + 8).ShowX = NPinfo(9).ShowX
            NPinfo(dummyNo + 9).ShowX = NPinfo(10).ShowX
            NPinfo(dummyNo + 10).ShowX = NPinfo(11).ShowX
            NPinfo(dummyNo + 11).ShowX = NPinfo(12).ShowX
            NPinfo(dummyNo + 12).ShowX = NPinfo(13).ShowX
            NPinfo(dummyNo + 13).ShowX = NPinfo(14).ShowX
            NPinfo(dummyNo + 14).ShowX = NPinfo(15).ShowX
            NPinfo(dummyNo + 15).ShowX = NPinfo(16).ShowX
        Next dummyNo
        '●Y座標一括設定
        For dummyNo = 17 To 241 Step 16
            Select Case dummyNo
                Case 65, 129, 193
                    wY = 3
                Case Else
                    wY = 1
            End Select
            ' Row 5 (cell 65) ends up 198 below row 1, the same spacing that column 5 has across.
            NPinfo(dummyNo).ShowY = NPinfo(dummyNo - 16).ShowY + NPinfo(1).ShowHeight + wY
        Next dummyNo
        For dummyNo = 2 To 16
            NPinfo(dummyNo).ShowY = NPinfo(1).ShowY
            NPinfo(dummyNo + 16).ShowY = NPinfo(17).ShowY
            NPinfo(dummyNo + 32).ShowY = NPinfo(33).ShowY
            NPinfo(dummyNo + 48).ShowY = NPinfo(49).ShowY
            NPinfo(dummyNo + 64).ShowY = NPinfo(65).ShowY
            NPinfo(dummyNo + 80).ShowY = NPinfo(81).ShowY
            NPinfo(dummyNo + 96).ShowY = NPinfo(97).ShowY
            NPinfo(dummyNo + 112).ShowY = NPinfo(113).ShowY
            NPinfo(dummyNo + 128).ShowY = NPinfo(129).ShowY
            NPinfo(dummyNo + 144).ShowY = NPinfo(145).ShowY
            NPinfo(dummyNo + 160).ShowY = NPinfo(161).ShowY
            NPinfo(dummyNo + 176).ShowY = NPinfo(177).ShowY
            NPinfo(dummyNo + 192).ShowY = NPinfo(193).ShowY
            NPinfo(dummyNo + 208).ShowY = NPinfo(209).ShowY
            NPinfo(dummyNo + 224).ShowY = NPinfo(225).ShowY
            NPinfo(dummyNo + 240).ShowY = NPinfo(241).ShowY
        Next dummyNo

        '●子要素の座標設定
        For dummyNo = 1 To 256
            ' Example: cell 100 is row 7 and column 4, and Q16x16GroupCul puts it in box 5.
            tgY = Int((dummyNo - 1) / 16) + 1
            tgX = ((dummyNo - 1) Mod 16) + 1
            NPinfo(dummyNo).PanelPositionX = tgX
            NPinfo(dummyNo).PanelPositionY = tgY
            NPinfo(dummyNo).PanelGroup = Q16x16GroupCul(dummyNo)
            Select Case NPinfo(dummyNo).PanelGroup
                ' With four boxes per band, plain even numbers would give stripes. This list flips
                ' the parity in each band (2, 4 then 5, 7) to make a checkerboard.
                Case 2, 4, 5, 7, 10, 12, 13, 15
                    NPinfo(dummyNo).PanelBackColor = 1
                Case Else
                    NPinfo(dummyNo).PanelBackColor = 0
            End Select
            ' Slot s sits at column (s - 1) Mod 4 and row (s - 1) \ 4, 12 pixels per step; slot 16
            ' is at (+36, +36).
            For supNo = 1 To 16
                Select Case supNo
                    Case 1
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY
                    Case 2
                        gyX = NPinfo(dummyNo).ShowX + bW / 4
                        gyY = NPinfo(dummyNo).ShowY
                    Case 3
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 2
                        gyY = NPinfo(dummyNo).ShowY
                    Case 4
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 3
                        gyY = NPinfo(dummyNo).ShowY
                    Case 5
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY + bH / 4
                    Case 6
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 1
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 1
                    Case 7
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 2
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 1
                    Case 8
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 3
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 1
                    Case 9
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 2
                    Case 10
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 1
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 2
                    Case 11
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 2
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 2
                    Case 12
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 3
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 2
                    Case 13
                        gyX = NPinfo(dummyNo).ShowX
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 3
                    Case 14
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 1
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 3
                    Case 15
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 2
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 3
                    Case 16
                        gyX = NPinfo(dummyNo).ShowX + bW / 4 * 3
                        gyY = NPinfo(dummyNo).ShowY + bH / 4 * 3
                End Select
                NPinfo(dummyNo).Childinfo(supNo).ShowX = gyX
                NPinfo(dummyNo).Childinfo(supNo).ShowY = gyY
                NPinfo(dummyNo).Childinfo(supNo).ShowWidth = bW / 4
                NPinfo(dummyNo).Childinfo(supNo).ShowHeight = bH / 4
            Next supNo
        Next dummyNo

        ' The bounds span from cell 1's top-left to cell 256's bottom-right: 16 * 48 plus twelve
        ' 1-pixel and three 3-pixel gaps, which is 789 pixels each way.
        gDispX1 = NPinfo(1).ShowX
        gDispY1 = NPinfo(1).ShowY
        gDispX2 = NPinfo(256).ShowX + NPinfo(256).ShowWidth
        gDispY2 = NPinfo(256).ShowY + NPinfo(256).ShowHeight


        TableCopy()
    End Sub

    ''' <summary>
    ''' The directory has no trailing separator, so callers add one.
    ''' </summary>
    Public Function GetAppPath() As String

        ' Location is the full path of the assembly file, and GetDirectoryName keeps only its
        ' folder.
        Return Path.GetDirectoryName( _
          Assembly.GetExecutingAssembly().Location)

    End Function
    ''' <summary>
    ''' Rebuilds candidates from scratch. The reset must come first because the set pass only ever
    ''' hides candidates. An unknown mode leaves tblMax at 0, and then nothing changes. Linked modes
    ''' 5 and 6 use 625 slots with 9 candidates each.
    ''' </summary>
    Public Sub HanteiMain(ByVal srcNo As Integer)
        Dim tblMax As Integer = 0
        Dim childMax As Integer = 0

        Select Case gGetPuzzl_GameMode
            Case cQ9x9
                tblMax = 81
                childMax = 9
            Case cQ9x9Diagonal
                tblMax = 81
                childMax = 9
            Case cQ16x16
                tblMax = 256
                childMax = 16
            Case cQ16x16Diagonal
                tblMax = 256
                childMax = 16
            Case cQ25x25
                tblMax = 625
                childMax = 25
            ' The linked modes use the whole index range 1..625 because their grids start at 1,
            ' 101, 201, 301 and 401. The gaps between these ranges are walked as well but belong
            ' to no grid.
            Case cQ9x9Connect4, cQ9x9Connect5
                tblMax = 625
                childMax = 9
        End Select
        Call HanteiMainAllReset(tblMax, childMax)
        Call HanteiMainAllSet(tblMax)
    End Sub

    ''' <summary>
    ''' Maps a cell of a shared corner box to the cell at the same screen position in the
    ''' neighbouring grid. Returns 0 for every other cell. Grids start at 1, 101, 201, 301 and 401,
    ''' and each holds 81 cells row-major. A box-9 cell becomes a box-1 cell of the grid
    ''' below-right: two hundred-blocks on, 6 rows up (-54), 6 columns left (-6), giving +140. A
    ''' box-7 cell becomes a box-3 cell: one block on, -54, +6, giving +52. Example for mode 6: cell
    ''' 61 (grid 1, row 7, column 7) maps to 201 (grid 3, row 1, column 1).
    ''' </summary>
    Public Function ConnectPzzl_SorceToMeta(ByVal TargetNo As Integer) As Integer
        Dim wkConectadr As Integer = 0
        Dim TargetDiag As Integer = 0
        Dim TargetPanel As Integer = 0

        ' Both values come from a layout routine or a loader. A cell with group 0 matches no Case
        ' and yields 0.
        TargetDiag = NPinfo(TargetNo).DiagGroup
        TargetPanel = NPinfo(TargetNo).PanelGroup

        ' Mode 5 matches the four-grid diamond of GrpCoordinate9Connect4. The other branch matches
        ' the five-grid layout of GrpCoordinate9Connect5, where grid 3 in the centre shares a
        ' corner box with each of the other four.
        If gGetPuzzl_GameMode = cQ9x9Connect4 Then
            Select Case TargetDiag
                Case 1
                    If TargetPanel = 7 Then wkConectadr = TargetNo + 52
                    If TargetPanel = 9 Then wkConectadr = TargetNo + 140
                Case 2
                    If TargetPanel = 3 Then wkConectadr = TargetNo - 52
                    If TargetPanel = 9 Then wkConectadr = TargetNo + 140
                Case 3
                    If TargetPanel = 1 Then wkConectadr = TargetNo - 140
                    If TargetPanel = 7 Then wkConectadr = TargetNo + 52
                Case 4
                    If TargetPanel = 1 Then wkConectadr = TargetNo - 140
                    If TargetPanel = 3 Then wkConectadr = TargetNo - 52
            End Select
        Else
            Select Case TargetDiag
                Case 1
                    If TargetPanel = 9 Then wkConectadr = TargetNo + 140
                Case 2
                    If TargetPanel = 7 Then wkConectadr = TargetNo + 52
                Case 3
                    If TargetPanel = 1 Then wkConectadr = TargetNo - 140
                    If TargetPanel = 3 Then wkConectadr = TargetNo - 52
                    If TargetPanel = 7 Then wkConectadr = TargetNo + 52
                    If TargetPanel = 9 Then wkConectadr = TargetNo + 140
                Case 4
                    If TargetPanel = 3 Then wkConectadr = TargetNo - 52
                Case 5
                    If TargetPanel = 1 Then wkConectadr = TargetNo - 140
            End Select
        End If

        Return wkConectadr
    End Function


    ''' <summary>
    ''' Only empty cells (PanelNo 0) are reopened; filled cells keep their flags. MarkCheck 3 is
    ''' cleared here, while other mark values survive a recalculation.
    ''' </summary>
    Private Sub HanteiMainAllReset(ByVal tblMax As Integer, ByVal childMax As Integer)
        Dim dummyNo As Integer = 0
        Dim supNo As Integer = 0

        For dummyNo = 1 To tblMax
            ' Placed cells are skipped here and in the set pass, so a recalculation leaves their
            ' flags untouched.
            If NPinfo(dummyNo).PanelNo = 0 Then
                For supNo = 1 To childMax
                    NPinfo(dummyNo).Childinfo(supNo).ShowFLG = True
                    ' HanteiMainAllReset runs on every HanteiMain call, so a MarkCheck of 3 set
                    ' elsewhere lasts only until the next recalculation.
                    If NPinfo(dummyNo).Childinfo(supNo).MarkCheck = 3 Then
                        NPinfo(dummyNo).Childinfo(supNo).MarkCheck = 0
                    End If
                Next
            End If
        Next dummyNo
    End Sub
    ''' <summary>
    ''' Set pass for the linked layouts. Each empty grid cell gets the box, column and row scans.
    ''' Each scan is limited to the cell's own grid by DiagGroup and copies its strikes onto the
    ''' cell's twin when the cell lies in a shared box.
    ''' </summary>
    Private Sub HanteiMainAllSetConnect()
        Dim dummyNo As Integer = 0

        '調査順番をかえる
        'なぜならコネクトしても変わってしまうから。。
        ' For sudokuGroup Unique所属グループ
        '    For dummy Normal表データ
        '        位置関係を検索しY座標なら全てfalse

        For dummyNo = 1 To 625
            ' Entries outside every grid, such as the ruler slots 601..609, have DiagGroup 0 and
            ' are skipped.
            If NPinfo(dummyNo).DiagGroup <> 0 Then
                If NPinfo(dummyNo).PanelNo = 0 Then
                    Call HanteiMainAllSetGroupConnect(dummyNo)  'ソドクグループ探索
                    Call HanteiMainAllSetXConnect(dummyNo)      'タテグループ探索
                    Call HanteiMainAllSetYConnect(dummyNo)      'ヨコグループ探索
                End If
            End If
        Next dummyNo
    End Sub


    ''' <summary>
    ''' Second step of HanteiMain. It only sets ShowFLG to False, one placed peer digit at a time.
    ''' Each empty cell costs three scans over 1..tblMax, plus a fourth for diagonal cells, so a
    ''' full pass on the 625-cell board makes up to about 1.2 million comparisons.
    ''' </summary>
    Private Sub HanteiMainAllSet(ByVal tblMax As Integer)
        Dim dummyNo As Integer = 0

        ' Linked boards repeat box numbers and row/column numbers 1..9 in every grid, so the
        ' single-grid scan below would mix grids. They take the per-grid scan, which also filters
        ' on DiagGroup.
        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
            Call HanteiMainAllSetConnect()
            Exit Sub
        End If

        '調査順番をかえる
        'なぜならコネクトしても変わってしまうから。。
        ' For sudokuGroup Unique所属グループ
        '    For dummy Normal表データ
        '        位置関係を検索しY座標なら全てfalse

        For dummyNo = 1 To tblMax
            ' For each empty cell, hides every digit already placed in its box, column or row.
            ' Modes 1 and 3 also check the diagonals.
            If NPinfo(dummyNo).PanelNo = 0 Then
                Call HanteiMainAllSetGroup(tblMax, dummyNo)  'ソドクグループ探索
                Call HanteiMainAllSetX(tblMax, dummyNo)      'タテグループ探索
                Call HanteiMainAllSetY(tblMax, dummyNo)      'ヨコグループ探索
                If (gGetPuzzl_GameMode = cQ9x9Diagonal Or gGetPuzzl_GameMode = cQ16x16Diagonal) And NPinfo(dummyNo).DiagGroup <> 0 Then
                    Call HanteiMainAllSetDiagonal(tblMax, dummyNo)      '斜めグループ探索
                End If
            End If
        Next dummyNo
    End Sub
    ''' <summary>
    ''' Box scan for the linked layouts, where a peer shares trgNo's grid (DiagGroup) and box
    ''' (PanelGroup). Example in cQ9x9Connect5: for an empty cell 61, a 5 placed in cell 71 (grid 1,
    ''' box 9) hides 5 in cell 61 and in its twin 201.
    ''' </summary>
    Private Sub HanteiMainAllSetGroupConnect(ByVal trgNo As Integer)
        Dim dummyNo As Integer = 0
        Dim target_G As Integer = 0
        Dim target_Meta As Integer = 0
        Dim ConnectNo As Integer = 0
        'カスタマイズここから
        target_Meta = NPinfo(trgNo).PanelGroup
        target_G = NPinfo(trgNo).DiagGroup
        ' ConnectNo is the twin of trgNo when trgNo lies in a shared box, otherwise 0. Every
        ' candidate struck from trgNo is struck from the twin too, so both copies of a shared cell
        ' carry the constraints of both grids.
        ConnectNo = ConnectPzzl_SorceToMeta(trgNo)
        ' All 625 indexes are walked and the DiagGroup test filters them. Gap and ruler entries
        ' have DiagGroup 0 after a reset and so never equal a grid number 1..5.
        For dummyNo = 1 To 625
            If NPinfo(dummyNo).DiagGroup = target_G Then
                If NPinfo(dummyNo).PanelGroup = target_Meta And dummyNo <> trgNo Then
                    If NPinfo(dummyNo).PanelNo <> 0 Then
                        ' The peer's PanelNo is used directly as a candidate index, so placed
                        ' digits must lie in 1..25.
                        NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                        If ConnectNo <> 0 Then
                            NPinfo(ConnectNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                        End If
                    End If
                End If
            End If
        Next dummyNo
    End Sub

    ''' <summary>
    ''' Box scan for the single boards. Every other cell with trgNo's PanelGroup that holds a digit
    ''' hides that digit in trgNo. Example on 9x9: cell 40 in box 5 is checked against 31..33, 41,
    ''' 42 and 49..51.
    ''' </summary>
    Private Sub HanteiMainAllSetGroup(ByVal tblMax As Integer, ByVal trgNo As Integer)
        Dim dummyNo As Integer = 0
        Dim target_Meta As Integer = 0
        'カスタマイズここから
        target_Meta = NPinfo(trgNo).PanelGroup

        For dummyNo = 1 To tblMax
            ' Box peers are matched on PanelGroup alone, so box numbers must be unique across
            ' 1..tblMax.
            If NPinfo(dummyNo).PanelGroup = target_Meta And dummyNo <> trgNo Then
                If NPinfo(dummyNo).PanelNo <> 0 Then
                    NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                End If
            End If
        Next dummyNo

    End Sub

    ''' <summary>
    ''' Row scan for the linked layouts. PanelPositionY restarts at 1 in every grid, so the
    ''' DiagGroup test has to come first; otherwise rows of different grids would be merged.
    ''' </summary>
    Private Sub HanteiMainAllSetYConnect(ByVal trgNo As Integer)
        Dim dummyNo As Integer = 0
        Dim target_Y As Integer = 0
        Dim target_G As Integer = 0
        Dim ConnectNo As Integer = 0

        'カスタマイズここから
        target_Y = NPinfo(trgNo).PanelPositionY
        target_G = NPinfo(trgNo).DiagGroup
        ' The twin is looked up again in each of the three scans. It depends only on trgNo's grid
        ' and box, so all three scans strike the same twin.
        ConnectNo = ConnectPzzl_SorceToMeta(trgNo)
        For dummyNo = 1 To 625
            If NPinfo(dummyNo).DiagGroup = target_G Then
                If NPinfo(dummyNo).PanelPositionY = target_Y And dummyNo <> trgNo Then
                    If NPinfo(dummyNo).PanelNo <> 0 Then
                        NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                        If ConnectNo <> 0 Then
                            NPinfo(ConnectNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                        End If
                    End If
                End If
            End If
        Next dummyNo


    End Sub
    ''' <summary>
    ''' Column scan for the linked layouts, matching PanelPositionX inside trgNo's grid. Example in
    ''' cQ9x9Connect4: for cell 61 in grid 1 column 7, a digit in cell 7 is also hidden in the twin
    ''' 201.
    ''' </summary>
    Private Sub HanteiMainAllSetXConnect(ByVal trgNo As Integer)
        Dim dummyNo As Integer = 0
        Dim target_X As Integer = 0
        Dim target_G As Integer = 0
        Dim ConnectNo As Integer = 0

        'カスタマイズここから
        target_X = NPinfo(trgNo).PanelPositionX
        target_G = NPinfo(trgNo).DiagGroup
        ConnectNo = ConnectPzzl_SorceToMeta(trgNo)
        For dummyNo = 1 To 625
            If NPinfo(dummyNo).DiagGroup = target_G Then
                If NPinfo(dummyNo).PanelPositionX = target_X And dummyNo <> trgNo Then
                    If NPinfo(dummyNo).PanelNo <> 0 Then
                        NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                        If ConnectNo <> 0 Then
                            NPinfo(ConnectNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                        End If
                    End If
                End If
            End If
        Next dummyNo


    End Sub
    ''' <summary>
    ''' Column scan over 1..tblMax. Example on 9x9: cell 40 is in column 4, so its peers are 4, 13,
    ''' 22, 31, 49, 58, 67 and 76.
    ''' </summary>
    Private Sub HanteiMainAllSetX(ByVal tblMax As Integer, ByVal trgNo As Integer)
        Dim dummyNo As Integer = 0
        Dim target_X As Integer = 0

        'カスタマイズここから
        target_X = NPinfo(trgNo).PanelPositionX

        For dummyNo = 1 To tblMax
            If NPinfo(dummyNo).PanelPositionX = target_X And dummyNo <> trgNo Then
                If NPinfo(dummyNo).PanelNo <> 0 Then
                    NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                End If
            End If
        Next dummyNo
    End Sub
    ''' <summary>
    ''' Row scan over 1..tblMax. Example on 9x9: cell 40 is in row 5, so its peers are 37..39 and
    ''' 41..45.
    ''' </summary>
    Private Sub HanteiMainAllSetY(ByVal tblMax As Integer, ByVal trgNo As Integer)
        Dim dummyNo As Integer = 0
        Dim target_Y As Integer = 0

        'カスタマイズここから
        target_Y = NPinfo(trgNo).PanelPositionY


        For dummyNo = 1 To tblMax
            If NPinfo(dummyNo).PanelPositionY = target_Y And dummyNo <> trgNo Then
                If NPinfo(dummyNo).PanelNo <> 0 Then
                    NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                End If
            End If
        Next dummyNo
    End Sub
    ''' <summary>
    ''' Diagonal scan, called only for cells with a nonzero DiagGroup in the two diagonal modes.
    ''' Example on 9x9: cell 21 in group 1 is checked against 1, 11, 31, 51, 61, 71 and 81 on its
    ''' own diagonal, plus 41, the group-3 centre.
    ''' </summary>
    Private Sub HanteiMainAllSetDiagonal(ByVal tblMax As Integer, ByVal trgNo As Integer)
        Dim dummyNo As Integer = 0
        Dim target_G As Integer

        target_G = NPinfo(trgNo).DiagGroup
        For dummyNo = 1 To tblMax
            If dummyNo <> trgNo And NPinfo(dummyNo).PanelNo <> 0 Then
                ' Group 3 is the centre cell on both diagonals, so every diagonal cell constrains
                ' it. A cell on one diagonal is constrained by its own diagonal plus the centre.
                ' 16x16 boards have no group 3.
                If target_G = 3 Then
                    If NPinfo(dummyNo).DiagGroup <> 0 Then NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                Else
                    If NPinfo(dummyNo).DiagGroup = target_G Or NPinfo(dummyNo).DiagGroup = 3 Then NPinfo(trgNo).Childinfo(NPinfo(dummyNo).PanelNo).ShowFLG = False
                End If
            End If
        Next dummyNo
        'カスタマイズここまで
    End Sub

    ''' <summary>
    ''' Returns the 3x3 box number 1..9, counted row-major. Example: 40 gives row 5, box column
    ''' Int((40-36-1)/3)+1 = 2, band 2, so box 2 + 3 = 5.
    ''' </summary>
    Public Function Q9x9GroupCul(ByVal intNo As Integer) As Integer
        Dim i_W As Integer = 0      'W横
        Dim i_H As Integer = 0      'H縦
        Dim wT As Integer = 0
        Dim i_meta As Integer = 0   'メタ

        i_W = 0
        i_H = 0
        i_H = Int((intNo - 1) / 9) + 1  'table上のHの位置座標取得
        ' The row's starting offset, (i_H - 1) * 9, is removed to get the column, and Int((column
        ' - 1) / 3) + 1 turns that into the box column 1..3. Int is needed because storing a
        ' Double to Integer would round to nearest.
        i_W = Int((intNo - (i_H - 1) * 9 - 1) / 3) + 1  'table上のWの位置座標取得

        '■メタグループで座標名変更
        wT = (Int((i_H - 1) / 3) + 1) '■Hのメタグループ
        i_meta = i_W + (wT - 1) * 3
        Return i_meta

    End Function
    ''' <summary>
    ''' Returns the 4x4 box number 1..16. Example: 100 gives row 7, box column 1, band 2, so box 5.
    ''' </summary>
    Public Function Q16x16GroupCul(ByVal intNo As Integer) As Integer
        Dim i_W As Integer = 0      'W横
        Dim i_H As Integer = 0      'H縦
        Dim wT As Integer = 0
        Dim i_meta As Integer = 0   'メタ

        i_W = 0
        i_H = 0
        i_H = Int((intNo - 1) / 16) + 1  'table上のHの位置座標取得
        i_W = Int((intNo - (i_H - 1) * 16 - 1) / 4) + 1  'table上のWの位置座標取得

        '■メタグループで座標名変更
        wT = (Int((i_H - 1) / 4) + 1) '■Hのメタグループ
        ' wT is the band of four rows, numbered 1..4, and each band holds four boxes.
        i_meta = i_W + (wT - 1) * 4
        Return i_meta

    End Function
    ''' <summary>
    ''' Returns the 5x5 box number 1..25. Example: 313 gives row 13, box column Int(12/5)+1 = 3,
    ''' band 3, so box 3 + 10 = 13, the centre box.
    ''' </summary>
    Public Function Q25x25GroupCul(ByVal intNo As Integer) As Integer
        Dim i_W As Integer = 0      'W横
        Dim i_H As Integer = 0      'H縦
        Dim wT As Integer = 0
        Dim i_meta As Integer = 0   'メタ

        i_W = 0
        i_H = 0
        i_H = Int((intNo - 1) / 25) + 1  'table上のHの位置座標取得
        ' In this module it is called only from GrpCoordinate25, with 1..625, which keeps the
        ' result in 1..25.
        i_W = Int((intNo - (i_H - 1) * 25 - 1) / 5) + 1  'table上のWの位置座標取得

        '■メタグループで座標名変更
        wT = (Int((i_H - 1) / 5) + 1) '■Hのメタグループ
        i_meta = i_W + (wT - 1) * 5
        Return i_meta
    End Function
    ''' <summary>
    ''' Gives floor((intWidth - TargetW)/2) and the same for the height. The *10/2 step is always
    ''' whole, so only the final Int rounds. Example: 500 and 301 give Int(99.5) = 99. The result is
    ''' negative when the target is larger, e.g. 100 and 105 give -3.
    ''' </summary>
    Public Sub CenterDispCul(ByRef BX As Integer, ByRef BY As Integer, ByVal intWidth As Integer, _
                             ByVal intHeight As Integer, ByVal TargetW As Integer, ByVal TargetH As Integer)
        Dim caX As Integer = 0
        Dim caY As Integer = 0

        ' BX and BY are outputs. Their incoming values are overwritten at once, and the two
        ' variables serve only as scratch for the tenfold, halved sizes.
        BX = (intWidth * 10 / 2)
        BY = (intHeight * 10 / 2)

        caX = (TargetW * 10 / 2)
        caY = (TargetH * 10 / 2)

        BX = Int((BX - caX) / 10)
        BY = Int((BY - caY) / 10)

    End Sub
    ''' <summary>
    ''' Modes 5 and 6 share the 16x16 small images. Digits 10..16 have no 9x9 small image, and
    ''' 17..25 have only the 25 set. Any combination not matched, or an intNo outside 1..26, returns
    ''' whatever gMoveImage last held.
    ''' </summary>
    Public Function ImageDataGet(ByVal intNo As Integer, ByVal BigorSmall As Boolean, ByVal colorOn As Boolean) As Image
        Dim modeNo As Integer = 0
        'カスタマイズここから


        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                modeNo = 0
            Case cQ16x16, cQ16x16Diagonal, cQ9x9Connect4, cQ9x9Connect5
                modeNo = 1
            Case cQ25x25
                modeNo = 2
        End Select


        Select Case intNo
            Case 1
                ' BigorSmall False picks the small image for the current mode. True picks a large
                ' image that does not depend on the mode: the lv set when colorOn is True, and the
                ' lb set otherwise.
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb01
                        Case 1 : gMoveImage = My.Resources.sb01_16
                        Case 2 : gMoveImage = My.Resources.sb01_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb01
                    Else
                        gMoveImage = My.Resources.lv01
                    End If
                End If
            Case 2
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb02
                        Case 1 : gMoveImage = My.Resources.sb02_16
                        Case 2 : gMoveImage = My.Resources.sb02_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb02
                    Else
                        gMoveImage = My.Resources.lv02
                    End If
                End If
            Case 3
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb03
                        Case 1 : gMoveImage = My.Resources.sb03_16
                        Case 2 : gMoveImage = My.Resources.sb03_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb03
                    Else
                        gMoveImage = My.Resources.lv03
                    End If
                End If
            Case 4
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb04
                        Case 1 : gMoveImage = My.Resources.sb04_16
                        Case 2 : gMoveImage = My.Resources.sb04_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb04
                    Else
                        gMoveImage = My.Resources.lv04
                    End If
                End If
            Case 5
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb05
                        Case 1 : gMoveImage = My.Resources.sb05_16
                        Case 2 : gMoveImage = My.Resources.sb05_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb05
                    Else
                        gMoveImage = My.Resources.lv05
                    End If
                End If
            Case 6
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb06
                        Case 1 : gMoveImage = My.Resources.sb06_16
                        Case 2 : gMoveImage = My.Resources.sb06_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb06
                    Else
                        gMoveImage = My.Resources.lv06
                    End If
                End If

            Case 7
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb07
                        Case 1 : gMoveImage = My.Resources.sb07_16
                        Case 2 : gMoveImage = My.Resources.sb07_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb07
                    Else
                        gMoveImage = My.Resources.lv07
                    End If
                End If
            Case 8
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb08
                        Case 1 : gMoveImage = My.Resources.sb08_16
                        Case 2 : gMoveImage = My.Resources.sb08_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb08
                    Else
                        gMoveImage = My.Resources.lv08
                    End If
                End If
            Case 9
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 0 : gMoveImage = My.Resources.sb09
                        Case 1 : gMoveImage = My.Resources.sb09_16
                        Case 2 : gMoveImage = My.Resources.sb09_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb09
                    Else
                        gMoveImage = My.Resources.lv09
                    End If
                End If

            Case 10
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 1 : gMoveImage = My.Resources.sb10_16
                        Case 2 : gMoveImage = My.Resources.sb10_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb10
                    Else
                        gMoveImage = My.Resources.lv10
                    End If
                End If

            Case 11
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 1 : gMoveImage = My.Resources.sb11_16
                        Case 2 : gMoveImage = My.Resources.sb11_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb11
                    Else
                        gMoveImage = My.Resources.lv11
                    End If
                End If
            Case 12
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 1 : gMoveImage = My.Resources.sb12_16
                        Case 2 : gMoveImage = My.Resources.sb12_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb12
                    Else
                        gMoveImage = My.Resources.lv12
                    End If
                End If
            Case 13
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 1 : gMoveImage = My.Resources.sb13_16
                        Case 2 : gMoveImage = My.Resources.sb13_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb13
                    Else
                        gMoveImage = My.Resources.lv13
                    End If
                End If
            Case 14
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 1 : gMoveImage = My.Resources.sb14_16
                        Case 2 : gMoveImage = My.Resources.sb14_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb14
                    Else
                        gMoveImage = My.Resources.lv14
                    End If
                End If
            Case 15
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 1 : gMoveImage = My.Resources.sb15_16
                        Case 2 : gMoveImage = My.Resources.sb15_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb15
                    Else
                        gMoveImage = My.Resources.lv15
                    End If
                End If
            Case 16
                If BigorSmall = False Then
                    Select Case modeNo
                        Case 1 : gMoveImage = My.Resources.sb16_16
                        Case 2 : gMoveImage = My.Resources.sb16_25
                    End Select
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb16
                    Else
                        gMoveImage = My.Resources.lv16
                    End If
                End If
            Case 17
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb17_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb17
                    Else
                        gMoveImage = My.Resources.lv17
                    End If
                End If

            Case 18
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb18_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb18
                    Else
                        gMoveImage = My.Resources.lv18
                    End If
                End If

            Case 19
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb19_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb19
                    Else
                        gMoveImage = My.Resources.lv19
                    End If
                End If

            Case 20
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb20_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb20
                    Else
                        gMoveImage = My.Resources.lv20
                    End If
                End If

            Case 21
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb21_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb21
                    Else
                        gMoveImage = My.Resources.lv21
                    End If
                End If
            Case 22
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb22_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb22
                    Else
                        gMoveImage = My.Resources.lv22
                    End If
                End If
            Case 23
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb23_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb23
                    Else
                        gMoveImage = My.Resources.lv23
                    End If
                End If
            Case 24
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb24_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb24
                    Else
                        gMoveImage = My.Resources.lv24
                    End If
                End If
            Case 25
                If BigorSmall = False Then
                    gMoveImage = My.Resources.sb25_25
                Else
                    If colorOn = False Then
                        gMoveImage = My.Resources.lb25
                    Else
                        gMoveImage = My.Resources.lv25
                    End If
                End If

            Case 26
                ' 26 returns the close image whatever BigorSmall and colorOn say.
                gMoveImage = My.Resources.close

        End Select

        Return gMoveImage
    End Function
    ''' <summary>
    ''' Snapshots placed digits, candidate flags and marks of all 625 cells into NPinfoBack.
    ''' Coordinates are not copied.
    ''' </summary>
    Public Sub TableCopy()
        Dim supNo As Integer = 0
        Dim dummyNo As Integer = 0


        ' Indexes 1..625 and slots 1..25 are copied in every mode, so a snapshot of a 9x9 board
        ' also carries whatever lies in the unused entries.
        For dummyNo = 1 To 625
            NPinfoBack(dummyNo).PanelNo = NPinfo(dummyNo).PanelNo
            For supNo = 1 To 25
                NPinfoBack(dummyNo).Childinfo(supNo).ShowFLG = NPinfo(dummyNo).Childinfo(supNo).ShowFLG
                NPinfoBack(dummyNo).Childinfo(supNo).MarkCheck = NPinfo(dummyNo).Childinfo(supNo).MarkCheck
            Next supNo
        Next dummyNo
    End Sub

    ''' <summary>
    ''' Returns False for one copy of each shared box, so a count over 1..625 sees every shared cell
    ''' once. It also returns False for entries outside any grid (DiagGroup or PanelGroup 0). In
    ''' modes other than 5 and 6 it returns False for every cell.
    ''' </summary>
    Public Function PanelConnectCheck(ByVal tgrNo As Integer) As Boolean
        'True Not Connect  false Connect 
        Dim wkFLG As Boolean = False
        Dim targetDiagNo As Integer = 0
        Dim targetPanelNo As Integer = 0


        targetDiagNo = NPinfo(tgrNo).DiagGroup
        targetPanelNo = NPinfo(tgrNo).PanelGroup

        If targetDiagNo = 0 Or targetPanelNo = 0 Then
            Return False
        End If
        Select Case gGetPuzzl_GameMode
            Case cQ9x9Connect4  '連結４
                wkFLG = True
                ' Mode 5 drops grid 2 box 3, grid 3 box 1 and grid 4 boxes 1 and 3. These are the
                ' twins of grid 1 boxes 7 and 9, grid 2 box 9 and grid 3 box 7, which are the
                ' copies that get counted.
                If targetDiagNo = 2 And targetPanelNo = 3 Then wkFLG = False
                If targetDiagNo = 3 And targetPanelNo = 1 Then wkFLG = False
                If targetDiagNo = 4 And targetPanelNo = 1 Then wkFLG = False
                If targetDiagNo = 4 And targetPanelNo = 3 Then wkFLG = False
            Case cQ9x9Connect5  '連結５
                wkFLG = True
                ' Mode 6 drops the outer grids' copies (grid 1 box 9, grid 2 box 7, grid 4 box 3,
                ' grid 5 box 1), so the centre grid 3 copies are counted.
                If targetDiagNo = 1 And targetPanelNo = 9 Then wkFLG = False
                If targetDiagNo = 2 And targetPanelNo = 7 Then wkFLG = False
                'ソースにリンク
                If targetDiagNo = 4 And targetPanelNo = 3 Then wkFLG = False
                If targetDiagNo = 5 And targetPanelNo = 1 Then wkFLG = False
                'ソースにリンク
        End Select

        Return wkFLG
    End Function
    ''' <summary>
    ''' Counts placed digits over 81, 256 or 625 entries. Linked modes scan all 625 but count each
    ''' shared cell once through PanelConnectCheck.
    ''' </summary>
    Public Function PanelCount() As Integer
        Dim wkNo As Integer
        Dim childMax As Integer = 0
        Dim dummyNo As Integer = 0

        ' retChildMax gives 9, 16 or 25, and the loop covers its square: 81, 256 or 625 entries.
        ' The linked modes report 9, which would cover only grid 1, so 25 is used for them to
        ' reach every grid range.
        childMax = retChildMax()
        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then childMax = 25

        wkNo = 0
        For dummyNo = 1 To (childMax * childMax)
            If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                ' Example in cQ9x9Connect5: a digit in cell 61 (grid 1, box 9) and in its twin 201
                ' (grid 3, box 1) adds 1, not 2, because only 201 passes PanelConnectCheck.
                If PanelConnectCheck(dummyNo) Then
                    If NPinfo(dummyNo).PanelNo <> 0 Then wkNo = wkNo + 1
                End If
            Else
                If NPinfo(dummyNo).PanelNo <> 0 Then wkNo = wkNo + 1
            End If
        Next dummyNo

        Return wkNo
    End Function
    ''' <summary>
    ''' Loads the MARK = 4 rows of gGetPuzzl_ID. The tables are cleared first, so cells without a
    ''' row stay empty at origin 0.
    ''' </summary>
    Public Sub DataView_DataEditMode()
        Dim wk_ChildFLG As String
        Dim wk_ChildMark As String
        'DB読込設定'''
        Dim dCon As New OleDbConnection(gOleConText)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim dr As OleDbDataReader
        Dim cmd As OleDbCommand = dCon.CreateCommand()
        Dim sql As String
        Dim tblMax As Integer = 0
        Dim childMax As Integer = 0
        Dim wkNo As Integer = 0

        wk_ChildFLG = Nothing
        wk_ChildMark = Nothing
        '''''''''''''''''''''''''''''''
        TblSet_BaseClear()
        ' The bounds start inverted (9999/0) so the first row sets both. With no rows they stay at
        ' 9999/0.
        gDispX1 = 9999
        gDispX2 = 0
        gDispY1 = 9999
        gDispY2 = 0
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                tblMax = 81
                childMax = 9
            Case cQ16x16, cQ16x16Diagonal
                tblMax = 256
                childMax = 16
            Case cQ25x25
                tblMax = 625
                childMax = 25
            Case cQ9x9Connect4, cQ9x9Connect5
                tblMax = 625
                childMax = 9
        End Select


        ''' DB_open
        sql = "select * from NPINFO "
        sql += "where TIME_ID = ? and MARK = 4 "
        dCon.Open()

        'sqlコマンド発行'''''
        cmd.CommandText = sql
        ' OLE DB binds "?" by position; the parameter name is not matched. A Nothing ID is sent as
        ' "".
        cmd.Parameters.AddWithValue("@TIME_ID", If(gGetPuzzl_ID, ""))
        dr = cmd.ExecuteReader
        While dr.Read()
            ' TBLNO is used directly as the NPinfo index, so stored values must lie in 0..625.
            wkNo = dr("TBLNO")  'TBL数値読込
            If gGameMode <> 2 Then
                If dr("PanelLock") = 1 Then
                    NPinfo(wkNo).PnlLock = True
                Else
                    NPinfo(wkNo).PnlLock = False
                End If
            End If

            ' Layout fields come from the row instead of a GrpCoordinate routine, so a loaded
            ' board keeps the coordinates and groups it was saved with.
            NPinfo(wkNo).PanelNo = dr("PanelNo")
            NPinfo(wkNo).PanelGroup = dr("PanelGroup")
            NPinfo(wkNo).PanelBackColor = dr("PanelBackColor")
            NPinfo(wkNo).PanelPositionX = dr("PanelPositionX")
            NPinfo(wkNo).PanelPositionY = dr("PanelPositionY")
            NPinfo(wkNo).DiagGroup = dr("DiagGroup")

            NPinfo(wkNo).ShowX = dr("ShowX")
            NPinfo(wkNo).ShowY = dr("ShowY")
            NPinfo(wkNo).ShowWidth = dr("ShowWidth")
            NPinfo(wkNo).ShowHeight = dr("ShowHeight")

            NPinfo(wkNo).PnlLock = False

            ' The bounding box widens to cover each loaded cell. Example: rows at ShowX 10 and 382
            ' with width 45 leave gDispX1 at 10 and gDispX2 at 427.
            If NPinfo(wkNo).ShowX < gDispX1 Then
                gDispX1 = NPinfo(wkNo).ShowX
            End If
            If NPinfo(wkNo).ShowX + NPinfo(wkNo).ShowWidth > gDispX2 Then
                gDispX2 = NPinfo(wkNo).ShowX + NPinfo(wkNo).ShowWidth
            End If
            If NPinfo(wkNo).ShowY < gDispY1 Then
                gDispY1 = NPinfo(wkNo).ShowY
            End If
            If NPinfo(wkNo).ShowY + NPinfo(wkNo).ShowHeight > gDispY2 Then
                gDispY2 = NPinfo(wkNo).ShowY + NPinfo(wkNo).ShowHeight
            End If
            ' ChildFLG and ChildMark are strings with one character per candidate slot; character
            ' j describes slot j.
            wk_ChildFLG = dr("ChildFLG")


            wk_ChildMark = dr("ChildMark")
            For j = 1 To childMax
                ' A '0' hides the candidate. Any other character shows it, and so does a position
                ' past the end of a short string, since Mid returns "" there.
                If Mid(wk_ChildFLG, j, 1) = "0" Then
                    NPinfo(wkNo).Childinfo(j).ShowFLG = False
                Else
                    NPinfo(wkNo).Childinfo(j).ShowFLG = True
                End If
            Next j
            For j = 1 To childMax
                ' Each mark character is converted to a number, so the first childMax characters
                ' must be digits.
                NPinfo(wkNo).Childinfo(j).MarkCheck = Mid(wk_ChildMark, j, 1)
            Next j


        End While
        dr.Close()
        dCon.Close()

        ' Child offsets depend on the candidate count, so they are applied after reading, to every
        ' cell 1..tblMax.
        Call ReadCoordinate_ChildXY(childMax)

        ' Every cell 1..tblMax gets slot rectangles, including cells that no row touched. Those
        ' cells have their corner at 0, so their slots sit at the bare offsets.
        For i = 1 To tblMax
            For j = 1 To childMax
                NPinfo(i).Childinfo(j).ShowX = ReadChildInfo(j).ShowX + NPinfo(i).ShowX
                NPinfo(i).Childinfo(j).ShowY = ReadChildInfo(j).ShowY + NPinfo(i).ShowY
                NPinfo(i).Childinfo(j).ShowWidth = ReadChildInfo(j).ShowWidth
                NPinfo(i).Childinfo(j).ShowHeight = ReadChildInfo(j).ShowHeight
            Next
        Next i

    End Sub

    ''' <summary>
    ''' gameLoadType selects the MARK value: 0 gives 4, 1..4 give 0..3, and 5 gives 5. Any other
    ''' value leaves typeSQL Nothing and the query text incomplete.
    ''' </summary>
    Public Sub DataView_DataAns(ByVal gameLoadType As Integer)
        Dim wk_ChildFLG As String
        Dim wk_ChildMark As String
        'DB読込設定'''
        Dim dCon As New OleDbConnection(gOleConText)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim dr As OleDbDataReader
        Dim cmd As OleDbCommand = dCon.CreateCommand()
        Dim sql As String
        Dim tblMax As Integer = 0
        Dim childMax As Integer = 0
        Dim wkNo As Integer = 0
        Dim typeSQL As String = Nothing

        wk_ChildFLG = Nothing
        wk_ChildMark = Nothing
        '''''''''''''''''''''''''''''''
        TblSet_BaseClear()
        gDispX1 = 9999
        gDispX2 = 0
        gDispY1 = 9999
        gDispY2 = 0
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                tblMax = 81
                childMax = 9
            Case cQ16x16, cQ16x16Diagonal
                tblMax = 256
                childMax = 16
            Case cQ25x25
                tblMax = 625
                childMax = 25
            Case cQ9x9Connect4, cQ9x9Connect5
                tblMax = 625
                childMax = 9
        End Select

        ' typeSQL is spliced into the SQL text, while TIME_ID is bound as a parameter. typeSQL can
        ' hold only one of the fixed strings below or Nothing.
        Select Case gameLoadType
            Case cLoadFirst 'データ編集
                typeSQL = "MARK = 4 "
            Case cLoadLastSave '解答時の１つめ
                typeSQL = "MARK = 0 "
            Case cLoadMark1 '解答時２つめ
                typeSQL = "MARK = 1 "
            Case cLoadMark2 '解答時３つめ
                typeSQL = "MARK = 2 "
            Case cLoadMark3 '解答時４つめ
                typeSQL = "MARK = 3 "
            Case cLoadAns 'メモ
                typeSQL = "MARK = 5 "
        End Select

        ''' DB_open
        sql = "select * from NPINFO "
        ' Example: cLoadMark2 produces "where (TIME_ID = ? and MARK = 2  ) ".
        sql += "where (TIME_ID = ? and " & typeSQL & " ) "
        dCon.Open()

        'sqlコマンド発行'''''
        cmd.CommandText = sql
        cmd.Parameters.AddWithValue("@TIME_ID", If(gGetPuzzl_ID, ""))
        dr = cmd.ExecuteReader
        While dr.Read()
            wkNo = dr("TBLNO")  'TBL数値読込

            ' The row's PanelLock is applied in every game mode and is not changed again before
            ' the load ends.
            If dr("PanelLock") = 1 Then
                NPinfo(wkNo).PnlLock = True
            Else
                NPinfo(wkNo).PnlLock = False
            End If

            ' The field reads are the same as in the edit-mode loader, so a column added to NPINFO
            ' has to be read in both.
            NPinfo(wkNo).PanelNo = dr("PanelNo")
            NPinfo(wkNo).PanelGroup = dr("PanelGroup")
            NPinfo(wkNo).PanelBackColor = dr("PanelBackColor")
            NPinfo(wkNo).PanelPositionX = dr("PanelPositionX")
            NPinfo(wkNo).PanelPositionY = dr("PanelPositionY")
            NPinfo(wkNo).DiagGroup = dr("DiagGroup")

            NPinfo(wkNo).ShowX = dr("ShowX")
            NPinfo(wkNo).ShowY = dr("ShowY")
            NPinfo(wkNo).ShowWidth = dr("ShowWidth")
            NPinfo(wkNo).ShowHeight = dr("ShowHeight")

            If NPinfo(wkNo).ShowX < gDispX1 Then
                gDispX1 = NPinfo(wkNo).ShowX
            End If
            If NPinfo(wkNo).ShowX + NPinfo(wkNo).ShowWidth > gDispX2 Then
                gDispX2 = NPinfo(wkNo).ShowX + NPinfo(wkNo).ShowWidth
            End If
            If NPinfo(wkNo).ShowY < gDispY1 Then
                gDispY1 = NPinfo(wkNo).ShowY
            End If
            If NPinfo(wkNo).ShowY + NPinfo(wkNo).ShowHeight > gDispY2 Then
                gDispY2 = NPinfo(wkNo).ShowY + NPinfo(wkNo).ShowHeight
            End If
            wk_ChildFLG = dr("ChildFLG")


            wk_ChildMark = dr("ChildMark")
            For j = 1 To childMax
                If Mid(wk_ChildFLG, j, 1) = "0" Then
                    NPinfo(wkNo).Childinfo(j).ShowFLG = False
                Else
                    NPinfo(wkNo).Childinfo(j).ShowFLG = True
                End If
            Next j
            For j = 1 To childMax
                NPinfo(wkNo).Childinfo(j).MarkCheck = Mid(wk_ChildMark, j, 1)
            Next j


        End While
        dr.Close()
        dCon.Close()

        Call ReadCoordinate_ChildXY(childMax)

        For i = 1 To tblMax
            For j = 1 To childMax
                NPinfo(i).Childinfo(j).ShowX = ReadChildInfo(j).ShowX + NPinfo(i).ShowX
                NPinfo(i).Childinfo(j).ShowY = ReadChildInfo(j).ShowY + NPinfo(i).ShowY
                NPinfo(i).Childinfo(j).ShowWidth = ReadChildInfo(j).ShowWidth
                NPinfo(i).Childinfo(j).ShowHeight = ReadChildInfo(j).ShowHeight
            Next
        Next i
        ' Ends with TableCopy so that NPinfoBack matches the state just loaded.
        Call TableCopy()

    End Sub

    ''' <summary>
    ''' Hit test for the linked layouts. The grids are offset from each other, so instead of finding
    ''' a column and then a row as PicClickFirst does, it checks the full rectangle of every grid
    ''' cell.
    ''' </summary>
    Public Function PicClickFirstConnect(ByVal clickX As Integer, ByVal clickY As Integer) As Integer
        Dim connectNo As Integer = 0
        Dim dummyNo As Integer = 0

        connectNo = 0
        ' Twin cells of a shared box occupy the same rectangle, so the ascending scan with Exit
        ' For returns the copy in the lower-numbered grid. Edges are inclusive, and 0 means no
        ' grid cell was hit.
        For dummyNo = 1 To 625
            If NPinfo(dummyNo).DiagGroup <> 0 Then
                If clickX >= NPinfo(dummyNo).ShowX And clickX <= NPinfo(dummyNo).ShowX + NPinfo(dummyNo).ShowWidth And _
                    clickY >= NPinfo(dummyNo).ShowY And clickY <= NPinfo(dummyNo).ShowY + NPinfo(dummyNo).ShowHeight Then
                    connectNo = dummyNo
                    Exit For
                End If
            End If
        Next dummyNo
        Return connectNo        'パラメータで取得した座標をtableは何番目か教えて目的のコネクトタイトルの場所を返す
    End Function

    ''' <summary>
    ''' The first loop finds the column by X. Rows share X, so the first hit is in row 1. The second
    ''' loop walks down that column by Y. Example for 9x9: (160,200) falls in column 4 (150..195)
    ''' and row 5 (196..241), giving cell 4 + 4*9 = 40. Clicks in the gaps between cells return 0.
    ''' </summary>
    Public Function PicClickFirst(ByVal clickX As Integer, ByVal clickY As Integer, ByVal childMax As Integer) As Integer
        Dim Gx As Integer = 0
        Dim Gy As Integer = 0
        Dim supNo As Integer = 0

        Gx = 0
        Gy = 0
        For supNo = 1 To (childMax * childMax)
            If clickX >= NPinfo(supNo).ShowX And clickX <= NPinfo(supNo).ShowX + NPinfo(supNo).ShowWidth Then
                Gx = supNo
                Exit For
            End If
        Next supNo


        ' Gx 0 means the X coordinate fell in no column, which includes the gaps between columns,
        ' so no row search is made.
        If Gx = 0 Then
            Return 0
        End If


        ' Step childMax walks down the found column: for column 4 on 9x9 the indexes are 4, 13,
        ' 22, ..., 76.
        For supNo = Gx To (childMax * childMax) Step childMax
            If clickY >= NPinfo(supNo).ShowY And clickY <= NPinfo(supNo).ShowY + NPinfo(supNo).ShowHeight Then
                Gy = supNo
                Exit For
            End If
        Next supNo
        Return Gy        'パラメータで取得した座標をtableは何番目か教えて目的のお題座標の場所を返す
    End Function
    ''' <summary>
    ''' Hit test on the support grid. gSuppTBL holds rectangles relative to the support panel, and
    ''' gSuppDispX and gSuppDispY are added to both edges. Example with those at 0: (45, 35) lies in
    ''' entry 7, which spans (40, 30) to (80, 60).
    ''' </summary>
    Public Function PicClickChildSupp(ByVal posX As Integer, ByVal posY As Integer) As Integer
        'お題Hint選択
        Dim Gx As Integer = 0
        Dim supNo As Integer = 0

        Gx = 0
        ' Entry 0 is the wide strip. A hit on it and a miss both return 0.
        For supNo = 0 To 25
            If posY >= gSuppTBL(supNo).ShowY + gSuppDispY And posY <= gSuppTBL(supNo).ShowY + gSuppTBL(supNo).ShowHeight + gSuppDispY And _
                posX >= gSuppTBL(supNo).ShowX + gSuppDispX And posX <= gSuppTBL(supNo).ShowX + gSuppTBL(supNo).ShowWidth + gSuppDispX Then
                Gx = supNo
                Exit For
            End If
        Next supNo
        Return Gx        'パラメータで取得した座標をtableは何番目か教えて目的のお題座標の場所を返す
    End Function
    ''' <summary>
    ''' Returns the candidate slot 1..childMax under the point in cell parentNo, or 0 if there is
    ''' none. Slot rectangles are stored in board coordinates, so posX and posY must be in board
    ''' coordinates too.
    ''' </summary>
    Public Function PicClickChild(ByVal parentNo As Integer, ByVal childMax As Integer, ByVal posX As Integer, ByVal posY As Integer) As Integer
        Dim Gx As Integer = 0
        Dim supNo As Integer = 0

        Gx = 0
        ' Neighbouring candidates share an edge (e.g. 0..15 and 15..30), so with inclusive tests
        ' the lower index wins.
        For supNo = 1 To childMax
            If posY >= NPinfo(parentNo).Childinfo(supNo).ShowY And posY <= NPinfo(parentNo).Childinfo(supNo).ShowY + NPinfo(parentNo).Childinfo(supNo).ShowHeight And _
                posX >= NPinfo(parentNo).Childinfo(supNo).ShowX And posX <= NPinfo(parentNo).Childinfo(supNo).ShowX + NPinfo(parentNo).Childinfo(supNo).ShowWidth Then
                Gx = supNo
                Exit For
            End If
        Next supNo
        Return Gx        'パラメータで取得した座標をtableは何番目か教えて目的のお題座標の場所を返す
    End Function
    ''' <summary>
    ''' Returns 0 for an unknown mode.
    ''' </summary>
    Public Function retChildMax() As Integer
        Dim retNo As Integer
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal, cQ9x9Connect4, cQ9x9Connect5
                retNo = 9
            Case cQ16x16, cQ16x16Diagonal
                retNo = 16
            Case cQ25x25
                retNo = 25
        End Select
        Return retNo
    End Function
    ''' <summary>
    ''' Finds one hint, trying in order: an empty cell with a single candidate ("One"), then a digit
    ''' with one possible cell in a box ("G"), in a row ("Y") and in a column ("T"). On success
    ''' parentNo is the cell index and sendChild the digit. When nothing is found, all three
    ''' arguments keep their incoming values. ShowFLG must already be current, as set by HanteiMain.
    ''' </summary>
    Public Sub Hint16x16(ByRef parentNo As Integer, ByRef sendChild As Integer, ByRef hintType As String)
        Dim newSTR As String = Nothing
        Dim Bchk As Boolean = False
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim j As Integer = 0
        Dim startNo As Integer = 0
        Dim wk_sendChild As Integer = 0
        Dim wk_ChildCnt As Integer = 0
        Dim wk_ChildDat As Integer = 0

        '■一個しか入らない枠を選択
        For i = 1 To 256
            wk_ChildCnt = 0
            wk_ChildDat = 0
            If NPinfo(i).PanelNo = 0 Then
                For k = 1 To 16
                    If NPinfo(i).Childinfo(k).ShowFLG = True Then
                        wk_ChildCnt = wk_ChildCnt + 1
                        wk_ChildDat = k
                    End If
                Next
                If wk_ChildCnt = 1 Then
                    Bchk = True
                    parentNo = i
                    wk_sendChild = wk_ChildDat
                    Exit For
                End If
            End If
            If Bchk = True Then Exit For
        Next i
        '■一個しか入らないインテントを反映して終了
        If Bchk = True Then
            sendChild = wk_sendChild
            hintType = "One"
            Exit Sub
        End If
        '■群内にあたる枠を選択 まずは枠者未定者を１（既存者は０）
        For i = 1 To 16
            ' newSTR is a 16-character tally, one position per digit, rebuilt for each box.
            newSTR = StrDup(16, "0")
            For k = 1 To 256
                ' Box members are found by scanning all 256 cells for PanelGroup i, so box numbers
                ' must already be set by GrpCoordinate16 or a loader.
                If NPinfo(k).PanelGroup = i Then
                    If NPinfo(k).PanelNo = 0 Then
                        For j = 1 To 16
                            If NPinfo(k).Childinfo(j).ShowFLG = True Then
                                ' The '1' to 'Z' test has to come before the '0' to '1' test. In
                                ' the other order, a digit seen for the first time would go to '1'
                                ' and then straight to 'Z' on the same cell. Each position ends as
                                ' '0' (no empty cell in the box allows that digit), '1' (exactly
                                ' one does) or 'Z' (two or more do).
                                If Mid(newSTR, j, 1) = "1" Then
                                    Mid(newSTR, j, 1) = "Z"
                                End If
                                If Mid(newSTR, j, 1) = "0" Then
                                    Mid(newSTR, j, 1) = "1"
                                End If
                            End If
                        Next j
                    End If
                End If
            Next k
            ' The first box with any single-place digit is taken, and within that box the lowest
            ' such digit.
            For j = 1 To 16
                If Mid(newSTR, j, 1) = "1" Then
                    Bchk = True
                    ' parentNo holds the box number for now; the loop below replaces it with the
                    ' cell index.
                    parentNo = i
                    wk_sendChild = j
                    Exit For
                End If
            Next j
            If Bchk = True Then Exit For
        Next i
        '■群内にあたる枠を選択 ここまで

        If Bchk = True Then
            ' The cell is found by searching the box again for the empty cell that still shows
            ' that digit. A '1' in the tally means exactly one such cell exists.
            For k = 1 To 256
                If NPinfo(k).PanelGroup = parentNo Then
                    If NPinfo(k).PanelNo = 0 Then
                        If NPinfo(k).Childinfo(wk_sendChild).ShowFLG = True Then
                            parentNo = k
                            sendChild = wk_sendChild
                            Exit For
                        End If
                    End If
                End If
            Next k
            hintType = "G"
            Exit Sub
        End If

        '■行にあたる枠を選択 まずは枠者未定者を１（既存者は０）
        For i = 1 To 16
            ' Row i spans cells (i - 1) * 16 + 1 to i * 16; row 2, for example, is 17..32.
            startNo = ((i - 1) * 16) + 1
            newSTR = StrDup(16, "0")
            For k = startNo To startNo + 15
                If NPinfo(k).PanelNo = 0 Then
                    For j = 1 To 16
                        If NPinfo(k).Childinfo(j).ShowFLG = True Then
                            If Mid(newSTR, j, 1) = "1" Then
                                Mid(newSTR, j, 1) = "Z"
                            End If
                            If Mid(newSTR, j, 1) = "0" Then
                                Mid(newSTR, j, 1) = "1"
                            End If
                        End If
                    Next j
                End If
            Next k
            For j = 1 To 16
                If Mid(newSTR, j, 1) = "1" Then
                    Bchk = True
                    parentNo = i        '起点を上書きー＞一個前の枠になる。。
                    wk_sendChild = j
                    Exit For
                End If
            Next j
            If Bchk = True Then Exit For
        Next i
        If Bchk = True Then
            ' Turns the row number back into its first cell. Example: row 3 starts at cell 33.
            startNo = ((parentNo - 1) * 16) + 1
            parentNo = 0
            For k = startNo To startNo + 15
                If NPinfo(k).PanelNo = 0 Then
                    If NPinfo(k).Childinfo(wk_sendChild).ShowFLG = True Then
                        parentNo = k
                        sendChild = wk_sendChild
                        Exit For
                    End If
                End If
            Next k
            hintType = "Y"
            Exit Sub
        End If
        '■列にあたる枠を選択 まずは枠者未定者を１（既存者は０）
        For i = 1 To 16
            newSTR = StrDup(16, "0")
            ' Column i consists of cells i, i+16, ..., i+240.
            For k = i To i + 240 Step 16
                If NPinfo(k).PanelNo = 0 Then
                    For j = 1 To 16
                        If NPinfo(k).Childinfo(j).ShowFLG = True Then
                            If Mid(newSTR, j, 1) = "1" Then
                                Mid(newSTR, j, 1) = "Z"
                            End If
                            If Mid(newSTR, j, 1) = "0" Then
                                Mid(newSTR, j, 1) = "1"
                            End If
                        End If
                    Next j
                End If
            Next k
            For j = 1 To 16
                If Mid(newSTR, j, 1) = "1" Then
                    Bchk = True
                    parentNo = i        '起点を上書きー＞一個前の枠になる。。
                    wk_sendChild = j
                    Exit For
                End If
            Next j
            If Bchk = True Then Exit For
        Next i
        If Bchk = True Then
            ' For a column the first cell index equals the column number, so no conversion is
            ' needed.
            startNo = parentNo
            parentNo = 0
            For k = startNo To startNo + 240 Step 16
                If NPinfo(k).PanelNo = 0 Then
                    If NPinfo(k).Childinfo(wk_sendChild).ShowFLG = True Then
                        parentNo = k
                        sendChild = wk_sendChild
                        Exit For
                    End If
                End If
            Next k
            hintType = "T"
        End If

    End Sub
    ''' <summary>
    ''' Same search as Hint16x16 on the 625-cell board with 25 candidates. Column i consists of
    ''' cells i, i+25, ..., i+600.
    ''' </summary>
    Public Sub Hint25x25(ByRef parentNo As Integer, ByRef sendChild As Integer, ByRef hintType As String)
        Dim newSTR As String = Nothing
        Dim Bchk As Boolean = False
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim j As Integer = 0
        Dim startNo As Integer = 0
        Dim wk_sendChild As Integer = 0
        Dim wk_ChildCnt As Integer = 0
        Dim wk_ChildDat As Integer = 0

        '■一個しか入らない枠を選択
        For i = 1 To 625
            wk_ChildCnt = 0
            wk_ChildDat = 0
            If NPinfo(i).PanelNo = 0 Then
                For k = 1 To 25
                    If NPinfo(i).Childinfo(k).ShowFLG = True Then
                        wk_ChildCnt = wk_ChildCnt + 1
                        wk_ChildDat = k
                    End If
                Next
                If wk_ChildCnt = 1 Then
                    Bchk = True
                    parentNo = i
                    wk_sendChild = wk_ChildDat
                    Exit For
                End If
            End If
            If Bchk = True Then Exit For
        Next i
        '■一個しか入らないインテントを反映して終了
        If Bchk = True Then
            sendChild = wk_sendChild
            hintType = "One"
            Exit Sub
        End If
        '■群内にあたる枠を選択 まずは枠者未定者を１（既存者は０）
        For i = 1 To 25
            ' A 25-character tally per box, filled by scanning all 625 cells by PanelGroup. The
            ' boxes come from Q25x25GroupCul or a loader.
            newSTR = StrDup(25, "0")
            For k = 1 To 625
                If NPinfo(k).PanelGroup = i Then
                    If NPinfo(k).PanelNo = 0 Then
                        For j = 1 To 25
                            If NPinfo(k).Childinfo(j).ShowFLG = True Then
                                ' The tally works as in Hint16x16. Each '1' is promoted to 'Z'
                                ' before each '0' is promoted to '1', so a single cell can raise a
                                ' position by only one step.
                                If Mid(newSTR, j, 1) = "1" Then
                                    Mid(newSTR, j, 1) = "Z"
                                End If
                                If Mid(newSTR, j, 1) = "0" Then
                                    Mid(newSTR, j, 1) = "1"
                                End If
                            End If
                        Next j
                    End If
                End If
            Next k
            For j = 1 To 25
                If Mid(newSTR, j, 1) = "1" Then
                    Bchk = True
                    parentNo = i
                    wk_sendChild = j
                    Exit For
                End If
            Next j
            If Bchk = True Then Exit For
        Next i
        '■群内にあたる枠を選択 ここまで

        If Bchk = True Then
            ' Finds the one empty cell in the chosen box that still shows the digit.
            For k = 1 To 625
                If NPinfo(k).PanelGroup = parentNo Then
                    If NPinfo(k).PanelNo = 0 Then
                        If NPinfo(k).Childinfo(wk_sendChild).ShowFLG = True Then
                            parentNo = k
                            sendChild = wk_sendChild
                            Exit For
                        End If
                    End If
                End If
            Next k
            hintType = "G"
            Exit Sub
        End If

        '■行にあたる枠を選択 まずは枠者未定者を１（既存者は０）
        For i = 1 To 25
            ' Row i spans cells (i - 1) * 25 + 1 to i * 25; row 3, for example, is 51..75.
            startNo = ((i - 1) * 25) + 1
            newSTR = StrDup(25, "0")
            For k = startNo To startNo + 24
                If NPinfo(k).PanelNo = 0 Then
                    For j = 1 To 25
                        If NPinfo(k).Childinfo(j).ShowFLG = True Then
                            If Mid(newSTR, j, 1) = "1" Then
                                Mid(newSTR, j, 1) = "Z"
                            End If
                            If Mid(newSTR, j, 1) = "0" Then
                                Mid(newSTR, j, 1) = "1"
                            End If
                        End If
                    Next j
                End If
            Next k
            For j = 1 To 25
                If Mid(newSTR, j, 1) = "1" Then
                    Bchk = True
                    parentNo = i        '起点を上書きー＞一個前の枠になる。。
                    wk_sendChild = j
                    Exit For
                End If
            Next j
            If Bchk = True Then Exit For
        Next i
        If Bchk = True Then
            ' Turns the row number back into its first cell. Example: row 3 starts at cell 51.
            startNo = ((parentNo - 1) * 25) + 1
            parentNo = 0
            For k = startNo To startNo + 24
                If NPinfo(k).PanelNo = 0 Then
                    If NPinfo(k).Childinfo(wk_sendChild).ShowFLG = True Then
                        parentNo = k
                        sendChild = wk_sendChild
                        Exit For
                    End If
                End If
            Next k
            hintType = "Y"
            Exit Sub
        End If
        '■列にあたる枠を選択 まずは枠者未定者を１（既存者は０）
        For i = 1 To 25
            newSTR = StrDup(25, "0")
            For k = i To i + 600 Step 25
                If NPinfo(k).PanelNo = 0 Then
                    For j = 1 To 25
                        If NPinfo(k).Childinfo(j).ShowFLG = True Then
                            If Mid(newSTR, j, 1) = "1" Then
                                Mid(newSTR, j, 1) = "Z"
                            End If
                            If Mid(newSTR, j, 1) = "0" Then
                                Mid(newSTR, j, 1) = "1"
                            End If
                        End If
                    Next j
                End If
            Next k
            For j = 1 To 25
                If Mid(newSTR, j, 1) = "1" Then
                    Bchk = True
                    parentNo = i        '起点を上書きー＞一個前の枠になる。。
                    wk_sendChild = j
                    Exit For
                End If
            Next j
            If Bchk = True Then Exit For
        Next i
        If Bchk = True Then
            ' The column number is already the index of its first cell.
            startNo = parentNo
            parentNo = 0
            For k = startNo To startNo + 600 Step 25
                If NPinfo(k).PanelNo = 0 Then
                    If NPinfo(k).Childinfo(wk_sendChild).ShowFLG = True Then
                        parentNo = k
                        sendChild = wk_sendChild
                        Exit For
                    End If
                End If
            Next k
            hintType = "T"
        End If

    End Sub

    ''' <summary>
    ''' Writes the board as text, one line per board row, each line built by ExportSave_Tbl. For the
    ''' single boards maxNo is both the line count and the cells per line. The linked modes pass 21,
    ''' and ExportSave_Tbl hands those lines to the linked layouts.
    ''' </summary>
    Public Sub ExportSave(ByVal saveFileName As String)

        Dim dummyNo As Integer = 0
        Dim maxNo As Integer = 0
        Dim encode As Encoding
        Dim aryWk() As String


        dummyNo = 0
        maxNo = 0
        Select Case gGetPuzzl_GameMode
            Case cQ9x9, cQ9x9Diagonal
                maxNo = 9
            Case cQ16x16, cQ16x16Diagonal
                maxNo = 16
            Case cQ25x25
                maxNo = 25
            Case cQ9x9Connect4, cQ9x9Connect5
                ' Both linked layouts span 21 text rows: 9 rows, a 3-row overlap, then 9 more.
                maxNo = 21
        End Select
        ReDim aryWk(maxNo - 1)
        For dummyNo = 1 To maxNo
            aryWk((dummyNo - 1)) = ExportSave_Tbl(dummyNo, maxNo)
        Next dummyNo

        ' Files are written in Shift_JIS. A write failure is shown in a message box and not
        ' raised. An unknown mode gives maxNo 0 and writes an empty file.
        encode = System.Text.Encoding.GetEncoding("Shift_JIS")
        Try
            System.IO.File.WriteAllLines(saveFileName, aryWk, encode)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Line lineCnt covers cells (lineCnt-1)*tblMax+1 to lineCnt*tblMax. A 9x9 row prints one
    ''' character per cell in groups of three, e.g. "534 678 912". Larger boards print two digits
    ''' per cell in groups of 4 or 5, e.g. "01020304 05060708 ...". Empty cells print as 0.
    ''' </summary>
    Private Function ExportSave_Tbl(ByVal lineCnt As Integer, ByVal tblMax As Integer) As String

        Dim splitNo As Integer = 0
        Dim devideNo As Integer = 0
        Dim dummyNo As Integer = 0
        Dim tmpS As String = Nothing
        Dim wk_Tmp As Integer
        Dim sStr As String = Nothing

        If gGetPuzzl_GameMode = cQ9x9Connect4 Then
            Return ExportSave_TblConnect4(lineCnt)
        End If
        If gGetPuzzl_GameMode = cQ9x9Connect5 Then
            Return ExportSave_TblConnect5(lineCnt)
        End If

        splitNo = 0
        devideNo = 0
        Select Case tblMax
            Case 9
                splitNo = 3
            Case 16
                splitNo = 4
            Case 25
                splitNo = 5
        End Select

        wk_Tmp = 0


        wk_Tmp = (lineCnt - 1) * tblMax + 1
        For dummyNo = wk_Tmp To wk_Tmp + tblMax - 1
            If tblMax = 9 Then
                sStr = NPinfo(dummyNo).PanelNo
            Else
                sStr = NPinfo(dummyNo).PanelNo.ToString("D2")
            End If
            tmpS = tmpS & sStr
            devideNo = devideNo + 1
            If devideNo = splitNo Then
                tmpS = tmpS & " "
                devideNo = 0
            End If
        Next dummyNo


        ' tblMax is a multiple of splitNo, so the last cell always appends a space, and this drops
        ' it.
        tmpS = Mid(tmpS, 1, tmpS.Length - 1)

        Return tmpS
    End Function
    ''' <summary>
    ''' Text layout for the four-grid board. Each 3-cell block prints as 4 characters ("ddd "), so
    ''' eight spaces skip two blocks (6 columns). Grid 1 fills columns 7..15 of rows 1..9, grids 2
    ''' and 3 fill rows 7..15, and grid 4 fills columns 7..15 of rows 13..21.
    ''' </summary>
    Private Function ExportSave_TblConnect4(ByVal lineCnt As Integer) As String
        Dim wStr As String = Nothing
        Dim wNo As Integer = 0
        Dim sFL As String = Nothing

        Select Case lineCnt
            Case 1 To 6
                wNo = (lineCnt - 1) * 9 + 1
                sFL = ExportSave_Sub(wNo, wNo + 8)
                wStr = "        " & Mid(sFL, 1, sFL.Length - 1)
                Return wStr

            Case 7 To 9
                ' Row 7 starts grid 2 at its first row, cell 101, since grid 2 begins six rows
                ' below grid 1.
                wNo = (lineCnt - 7) * 9 + 101
                wStr = ExportSave_Sub(wNo, wNo + 8)

                ' On rows 7..9 grid 1's columns 1..3 and 7..9 are printed through their twins in
                ' grids 2 and 3, so only grid 1's middle block (cells 4..6 of row lineCnt) goes
                ' between them.
                wNo = (lineCnt - 1) * 9 + 4
                wStr = wStr & ExportSave_Sub(wNo, wNo + 2)
                wNo = (lineCnt - 7) * 9 + 201
                wStr = wStr & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr
            Case 10 To 12
                ' Rows 10..12 are rows 4..6 of grids 2 and 3; grid 1 has ended and grid 4 has not
                ' begun.
                wNo = (lineCnt - 7) * 9 + 101
                wStr = ExportSave_Sub(wNo, wNo + 8)
                ' Four spaces fill the one empty block, columns 10..12, between grid 2 and grid 3.
                wStr = wStr & "    "
                wNo = (lineCnt - 7) * 9 + 201
                wStr = wStr & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr
            Case 13 To 15
                wNo = (lineCnt - 7) * 9 + 101
                wStr = ExportSave_Sub(wNo, wNo + 8)

                ' Rows 13..15 take grid 4's middle block from rows 1..3 (cells 304..306 onward),
                ' between the last rows of grids 2 and 3.
                wNo = (lineCnt - 13) * 9 + 304
                wStr = wStr & ExportSave_Sub(wNo, wNo + 2)
                wNo = (lineCnt - 7) * 9 + 201
                wStr = wStr & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr

            Case 16 To 21
                wNo = (lineCnt - 13) * 9 + 301
                sFL = ExportSave_Sub(wNo, wNo + 8)
                wStr = "        " & Mid(sFL, 1, sFL.Length - 1)
                Return wStr

        End Select
        ' Returns Nothing for a lineCnt outside 1..21.
        Return wStr
    End Function
    ''' <summary>
    ''' Text layout for the five-grid board. Grids 1 and 2 share rows 1..9, the centre grid 3 fills
    ''' columns 7..15 of rows 7..15, and grids 4 and 5 share rows 13..21. Shared boxes are printed
    ''' once, from the outer grids.
    ''' </summary>
    Private Function ExportSave_TblConnect5(ByVal lineCnt As Integer) As String
        Dim wStr As String = Nothing
        Dim wNo As Integer = 0

        Select Case lineCnt
            ' Rows 1..6 hold rows 1..6 of grids 1 and 2, with four spaces standing for the empty
            ' block between them.
            Case 1 To 6
                wNo = (lineCnt - 1) * 9 + 1
                wStr = ExportSave_Sub(wNo, wNo + 8)
                wStr = wStr & "    "
                wNo = (lineCnt - 1) * 9 + 101
                wStr = wStr & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr
            Case 7 To 9
                wNo = (lineCnt - 1) * 9 + 1
                wStr = ExportSave_Sub(wNo, wNo + 8)
                ' Only grid 3's middle block (cells 204..206 onward) is printed between grids 1
                ' and 2. Its outer blocks are the twins already printed from grids 1 and 2.
                wNo = (lineCnt - 7) * 9 + 204
                wStr = wStr & ExportSave_Sub(wNo, wNo + 2)
                wNo = (lineCnt - 1) * 9 + 101
                wStr = wStr & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr
            Case 10 To 12
                wNo = (lineCnt - 7) * 9 + 201
                wStr = "        " & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr
            Case 13 To 15
                wNo = (lineCnt - 13) * 9 + 301
                wStr = ExportSave_Sub(wNo, wNo + 8)
                wNo = (lineCnt - 7) * 9 + 204
                wStr = wStr & ExportSave_Sub(wNo, wNo + 2)
                wNo = (lineCnt - 13) * 9 + 401
                wStr = wStr & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr
            Case 16 To 21
                ' Rows 16..21 are rows 4..9 of grids 4 and 5, separated by four spaces.
                wNo = (lineCnt - 13) * 9 + 301
                wStr = ExportSave_Sub(wNo, wNo + 8)
                wStr = wStr & "    "
                wNo = (lineCnt - 13) * 9 + 401
                wStr = wStr & ExportSave_Sub(wNo, wNo + 8)
                wStr = Mid(wStr, 1, wStr.Length - 1)
                Return wStr
        End Select
        Return wStr
    End Function
    ''' <summary>
    ''' Writes each PanelNo as it stands, one character for 0..9, with a space after every third
    ''' cell. Callers pass multiples of 3, so the text ends in a space that either separates it from
    ''' the next part or is trimmed.
    ''' </summary>
    Private Function ExportSave_Sub(ByVal startP As Integer, ByVal endP As Integer) As String
        Dim devideNo As Integer = 0
        Dim wkS As String = Nothing
        Dim tmpS As String = Nothing
        Dim i As Integer

        devideNo = 0
        tmpS = Nothing


        ' Example: startP 1 to endP 9 holding 5, 3, 4, 6, 7, 8, 9, 1, 2 gives "534 678 912 ".
        For i = startP To endP
            wkS = NPinfo(i).PanelNo
            tmpS = tmpS & wkS
            devideNo = devideNo + 1
            If devideNo = 3 Then
                tmpS = tmpS & " "
                devideNo = 0
            End If
        Next i

        Return tmpS
    End Function

End Module
