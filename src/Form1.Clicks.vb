' Turns mouse clicks on the puzzle picture into edits of NPinfo and repaints the cells they
' change. NpClickPosGet and NpClickPosGetConnect hit-test a click to a parent cell and a
' candidate, then hand it to SmalltoBigClick. On 25x25 boards a plain left click instead opens an
' enlarged candidate window drawn straight on picQst. That window keeps its state in gSuppTBL,
' gSuppDispX, gSuppDispY, gSuppParentNo and gSuppFLG, and its clicks go through NpClickPosGetSUPP
' and SuppWindowClick. Each edit is followed by PanelRemakeN, which repaints only cells that
' differ from NPinfoBack, then TableCopy and picQst.Refresh; in answer mode DispPanelCount then
' updates the per-digit labels and reports a full board, after which DispComp and DataUpDate run.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the mark chosen by the radio buttons over child childNo of the enlarged window and
    ''' returns the code the caller stores in MarkCheck: 1 when rbtMarkMaru is checked, else 2. The
    ''' drawing goes to the control surface through CreateGraphics, not to imgPuzz, so it lasts only
    ''' until picQst next repaints.
    ''' </summary>
    Private Function SuppWindowMark(childNo As Integer) As Integer
        Dim ret As Integer = 0
        Dim sX, sY, dx1, dy, dx2, w, h As Integer
        Dim g As Graphics
        sX = gSuppTBL(childNo).ShowX + gSuppDispX
        sY = gSuppTBL(childNo).ShowY + gSuppDispY
        w = gSuppTBL(childNo).ShowWidth
        h = gSuppTBL(childNo).ShowHeight
        dx1 = 0
        dy = 0
        dx2 = 0
        g = picQst.CreateGraphics
        If rbtMarkMaru.Checked = True Then
            ' The circle is inset from the child's box: for a 50 by 30 box at (sX, sY) it is drawn
            ' at (sX+5, sY+2) with size 45 by 25.
            ret = 1
            '中央位置計算
            dx1 = sX + 5
            w = w - 5
            h = h - 5
            dy = sY + 2
            '赤丸を書く
            g.DrawEllipse(Pens.Red, dx1, dy, w, h)
        Else
            ' Code 2 is two red lines at one third and two thirds of the height, running from 10
            ' px inside the left edge to 5 px inside the right; with h = 30 they fall at sY+10 and
            ' sY+20.
            ret = 2
            '上側•位置計算
            dy = Int(h / 3) + sY
            dx1 = sX + 10
            dx2 = sX + w - 5
            '横線を書く
            g.DrawLine(Pens.Red, dx1, dy, dx2, dy)
            '下側•位置計算
            dy = (Int(h / 3)) * 2 + sY
            g.DrawLine(Pens.Red, dx1, dy, dx2, dy)
        End If
        g.Dispose()
        Return ret
    End Function
    ''' <summary>
    ''' Repaints one child of the enlarged window as unmarked: it fills the box with the background
    ''' SuppWindow chose from the parent's PanelBackColor, then draws the digit image again,
    ''' covering any circle or lines SuppWindowMark left there.
    ''' </summary>
    Private Sub SuppWindowChildClear(childNo As Integer)
        Dim g As Graphics
        Dim brushCell As New SolidBrush(Color.FromArgb(163, 254, 204))
        Dim brushHint As New SolidBrush(Color.FromArgb(255, 228, 120))
        Dim posX, posY, sX, sY, w, h, sw, sh As Integer
        g = picQst.CreateGraphics()
        sX = gSuppTBL(childNo).ShowX + gSuppDispX
        sY = gSuppTBL(childNo).ShowY + gSuppDispY
        w = gSuppTBL(childNo).ShowWidth
        h = gSuppTBL(childNo).ShowHeight
        If NPinfo(gSuppParentNo).PanelBackColor = 0 Then
            g.FillRectangle(brushCell, sX, sY, w, h)
        Else
            g.FillRectangle(brushHint, sX, sY, w, h)
        End If
        brushCell.Dispose()
        brushHint.Dispose()
        '
        sw = 0 : sh = 0
        posX = 0 : posY = 0
        Dim img As Image
        ' The digit picture is centred in a fixed 50 by 30 box by CenterDispCul, which sets posX
        ' and posY; that offset is then moved to the child's place inside the window.
        img = ImageDataGet(childNo, True, False)
        sw = img.Width : sh = img.Height
        CenterDispCul(posX, posY, 50, 30, sw, sh)  'IMAGEサイズ一定
        posX = posX + (gSuppDispX + gSuppTBL(childNo).ShowX)
        posY = posY + (gSuppDispY + gSuppTBL(childNo).ShowY)
        g.DrawImage(img, posX, posY, sw, sh)
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the enlarged candidate window for one 25x25 cell: a red 2 px frame around the cell, a
    ''' bordered panel, one image per visible candidate, and the marks already stored. All of it is
    ''' drawn on the control surface, not on imgPuzz.
    ''' </summary>
    Private Sub SuppWindow(parentNo As Integer)
        Dim g As Graphics
        Dim posX, posY, w, sw, sh, i, j As Integer
        Dim img As Image
        posX = 0 : posY = 0
        sW = 0 : sh = 0
        w = 0
        i = 0 : j = 0
        posX = 0 : posY = 0
        g = picQst.CreateGraphics

        Dim brushWHT As New SolidBrush(Color.FromArgb(255, 255, 255))
        Dim brushCell As New SolidBrush(Color.FromArgb(163, 254, 204))
        Dim brushHint As New SolidBrush(Color.FromArgb(255, 228, 120))
        Dim myPen As New System.Drawing.Pen(Color.Red, 2)
        '全体赤枠表示
        posX = NPinfo(parentNo).ShowX
        posY = NPinfo(parentNo).ShowY
        sW = NPinfo(parentNo).ShowWidth
        sh = NPinfo(parentNo).ShowHeight
        g.DrawRectangle(myPen, posX, posY, sW, sh)
        myPen.Dispose()
        '１９行輝度表示
        gSuppFLG = True
        SuppWindowCul(parentNo)
        '外枠
        posX = gSuppDispX - 5 : posY = gSuppDispY - 5
        ' The white rectangle starts 5 px before the origin and is 10 px larger each way than the
        ' 250 by 180 panel, leaving a 5 px white margin on every side.
        sW = 260 : sh = 190
        g.FillRectangle(brushWHT, posX, posY, sW, sh)
        ' The panel background follows the parent cell: PanelBackColor 0 takes the cell brush, any
        ' other value the hint brush.
        Select Case NPinfo(parentNo).PanelBackColor
            Case Is = 0
                posX = gSuppDispX : posY = gSuppDispY
                sW = 250 : sh = 180
                g.FillRectangle(brushCell, posX, posY, sW, sh)
            Case Else
                posX = gSuppDispX : posY = gSuppDispY
                sW = 250 : sh = 180
                g.FillRectangle(brushHint, posX, posY, sW, sh)
        End Select
        brushWHT.Dispose()
        brushCell.Dispose()
        brushHint.Dispose()
        ' Entry 0 is a strip 250 wide drawn with image 26 and shown because SuppWindowCul forces
        ' its ShowFLG. Entries 1 to 25 are 50-wide candidate boxes, each drawn only if the parent
        ' still shows that candidate, with images centred in a height of 30.
        For i = 0 To 25 'gGetPuzzl_GameMode = 4の時の最大は２５
            If i = 0 Then
                j = 26
                w = 250
            Else
                j = i
                w = 50
            End If
            If gSuppTBL(i).ShowFLG = True Then
                img = ImageDataGet(j, True, False)
                sW = img.Width : sh = img.Height
                CenterDispCul(posX, posY, w, 30, sW, sh)  'IMAGEサイズ一定
                posX = posX + (gSuppDispX + gSuppTBL(i).ShowX)
                posY = posY + (gSuppDispY + gSuppTBL(i).ShowY)
                g.DrawImage(img, posX, posY, sW, sh)
            End If
        Next
        g.Dispose()
        ' SuppWindowClick and SuppWindowChildClear reach the parent only through gSuppParentNo, so
        ' it must be set before any click on the window; it is set here, ahead of the mark loop.
        gSuppParentNo = parentNo

        For j = 1 To 25 'gGetPuzzl_GameMode = 4の時の最大は２５
            If gSuppTBL(j).ShowFLG = True And gSuppTBL(j).MarkCheck <> 0 Then
                Call SuppWindowMark2(j)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The anchor cell number is derived from parentNo. Cells whose x is at or right of cell 20's x
    ''' start from parentNo - 6, others from parentNo + 1. Cells at or below cell 476's y subtract
    ''' 150 more, and 25 is then added. For parentNo 30 on the left and upper part the anchor is 31
    ''' + 25 = 56, and the origin is cell 56's ShowX + 25, ShowY - 15.
    ''' </summary>
    Private Sub SuppWindowCul(parentNo As Integer)
        '座標の計算
        Dim posX, posY, i, posS As Integer
        posX = NPinfo(parentNo).ShowX
        posY = NPinfo(parentNo).ShowY
        posS = 0
        i = 0
        If posX >= NPinfo(20).ShowX Then
            posS = parentNo - 6
        Else
            posS = parentNo + 1
        End If
        If posY >= NPinfo(476).ShowY Then
            posS = posS - 150
        End If
        posS = posS + 25
        gSuppDispX = NPinfo(posS).ShowX + 25
        gSuppDispY = NPinfo(posS).ShowY - 15

        ' Only ShowFLG and MarkCheck are copied; the positions and sizes in gSuppTBL are read as
        ' already set. Entry 0 is forced visible so the strip is drawn.
        For i = 1 To 25
            gSuppTBL(i).ShowFLG = NPinfo(parentNo).Childinfo(i).ShowFLG
            gSuppTBL(i).MarkCheck = NPinfo(parentNo).Childinfo(i).MarkCheck
        Next
        gSuppTBL(0).ShowFLG = True

    End Sub

    ''' <summary>
    ''' Handles a click while the enlarged window is open. The bounds include both edges. A click
    ''' outside them, or on no visible box (PicClickChildSupp gives 0 or less), only refreshes
    ''' picQst, which repaints the control and so removes what SuppWindow drew on its surface.
    ''' </summary>
    Public Sub NpClickPosGetSUPP(posX As Integer, posY As Integer, inputMode As Integer) 'OK

        '全クリアフラグ
        Dim cntFLG, retInt As Integer
        cntFLG = 0
        'outside check X
        If posX < gSuppDispX Or posX > gSuppDispX + gSuppDispWidth Then
            picQst.Refresh()
            Exit Sub
        End If
        'outside check Y
        If posY < gSuppDispY Or posY > gSuppDispY + gSuppDispHeight Then
            picQst.Refresh()
            Exit Sub
        End If

        Dim childNo As Integer = -1
        childNo = PicClickChildSupp(posX, posY)  '何も表示されてないエリアがクリックされた場合は　childNo = 0
        If childNo <= 0 Then
            picQst.Refresh()
            Exit Sub
        End If

        ' SuppWindowClick returns 999 only after a digit was entered in the parent, and only then,
        ' in answer mode, is the board checked. cntFLG starts at 0, and DispPanelCount changes it
        ' to 999 only when no cell is empty.
        retInt = SuppWindowClick(childNo, inputMode)
        If retInt = 999 Then
            If gAnsMode = True Then
                Call DispPanelCount(cntFLG)
                If cntFLG = 999 Then
                    Call DispComp()
                    Call DataUpDate(True)
                End If
            End If
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Linked-board form of NpClickPosGet. Each cell has a fixed 9 candidates, hit testing uses
    ''' PicClickFirstConnect, and a left click on a filled cell gives no digit hint and opens no
    ''' enlarged window.
    ''' </summary>
    Public Sub NpClickPosGetConnect(posX As Integer, posY As Integer, inputMode As Integer)

        ' gSTOP set means a click arrived while an edit was running; the flag is cleared and this
        ' click alone is ignored.
        If gSTOP = True Then
            gSTOP = False
            Exit Sub
        End If

        Dim anslistClickFLG As Boolean
        Dim parentNo, childNo, childMax, childOneNo As Integer

        childMax = 9
        parentNo = PicClickFirstConnect(posX, posY)
        If parentNo = 0 Then '枠外クリックされた時も呼ばれる
            picQst.Refresh()
            Exit Sub
        End If
        If NPinfo(parentNo).PnlLock = True Then '枠はずれを防ぐ
            Exit Sub
        End If

        ' A right click on a filled cell clears it. Child 0 is passed because SmalltoBigClick
        ' clears PanelNo without reading the child in that case.
        If NPinfo(parentNo).PanelNo <> 0 And inputMode = 1 Then 'パネルある所で右クリックされたとき
            gSTOP = True
            SmalltoBigClick(parentNo, 0, inputMode)
            gSTOP = False

            Exit Sub
        End If

        childNo = PicClickChild(parentNo, 9, posX, posY)

        anslistClickFLG = False
        childOneNo = 0
        ' In answer mode, a left click anywhere in a cell that has exactly one visible candidate,
        ' or a candidate marked 3 by the digit hint, enters that candidate whatever box was hit.
        ' gSupportOneClickFLG lets SmalltoBigClick place it without ALT or CTRL.
        If inputMode = 0 And gAnsMode = True Then '解答モードの時おし忘れ表示（一個だけケース表示）
            Call PicClickChildOne(anslistClickFLG, childOneNo, parentNo, childMax)
            If anslistClickFLG = True Then '
                childNo = childOneNo
                gSupportOneClickFLG = True '１マスだけのクリックフラグ　ShiftキーとCTRLキーの切り替えをできるように
                gSTOP = True
                Call SmalltoBigClick(parentNo, childNo, inputMode)
                gSTOP = False

                Exit Sub
            End If
        End If

        ' Past here, childNo 0 means the click fell between candidate boxes, and a hidden
        ' candidate is ignored; only a visible candidate reaches SmalltoBigClick.
        If childNo = 0 Then 'エリア内クリック
            gSTOP = False
            Exit Sub
        Else 'エリア間クリック

        End If
        If NPinfo(parentNo).Childinfo(childNo).ShowFLG = False Then '選択した数字じゃなければ
            gSTOP = False
            Exit Sub
        End If    '
        gSTOP = True
        Call SmalltoBigClick(parentNo, childNo, inputMode)
        gSTOP = False

    End Sub

    ''' <summary>
    ''' Entry point for the 9x9, 16x16 and 25x25 boards, where the order of tests decides what a
    ''' click does. PicClickFirst runs first, but while the enlarged window is open its result is
    ''' ignored and the click goes to NpClickPosGetSUPP, even when it lies outside the board.
    ''' </summary>
    Public Sub NpClickPosGet(posX As Integer, posY As Integer, inputMode As Integer) 'OK

        If gSTOP = True Then
            gSTOP = False
            Exit Sub
        End If

        Dim anslistClickFLG As Boolean
        Dim parentNo, childNo, childMax, childOneNo As Integer
        childMax = retChildMax()

        parentNo = PicClickFirst(posX, posY, childMax)
        If gSuppFLG = True Then '
            Call NpClickPosGetSUPP(posX, posY, inputMode)
            Exit Sub
        End If

        If parentNo = 0 Then '枠外クリックされた時も呼ばれる
            picQst.Refresh()
            Exit Sub
        End If
        ' A left click on a filled cell shows the hint for that digit. This test comes before the
        ' PnlLock test, so locked cells still give the hint, while the right-click clear below
        ' never reaches them.
        If NPinfo(parentNo).PanelNo <> 0 And inputMode = 0 Then 'パネルある所で左クリックされたとき AnsMode判定不要　種マークの為
            Call LabelClickHint(NPinfo(parentNo).PanelNo)
            Exit Sub
        End If
        If NPinfo(parentNo).PnlLock = True Then '枠はずれを防ぐ
            Exit Sub
        End If
        If NPinfo(parentNo).PanelNo <> 0 And inputMode = 1 Then 'パネルある所で右クリックされたとき
            gSTOP = True
            SmalltoBigClick(parentNo, 0, inputMode)
            gSTOP = False

            Exit Sub
        End If

        childNo = PicClickChild(parentNo, childMax, posX, posY)

        anslistClickFLG = False
        childOneNo = 0
        If inputMode = 0 And gAnsMode = True Then '解答モードの時おし忘れ表示（一個だけケース表示）
            Call PicClickChildOne(anslistClickFLG, childOneNo, parentNo, childMax)
            If anslistClickFLG = True Then '
                childNo = childOneNo
                gSupportOneClickFLG = True '１マスだけのクリックフラグ　ShiftキーとCTRLキーの切り替えをできるように
                gSTOP = True
                Call SmalltoBigClick(parentNo, childNo, inputMode)
                gSTOP = False

                Exit Sub
            End If
        End If
        ' On a 25x25 board, a left click not taken by the one-candidate shortcut opens the
        ' enlarged window instead of using the small boxes. The test comes before the childNo
        ' checks, so a click between boxes opens it too.
        If gGetPuzzl_GameMode = cQ25x25 And inputMode = 0 Then '１９路解答できるように
            If gSupportOneClickFLG = False And gSuppFLG = False Then
                gSTOP = True
                Call SuppWindow(parentNo)
                gSTOP = False
                Exit Sub
            End If
        End If

        If childNo = 0 Then 'エリア内クリック
            gSTOP = False
            Exit Sub
        Else 'エリア間クリック

        End If
        If NPinfo(parentNo).Childinfo(childNo).ShowFLG = False Then '選択した数字じゃなければ
            gSTOP = False
            Exit Sub
        End If    '
        gSTOP = True
        Call SmalltoBigClick(parentNo, childNo, inputMode)
        gSTOP = False

    End Sub

    ''' <summary>
    ''' Decides whether the cell leaves a single choice. A candidate with MarkCheck 3 ends the scan
    ''' and counts as the one choice, even after visible candidates were counted; otherwise visible
    ''' candidates are counted and the last one is kept. Only a count of exactly 1 sets childOne,
    ''' which is otherwise left as passed. childOneNo may be set even then, and callers use it only
    ''' when childOne is True. With 4 and 7 visible and no 3 mark, the count is 2 and nothing is
    ''' chosen.
    ''' </summary>
    Private Sub PicClickChildOne(ByRef childOne As Boolean, ByRef childOneNo As Integer, parentNo As Integer, childMax As Integer)
        '解答モードの時　おし忘れ表示（一個だけケース表示）
        Dim i, childOneCnt As Integer  'おしわすれ表示 クリックされたパネルが解答パネル１個だけの場合のみ対象
        i = 0
        childOneCnt = 0
        For i = 1 To childMax
            If NPinfo(parentNo).Childinfo(i).MarkCheck = 3 Then
                childOneCnt = 1
                childOneNo = i
                Exit For
            End If
            If NPinfo(parentNo).Childinfo(i).ShowFLG = True Then
                childOneCnt = childOneCnt + 1
                childOneNo = i
            End If
        Next
        If childOneCnt = 1 Then
            childOne = True
        End If

    End Sub 'OK

    ''' <summary>
    ''' Applies a click on candidate childNo of the enlarged window to the parent gSuppParentNo.
    ''' Returns 999 when a digit was entered and 0 for a mark change or no change.
    ''' </summary>
    Private Function SuppWindowClick(childNo As Integer, inputMode As Integer) As Integer
        Dim ret As Integer = 0
        Select Case inputMode
            Case Is = 0
                ' Because And binds tighter than Or, the entry happens on an empty parent when ALT
                ' is held in answer mode, when CTRL is held, or when answer mode is off.
                If (gAnsMode = True And gKeyALT = True Or gKeyCTRL = True Or gAnsMode = False) AndAlso NPinfo(gSuppParentNo).PanelNo = 0 Then '表示してある数字の場合右クリックOK
                    gSupportOneClickFLG = False
                    NPinfo(gSuppParentNo).PanelNo = childNo
                    Call HanteiMain(gSuppParentNo)
                    Call PanelRemakeN()
                    Call TableCopy()
                    picQst.Refresh()
                    ' In puzzle-making mode ButtonImport follows PanelCount after each entry, the
                    ' same test as at the end of SmalltoBigClick.
                    If gPuzzleMakeMode = True Then '問題問いモードでは
                        If PanelCount() = 0 Then 'パネルの空白がある場合（クリアーされていない場合）
                            ButtonImport.Enabled = True
                        Else
                            ButtonImport.Enabled = False
                        End If
                    End If
                    ret = 999
                    Return ret
                End If
                '左クリックの時に解答モードの時は印が付く
                If gAnsMode = True Then
                    ' Otherwise, in answer mode a visible candidate is marked: SuppWindowMark
                    ' draws the mark at once on the window and its code is stored over any earlier
                    ' code.
                    If NPinfo(gSuppParentNo).Childinfo(childNo).ShowFLG = True Then '表示してある数字の場合左クリックOK
                        NPinfo(gSuppParentNo).Childinfo(childNo).MarkCheck = SuppWindowMark(childNo)
                        Call PanelRemakeN()
                        Call TableCopy()
                        ret = 0
                        Return ret
                    End If
                End If

            Case Is = 1
                '右クリックの時に解答モードの時は消える
                If gAnsMode = True AndAlso NPinfo(gSuppParentNo).Childinfo(childNo).ShowFLG = True AndAlso NPinfo(gSuppParentNo).Childinfo(childNo).MarkCheck <> 0 Then '表示してある数字に印あれば消す
                    ' A right click in answer mode repaints the box first, so the drawn mark
                    ' disappears, then clears MarkCheck. Unmarked or hidden candidates are left
                    ' alone.
                    SuppWindowChildClear(childNo)
                    NPinfo(gSuppParentNo).Childinfo(childNo).MarkCheck = 0
                    Call PanelRemakeN()
                    Call TableCopy()
                    ret = 0
                    Return ret
                End If
        End Select
        Return ret

    End Function

    ''' <summary>
    ''' Central edit for a small-board click. In answer mode, a right click empties a filled cell or
    ''' else removes the mark on ChildNo. A left click places ChildNo into an empty cell when ALT,
    ''' CTRL or the one-candidate flag allows it; otherwise it sets mark 1 or 2 on an unmarked
    ''' candidate and leaves a marked one as is. Outside answer mode, right click empties and left
    ''' click places. Linked boards repeat each change on the counterpart cell.
    ''' </summary>
    Public Sub SmalltoBigClick(ParentNo As Integer, ChildNo As Integer, inputMode As Integer) '選択した数字エリアをクリックした時の処理

        Dim pnlMkCnt As Integer = 0
        Dim parentNoMeta As Integer = 0

        If gAnsMode = True Then

            If inputMode = 1 Then '右クリックの場合　
                If NPinfo(ParentNo).PanelNo <> 0 Then '表示してある数字の場合消す
                    NPinfo(ParentNo).PanelNo = 0
                    ' ConnectPzzl_SorceToMeta gives the linked cell for ParentNo, or 0 when there
                    ' is none, in which case the mirror step is skipped.
                    If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                        parentNoMeta = ConnectPzzl_SorceToMeta(ParentNo)
                        If parentNoMeta <> 0 Then
                            NPinfo(parentNoMeta).PanelNo = 0
                        End If
                    End If
                    Call HanteiMain(ParentNo)
                    Call PanelRemakeN()
                    Call TableCopy()
                    picQst.Refresh()
                ElseIf NPinfo(ParentNo).Childinfo(ChildNo).MarkCheck <> 0 Then    '表示して無い数字
                    NPinfo(ParentNo).Childinfo(ChildNo).MarkCheck = 0
                    If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                        parentNoMeta = ConnectPzzl_SorceToMeta(ParentNo)  '印にしたパズルに対応するメタパズルの親Noを返す
                        If parentNoMeta <> 0 Then
                            NPinfo(parentNoMeta).Childinfo(ChildNo).MarkCheck = 0 '対応する少ないケースに印を付ける
                        End If
                    End If
                    Call PanelRemakeN()
                    Call TableCopy()
                    picQst.Refresh()
                End If
            Else  '左クリックの場合　解答パネル位置に入れる

                ' When the cell is already filled this left click changes nothing, yet
                ' gSupportOneClickFLG is still cleared at the end of the sub.
                If gKeyALT = True Or gKeyCTRL = True Or gSupportOneClickFLG = True Then    'ソートされたパネルバーに表示してある数字の場合　 
                    If NPinfo(ParentNo).PanelNo = 0 Then
                        gSupportOneClickFLG = False
                        NPinfo(ParentNo).PanelNo = ChildNo
                        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                            parentNoMeta = ConnectPzzl_SorceToMeta(ParentNo)  '印にしたパズルに対応するメタパズルの親Noを返す
                            If parentNoMeta <> 0 Then
                                NPinfo(parentNoMeta).PanelNo = ChildNo
                            End If
                        End If
                        Call HanteiMain(ParentNo)
                        Call PanelRemakeN()
                        Call TableCopy()
                        picQst.Refresh()
                    End If
                ElseIf NPinfo(ParentNo).Childinfo(ChildNo).MarkCheck = 0 Then    'その他の場合 
                    ' Both radio buttons are read in turn; when neither is checked MarkCheck stays
                    ' 0, yet the redraw below still runs.
                    If rbtMarkMaru.Checked = True Then
                        NPinfo(ParentNo).Childinfo(ChildNo).MarkCheck = 1
                        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                            parentNoMeta = ConnectPzzl_SorceToMeta(ParentNo)  '印にしたパズルに対応するメタパズルの親Noを返す
                            If parentNoMeta <> 0 Then
                                NPinfo(parentNoMeta).Childinfo(ChildNo).MarkCheck = 1 '対応する少ないケースに印を付ける
                            End If
                        End If
                    End If
                    If rbtMarkEQU.Checked = True Then
                        NPinfo(ParentNo).Childinfo(ChildNo).MarkCheck = 2
                        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                            parentNoMeta = ConnectPzzl_SorceToMeta(ParentNo)  '印にしたパズルに対応するメタパズルの親Noを返す
                            If parentNoMeta <> 0 Then
                                NPinfo(parentNoMeta).Childinfo(ChildNo).MarkCheck = 2 '対応する少ないケースに印を付ける
                            End If
                        End If
                    End If
                    Call PanelRemakeN()
                    Call TableCopy()
                    picQst.Refresh()
                End If
            End If
        Else

            If inputMode = 1 Then '解答モードでない場合 右クリックの場合　
                NPinfo(ParentNo).PanelNo = 0
                If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                    parentNoMeta = ConnectPzzl_SorceToMeta(ParentNo)
                    If parentNoMeta <> 0 Then
                        NPinfo(parentNoMeta).PanelNo = 0
                    End If
                End If
                Call HanteiMain(ParentNo)
                Call PanelRemakeN()
                Call TableCopy()
                picQst.Refresh()
            Else    '左クリックの場合　解答パネル位置に入れる
                NPinfo(ParentNo).PanelNo = ChildNo
                If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
                    parentNoMeta = ConnectPzzl_SorceToMeta(ParentNo)
                    If parentNoMeta <> 0 Then
                        NPinfo(parentNoMeta).PanelNo = ChildNo
                    End If
                End If
                Call HanteiMain(ParentNo)
                Call PanelRemakeN()
                Call TableCopy()
                picQst.Refresh()
            End If
        End If

        ' Every path ends here, so the one-candidate flag lasts for one edit only. The completion
        ' test and the ButtonImport update run even when nothing changed.
        gSupportOneClickFLG = False
        '問題回答モードの時のみクリアーしたかの判定を行う
        If gAnsMode = True Then
            Call DispPanelCount(pnlMkCnt)
            If pnlMkCnt = 999 Then
                Call DispComp()
                Call DataUpDate(True)
            End If
        End If

        If gPuzzleMakeMode = True Then '問題問いモードでは
            If PanelCount() = 0 Then 'パネルの空白がある場合（クリアーされていない場合）
                ButtonImport.Enabled = True
            Else
                ButtonImport.Enabled = False
            End If
        End If
    End Sub 'OK
    ''' <summary>
    ''' Redraw pass for linked boards. All 625 entries are scanned, but only those with DiagGroup
    ''' other than 0 are considered, each with 9 candidates. A cell whose PanelNo differs from
    ''' NPinfoBack goes to PanelReMake_BIG. Otherwise, any difference in a candidate's ShowFLG or
    ''' MarkCheck clears the cell and redraws its candidate boxes. Grid lines follow, for Connect4
    ''' or else Connect5.
    ''' </summary>
    Public Sub PanelRemakeNConnect()
        Dim retFLG As Boolean
        Dim srcNo, childNo As Integer

        srcNo = 0
        childNo = 0
        retFLG = False
        For srcNo = 1 To 625
            If NPinfo(srcNo).DiagGroup <> 0 Then '対角パズルのパネル全てが対象
                '※前提　パズルタイプが同じ前提の作りになっている　his_PanelClick以外で更新されるパネル
                '変更されたパネルの再描画（ボタン操作で家が変わる場合は呼ばれない）
                retFLG = False
                If NPinfo(srcNo).PanelNo <> NPinfoBack(srcNo).PanelNo Then
                    Call PanelReMake_BIG(srcNo, 9, NPinfo(srcNo).PanelNo, NPinfoBack(srcNo).PanelNo)
                Else '子パネルのみ再描画
                    For childNo = 1 To 9
                        If NPinfo(srcNo).Childinfo(childNo).ShowFLG <> NPinfoBack(srcNo).Childinfo(childNo).ShowFLG Then
                            retFLG = True
                        End If
                        If NPinfo(srcNo).Childinfo(childNo).MarkCheck <> NPinfoBack(srcNo).Childinfo(childNo).MarkCheck Then
                            retFLG = True
                        End If
                    Next
                End If
                If retFLG = True Then
                    '背景クリア
                    Call PanelReMake_AreaClear(srcNo)
                    '子パネルの再描画
                    Call PanelReMake_ChildDisp(srcNo, 9)
                End If
            End If
        Next

        '線の描画
        If gGetPuzzl_GameMode = cQ9x9Connect4 Then
            Call Disp9x9LineConnect4()
            Call Disp9x9LineBConnect4()
        Else
            Call Disp9x9LineConnect5()
            Call Disp9x9LineBConnect5()
        End If
    End Sub
    ''' <summary>
    ''' Redraws only cells whose values differ from NPinfoBack. Board mode sets tblMax: a 16x16
    ''' board scans cells 1 to 256 with 16 candidates each. A mode not listed leaves tblMax 0, so no
    ''' cell and no line is drawn.
    ''' </summary>
    Public Sub PanelRemakeN() 'OKwrk
        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then
            Call PanelRemakeNConnect()
            Exit Sub
        End If

        Dim retFLG As Boolean
        Dim srcNo, tblMax, childNo As Integer

        tblMax = 0
        srcNo = 0
        childNo = 0
        retFLG = False

        Select Case gGetPuzzl_GameMode
            Case Is = cQ9x9, cQ9x9Diagonal            '9x9問題の場合
                tblMax = 9
            Case Is = cQ16x16, cQ16x16Diagonal            '16x16問題の場合
                tblMax = 16
            Case Is = cQ25x25             '19x19問題の場合
                tblMax = 25
        End Select

        For srcNo = 1 To tblMax * tblMax
            retFLG = False
            '※前提　パズルタイプが同じ前提の作りになっている　his_PanelClick以外で更新されるパネル
            '変更されたパネルの再描画（ボタン操作で家が変わる場合は呼ばれない）
            If NPinfo(srcNo).PanelNo <> NPinfoBack(srcNo).PanelNo Then
                Call PanelReMake_BIG(srcNo, tblMax, NPinfo(srcNo).PanelNo, NPinfoBack(srcNo).PanelNo)
            Else '子パネルのみ再描画
                ' Candidates are compared only when PanelNo is unchanged. A changed PanelNo is
                ' handled whole by PanelReMake_BIG, which also redraws the candidates when the
                ' cell is emptied.
                For childNo = 1 To tblMax
                    If NPinfo(srcNo).Childinfo(childNo).ShowFLG <> NPinfoBack(srcNo).Childinfo(childNo).ShowFLG Then
                        retFLG = True
                    End If
                    If NPinfo(srcNo).Childinfo(childNo).MarkCheck <> NPinfoBack(srcNo).Childinfo(childNo).MarkCheck Then
                        retFLG = True
                    End If
                Next
            End If
            If retFLG = True Then
                '背景クリア
                Call PanelReMake_AreaClear(srcNo)
                '子パネルの再描画
                Call PanelReMake_ChildDisp(srcNo, tblMax)
            End If
        Next

        '線の描画
        Select Case gGetPuzzl_GameMode
            Case Is = cQ9x9, cQ9x9Diagonal            '9x9問題の場合
                Call Disp9x9LineN()
            Case Is = cQ16x16, cQ16x16Diagonal            '16x16問題の場合
                Call Disp16x16LineN()
            Case Is = cQ25x25             '19x19問題の場合
                Call Disp25x25LineN()
        End Select

    End Sub 'OK
    ''' <summary>
    ''' Handles a change of placed digit. A cell emptied (new 0, old not) gets its background and
    ''' candidate boxes back. A cell newly filled gets its background cleared and the digit drawn
    ''' across the whole cell rectangle.
    ''' </summary>
    Private Sub PanelReMake_BIG(srcNo As Integer, tblMax As Integer, newNo As Integer, oldNo As Integer)
        If newNo = 0 And oldNo <> 0 Then '全てが表示された時　後始末（背景が塗りつぶされているので再描画必要）
            Call PanelReMake_AreaClear(srcNo)
            Call PanelReMake_ChildDisp(srcNo, tblMax)
        End If
        If newNo <> 0 And oldNo = 0 Then
            Call PanelReMake_AreaClear(srcNo)
            Call DrawNoQST16N(newNo, NPinfo(srcNo).ShowX, NPinfo(srcNo).ShowY, NPinfo(srcNo).ShowWidth, NPinfo(srcNo).ShowHeight, True, False)
        End If
    End Sub 'OK
    ''' <summary>
    ''' Draws each visible candidate in its own box plus the overlay for its MarkCheck: 1 the
    ''' ellipse, 2 the EQU lines, 3 the rectangle set by the digit hint. Hidden candidates are
    ''' skipped along with their marks, and any other code draws no overlay.
    ''' </summary>
    Private Sub PanelReMake_ChildDisp(srcNo As Integer, tblMax As Integer)
        '子パネルの再描画
        Dim childNo As Integer = 0
        For childNo = 1 To tblMax
            If NPinfo(srcNo).Childinfo(childNo).ShowFLG = True Then
                Call DrawNoQST16N(childNo, NPinfo(srcNo).Childinfo(childNo).ShowX, NPinfo(srcNo).Childinfo(childNo).ShowY, NPinfo(srcNo).Childinfo(childNo).ShowWidth, NPinfo(srcNo).Childinfo(childNo).ShowHeight, False, False)
                If NPinfo(srcNo).Childinfo(childNo).MarkCheck = 1 Then '印があれば印をつける
                    Call DrawNoQSTEllipse(NPinfo(srcNo).Childinfo(childNo).ShowX, NPinfo(srcNo).Childinfo(childNo).ShowY, NPinfo(srcNo).Childinfo(childNo).ShowWidth, NPinfo(srcNo).Childinfo(childNo).ShowHeight)
                End If
                If NPinfo(srcNo).Childinfo(childNo).MarkCheck = 2 Then '印があれば印をつける
                    Call DrawNoQSTEQU(NPinfo(srcNo).Childinfo(childNo).ShowX, NPinfo(srcNo).Childinfo(childNo).ShowY, NPinfo(srcNo).Childinfo(childNo).ShowWidth, NPinfo(srcNo).Childinfo(childNo).ShowHeight)
                End If
                If NPinfo(srcNo).Childinfo(childNo).MarkCheck = 3 Then '印があれば印をつける　
                    Call DrawNoQSTRectangle(NPinfo(srcNo).Childinfo(childNo).ShowX, NPinfo(srcNo).Childinfo(childNo).ShowY, NPinfo(srcNo).Childinfo(childNo).ShowWidth, NPinfo(srcNo).Childinfo(childNo).ShowHeight)
                End If
            End If
        Next
    End Sub 'OK
    ''' <summary>
    ''' Repaints one cell's background into imgPuzz, so unlike the enlarged window it persists
    ''' across refreshes. backCOLOR 1 takes the cell brush and any other value the hint brush.
    ''' </summary>
    Private Sub PanelReMake_AreaClear(srcNo As Integer) '塗りつぶし(4branch)
        Dim backCOLOR, panelGroup As Integer
        backCOLOR = 0
        panelGroup = NPinfo(srcNo).PanelGroup

        Dim posX, posY, cellW, cellH As Integer
        Dim wariaiY, wariaiHint As Integer
        posX = 0 : posY = 0
        cellW = 0 : cellH = 0
        wariaiY = 0 : wariaiHint = 0
        Select Case gGetPuzzl_GameMode
            Case Is = cQ9x9, cQ9x9Diagonal '9Ｘ9路  3×3のグループ 0+ 1-
                ' On 9x9 and 25x25 boards odd group numbers get the cell brush and even ones the
                ' hint brush; 16x16 boards use the listed group numbers instead.
                If panelGroup Mod 2 = 1 Then    '2-     1+
                    backCOLOR = 1
                Else
                    backCOLOR = 2
                End If
                wariaiY = 4
            Case Is = cQ16x16, cQ16x16Diagonal '16Ｘ16路 4×4のグループ
                Select Case panelGroup
                    Case 1, 3, 6, 8, 9, 11, 14, 16 '0+
                        backCOLOR = 1
                    Case 2, 4, 5, 7, 10, 12, 13, 15  '2-   1+
                        backCOLOR = 2
                End Select
                wariaiY = 4
            Case Is = cQ25x25 '3×3のグループ 0+ 1-
                If panelGroup Mod 2 = 1 Then    '2-     1+
                    backCOLOR = 1
                Else
                    backCOLOR = 2
                End If
                wariaiHint = 1
                wariaiY = 1
            Case Is = cQ9x9Connect4, cQ9x9Connect5
                If NPinfo(srcNo).PanelBackColor = 0 Then '0+ 1- 2+
                    backCOLOR = 1
                Else
                    backCOLOR = 2
                End If
        End Select
        ' The fill is inset so cell borders stay: x and y move 1 in, width shrinks by 1 and height
        ' by wariaiY. For a 40 by 40 cell at (100, 50), 9x9 fills (101, 51) at 39 by 36 and 25x25
        ' fills (101, 52) at 39 by 39. Linked boards keep wariaiY at 0 and so fill the full 40
        ' height.
        posX = NPinfo(srcNo).ShowX + 1
        posY = NPinfo(srcNo).ShowY + 1 + wariaiHint
        cellW = NPinfo(srcNo).ShowWidth - 1
        cellH = NPinfo(srcNo).ShowHeight - wariaiY
        Dim g As Graphics
        g = Graphics.FromImage(imgPuzz)
        Dim brushCell As New SolidBrush(Color.FromArgb(163, 254, 204))
        Dim brushHint As New SolidBrush(Color.FromArgb(255, 228, 120))

        If backCOLOR = 1 Then '9Ｘ9路で0+ 1- 2+
            g.FillRectangle(brushCell, posX, posY, cellW, cellH)
        Else
            g.FillRectangle(brushHint, posX, posY, cellW, cellH)
        End If
        ' Diagonal modes redraw both board diagonals, corner to corner between gDispX1,gDispY1 and
        ' gDispX2,gDispY2, since the fill can cover part of them.
        If gGetPuzzl_GameMode = cQ9x9Diagonal Or gGetPuzzl_GameMode = cQ16x16Diagonal Then
            g.DrawLine(Pens.Black, gDispX1, gDispY1, gDispX2, gDispY2)
            g.DrawLine(Pens.Black, gDispX1, gDispY2, gDispX2, gDispY1)
        End If

        brushCell.Dispose()
        brushHint.Dispose()
        g.Dispose()

    End Sub 'OK
    ''' <summary>
    ''' Maps the save radio buttons to 1 to 4, or 0 when none is checked; if several were checked,
    ''' the last test would win.
    ''' </summary>
    Private Function SaveTypeCheck() As Integer
        Dim ret As Integer
        ret = 0
        If rdbSaveLast.Checked = True Then
            ret = 1
        End If
        If rdbSaveMark1.Checked = True Then
            ret = 2
        End If
        If rdbSaveMark2.Checked = True Then
            ret = 3
        End If
        If rdbSaveMark3.Checked = True Then
            ret = 4
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Same mapping for the load radio buttons, 1 to 6, with 0 when none is checked.
    ''' </summary>
    Private Function LoadTypeCheck() As Integer
        Dim ret As Integer
        ret = 0
        If rbtLoadLast.Checked = True Then
            ret = 1
        End If
        If rbtLoadMark1.Checked = True Then
            ret = 2
        End If
        If rbtLoadMark2.Checked = True Then
            ret = 3
        End If
        If rbtLoadMark3.Checked = True Then
            ret = 4
        End If
        If rbtLoadFirst.Checked = True Then
            ret = 5
        End If
        If rbtLoadAns.Checked = True Then
            ret = 6
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Shows in each digit label how many of that digit are placed, as "digit: placed/per digit",
    ''' hides the labels past the board's digit count, and sets pnlCnt to 999 when the board is full.
    ''' Linked boards count each shared cell once.
    ''' </summary>
    Private Sub DispPanelCount(ByRef pnlCnt As Integer)
        ' childMax is the digit count, so a 9x9 board has 81 cells and a label reads like "3:
        ' 7/9"; cellCnt \ childMax is the count each digit must reach.
        Dim childMax As Integer = retChildMax()
        Dim tblMax As Integer = childMax * childMax
        Dim connectFLG As Boolean = (gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5)
        Dim cellCnt As Integer = 0
        Dim noCnt(25) As Integer  'noCnt(0) counts the empty cells
        Dim i As Integer

        ' Linked boards scan all 625 entries but count only those PanelConnectCheck accepts, so
        ' cellCnt is the number of counted cells, not 625.
        If connectFLG = True Then tblMax = 625
        For i = 1 To tblMax
            If connectFLG = False OrElse PanelConnectCheck(i) = True Then
                cellCnt = cellCnt + 1
                ' PanelNo indexes noCnt directly, so it must stay within 0 to 25.
                noCnt(NPinfo(i).PanelNo) += 1
            End If
        Next i
        For i = 1 To 25
            _Label(i - 1).Visible = (i <= childMax)
            _Label(i - 1).Text = i & ": " & noCnt(i) & "/" & (cellCnt \ childMax)
        Next i
        ' pnlCnt is left untouched unless no counted cell is empty, so callers start it at 0 and
        ' test for 999.
        If noCnt(0) = 0 Then
            pnlCnt = 999
        End If
    End Sub
    ''' <summary>
    ''' Shows that the puzzle is solved: the comp1 picture over the middle of the board.
    ''' </summary>
    Private Sub DispComp()
        ' The picture is drawn into imgPuzz rather than on the control, so the refresh below shows
        ' it. CenterDispCul is given the sums of the board's edge coordinates as the box size.
        Dim img As Image = My.Resources.comp1
        Dim posX, posY As Integer
        Dim g As Graphics = Graphics.FromImage(imgPuzz)
        CenterDispCul(posX, posY, gDispX1 + gDispX2, gDispY1 + gDispY2, img.Width, img.Height)
        g.DrawImage(img, posX, posY, img.Width, img.Height)
        g.Dispose()
        picQst.Refresh()
    End Sub
    ''' <summary>
    ''' The digit hint: marks with MarkCheck 3 every empty cell where digit no may still go, drops the
    ''' rectangles of other digits, and redraws. A click on a marked cell enters the digit through
    ''' PicClickChildOne.
    ''' </summary>
    Private Sub LabelClickHint(ByVal no As Integer)
        Dim childMax As Integer = retChildMax()
        Dim tblMax As Integer = childMax * childMax
        Dim i, j As Integer

        ' Linked boards scan all 625 entries, as DispPanelCount does.
        If gGetPuzzl_GameMode = cQ9x9Connect4 Or gGetPuzzl_GameMode = cQ9x9Connect5 Then tblMax = 625
        ' Only empty cells are touched, so a filled cell keeps any 3 it had. Digit no gets 3 when
        ' visible. Any other candidate holding 3, including an invisible no, drops to 0, and marks
        ' 1 and 2 stay. With no = 5, a cell showing 2, 5 and 8 with 3 on 2 ends with 3 on 5 only.
        For i = 1 To tblMax
            If NPinfo(i).PanelNo = 0 Then
                For j = 1 To childMax
                    If j = no And NPinfo(i).Childinfo(j).ShowFLG = True Then
                        NPinfo(i).Childinfo(j).MarkCheck = 3
                    ElseIf NPinfo(i).Childinfo(j).MarkCheck = 3 Then
                        NPinfo(i).Childinfo(j).MarkCheck = 0
                    End If
                Next j
            End If
        Next i
        Call PanelRemakeN()
        Call TableCopy()
        picQst.Refresh()
    End Sub

End Class
