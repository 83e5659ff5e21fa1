''' <summary>
''' Holds the program's shared constants and global state: board-type codes, load and save slot
''' codes, mode flags, the off-screen drawing surface and the cell table NPinfo. Each NPinfo entry
''' is a PnlInfo whose Childinfo holds that cell's candidate digits.
''' </summary>
Module Valueinit
    Public Const cGRPBaseX = 10
    Public Const cGRPBaseY = 10

    Public Const cQ9x9 = 0
    Public Const cQ9x9Diagonal = 1
    Public Const cQ9x9Connect4 = 5
    Public Const cQ9x9Connect5 = 6
    Public Const cQ16x16 = 2
    Public Const cQ16x16Diagonal = 3
    Public Const cQ25x25 = 4


    ''' <summary>
    ''' From mark 1 on, each load code is one above the save code for the same slot, because
    ''' cLoadFirst takes 0: mark 2 loads with 3 and saves with 2.
    ''' </summary>
    Public Const cLoadFirst = 0
    Public Const cLoadLastSave = 1
    Public Const cLoadMark1 = 2
    Public Const cLoadMark2 = 3
    Public Const cLoadMark3 = 4
    Public Const cLoadAns = 5

    Public Const cSaveLast = 0
    Public Const cSaveMark1 = 1
    Public Const cSaveMark2 = 2
    Public Const cSaveMark3 = 3
    Public Const cSaveAns = 4

    Public gSTOP As Boolean
    Public gEditMode As Boolean = False
    Public gAnsMode As Boolean = False
    Public gPuzzleMakeMode As Boolean = False
    Public gPuzzlMode As Boolean = False
    Public gOleConText As String = Nothing
    Public imgPuzz As New Bitmap(1300, 900)
    ''' <summary>
    ''' Draws onto imgPuzz, so it must stay declared after it, since module fields are initialized
    ''' in textual order.
    ''' </summary>
    Public gPuzz As Graphics = Graphics.FromImage(imgPuzz)

    Public gSuppDispWidth As Integer = 250
    Public gSuppDispHeight As Integer = 180
    Public ReadChildInfo() As NoInfo   '読み込んだ後の子panelセット
    '変数宣言
    Public NPinfo() As PnlInfo
    Public NPinfoBack() As PnlInfo
    Public _TblSetOK As Boolean

    Public gGetPuzzl_ID As String
    Public gSupportOneClickFLG As Boolean  'サポートパネルワンクリックフラグ
    Public gSuppDispX, gSuppDispY As Integer
    Public gSuppFLG As Boolean  'サポート画面出力中
    Public gSuppTBL() As supp
    Public gSuppParentNo As Integer
    'ゲームモード 1=普通,2=新再チャレンジ,3=新チャレンジ,4=完成保存
    '             8=新再チャレンジ,9=新チャレンジ,10=完成保存
    Public gAnsStartMode As Boolean
    Public gEditStartMode As Boolean
    Public gMoveGameID As String
    Public gMoveGameType As Integer
    Public gMovePanelCount As Integer
    Public gMoveMark1 As Integer
    Public gMoveMark2 As Integer
    Public gMoveMark3 As Integer
    Public gMoveCompFLG As Boolean
    Public gMoveGameName As String
    Public gMoveImage As Image
    Public gDispX1 As Integer
    Public gDispX2 As Integer
    Public gDispY1 As Integer
    Public gDispY2 As Integer
    Public gKeyALT As Boolean
    Public gKeySHIFT As Boolean
    Public gKeyCTRL As Boolean

    Public Property gGetPuzzl_GameMode As Integer
    Public gGameMode As Integer
End Module


Public Structure PnlInfo
    Dim PnlLock As Boolean
    Dim PanelNo As Integer
    Dim PanelGroup As Integer
    Dim PanelBackColor As Integer
    Dim PanelPositionX As Integer
    Dim PanelPositionY As Integer
    Dim DiagGroup As Integer
    Property ShowX As Integer
    Property ShowY As Integer
    Property ShowWidth As Integer
    Property ShowHeight As Integer
    <VBFixedArray(25)> Dim Childinfo() As NoInfo


    ''' <summary>
    ''' Must run before Childinfo is used, because the VBFixedArray attribute allocates nothing by
    ''' itself. ReDim gives 26 slots, 0 to 25, so a 25x25 board can index its candidates 1 to 25
    ''' directly.
    ''' </summary>
    Public Sub Initialize()
        ReDim Childinfo(25)
    End Sub
End Structure
