' Paints the block backgrounds and grid lines of 9×9, 16×16 and 25×25 number-puzzle boards into
' bitmaps. Every position comes from Valueinit.NPinfo, a 1-based, row-major cell table in which
' cell (row, col) of an N-wide board has index (row - 1) * N + col and holds its pixel rectangle
' in ShowX, ShowY, ShowWidth and ShowHeight. The box painters fill boxes green or yellow:
' Disp9x9RectN, Disp16x16RectN and Disp25x25RectN draw into Valueinit.imgPuzz, and Disp25x25Rect
' draws into picQst.Image. Disp9x9Line draws thin and thick grid lines into picQst.Image. NPinfo
' must already hold the layout of the board being drawn, because each method reads fixed indices
' as high as 81, 208 or 521. Each method creates its own Graphics and brushes or pens and disposes
' them before returning, so only the pixels remain.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the nine 3×3 boxes of a 9×9 board into Valueinit.imgPuzz, odd boxes green and even
    ''' boxes yellow, as PanelReMake_AreaClear fills their cells.
    ''' </summary>
    Private Sub Disp9x9RectN()

        Dim dspGra As Graphics                       '表示サーフェス
        Dim dspBrh As SolidBrush                    'ブラシ
        Dim dspBrh2 As SolidBrush                   'ブラシ
        Dim i, j As Integer

        ' The fills go into the shared Valueinit.imgPuzz bitmap, so they stay there after dspGra
        ' is disposed and cover whatever those areas held before.
        dspGra = Graphics.FromImage(Valueinit.imgPuzz)
        ' Green (163,254,204) and yellow (255,228,120) are the same two colours that every box
        ' painter in this class uses.
        dspBrh = New SolidBrush(Color.FromArgb(163, 254, 204))
        dspBrh2 = New SolidBrush(Color.FromArgb(255, 228, 120))

        ' i is the top-left cell of a box and j = i + 20 its bottom-right cell.
        For Each i In New Integer() {1, 4, 7, 28, 31, 34, 55, 58, 61}
            ' Adding 20 moves two rows (2 × 9) down and two columns right, e.g. i = 31 (row 4, col
            ' 4) gives j = 51 (row 6, col 6).
            j = i + 20
            ' The rectangle runs from cell i's top-left corner to cell j's far corner, so the
            ' width is j's right edge minus i's left edge, and any spacing between cells inside
            ' the box is covered too; a PanelGroup that is even, zero or negative (Mod 2 gives 0
            ' or -1) takes the yellow brush.
            dspGra.FillRectangle(If(Valueinit.NPinfo(i).PanelGroup Mod 2 = 1, dspBrh, dspBrh2), Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, _
                                 Valueinit.NPinfo(j).ShowX + Valueinit.NPinfo(j).ShowWidth - Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(j).ShowY + Valueinit.NPinfo(j).ShowHeight - Valueinit.NPinfo(i).ShowY)
        Next

        ' Brushes and Graphics hold GDI+ handles, so they are released here instead of being left
        ' for finalization.
        dspBrh.Dispose()
        dspBrh2.Dispose()
        dspGra.Dispose()
    End Sub

    ''' <summary>
    ''' Paints the sixteen 4×4 boxes of a 16×16 board into Valueinit.imgPuzz as a fixed
    ''' checkerboard: boxes starting at cells 1, 9, 69, 77, 129, 137, 197 and 205 are green, and
    ''' boxes starting at 5, 13, 65, 73, 133, 141, 193 and 201 are yellow. Box starts step by 4
    ''' across a row and by 64 (four rows of 16) between box rows.
    ''' </summary>
    Private Sub Disp16x16RectN()

        Dim dspGra As Graphics                       '表示サーフェス
        Dim dspBrh As SolidBrush                    'ブラシ
        Dim dspBrh2 As SolidBrush                   'ブラシ

        'グラフィックスオブジェクト取得(Image)
        dspGra = Graphics.FromImage(Valueinit.imgPuzz)

        '筒の描画
        dspBrh = New SolidBrush(Color.FromArgb(163, 254, 204))

        ' The width is the next box's left edge minus this box's, so the gap up to the
        ' neighbouring box is filled as well; the height is four cell heights plus 10, starting 2
        ' pixels above the first row and taken from this one cell, so all cells in the box are
        ' assumed to share its height.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(1).ShowX, Valueinit.NPinfo(1).ShowY - 2, Valueinit.NPinfo(5).ShowX - Valueinit.NPinfo(1).ShowX, Valueinit.NPinfo(1).ShowHeight * 4 + 10)
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(9).ShowX, Valueinit.NPinfo(9).ShowY - 2, Valueinit.NPinfo(13).ShowX - Valueinit.NPinfo(9).ShowX, Valueinit.NPinfo(9).ShowHeight * 4 + 10)
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(69).ShowX, Valueinit.NPinfo(69).ShowY - 2, Valueinit.NPinfo(73).ShowX - Valueinit.NPinfo(69).ShowX, Valueinit.NPinfo(69).ShowHeight * 4 + 10)
        ' Box 77 (row 5, col 13) has no box to its right, so its width runs to the right edge of
        ' cell 80 (row 5, col 16) plus 3 pixels; the height is read from cell 69.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(77).ShowX, Valueinit.NPinfo(77).ShowY - 2, Valueinit.NPinfo(80).ShowX - Valueinit.NPinfo(77).ShowX + Valueinit.NPinfo(77).ShowWidth + 3 _
                                                   , Valueinit.NPinfo(69).ShowHeight * 4 + 10)
        ' Green boxes in the third and fourth box rows start 5 pixels above their first cell
        ' instead of 2; the height padding stays at +10.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(129).ShowX, Valueinit.NPinfo(129).ShowY - 5, Valueinit.NPinfo(133).ShowX - Valueinit.NPinfo(129).ShowX, Valueinit.NPinfo(129).ShowHeight * 4 + 10)
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(137).ShowX, Valueinit.NPinfo(137).ShowY - 5, Valueinit.NPinfo(141).ShowX - Valueinit.NPinfo(137).ShowX, Valueinit.NPinfo(137).ShowHeight * 4 + 10)
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(197).ShowX, Valueinit.NPinfo(197).ShowY - 5, Valueinit.NPinfo(201).ShowX - Valueinit.NPinfo(197).ShowX, Valueinit.NPinfo(197).ShowHeight * 4 + 10)
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(205).ShowX, Valueinit.NPinfo(205).ShowY - 5, Valueinit.NPinfo(208).ShowX - Valueinit.NPinfo(205).ShowX + Valueinit.NPinfo(208).ShowWidth + 3 _
                                                   , Valueinit.NPinfo(205).ShowHeight * 4 + 10)
        ' Yellow is drawn after all the green boxes, so any area where a padded green rectangle
        ' reaches into the yellow box below it ends up yellow.
        dspBrh2 = New SolidBrush(Color.FromArgb(255, 228, 120))
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(5).ShowX, Valueinit.NPinfo(5).ShowY - 5, Valueinit.NPinfo(9).ShowX - Valueinit.NPinfo(5).ShowX, Valueinit.NPinfo(5).ShowHeight * 4 + 10)
        ' Box 13 ends the first box row, so, like box 77, its width reaches cell 16's right edge
        ' plus 3.
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(13).ShowX, Valueinit.NPinfo(13).ShowY - 5, Valueinit.NPinfo(16).ShowX - Valueinit.NPinfo(13).ShowX + Valueinit.NPinfo(16).ShowWidth + 3 _
                                                   , Valueinit.NPinfo(16).ShowHeight * 4 + 10)
        ' Except in the first box row, which starts 5 pixels up with +10, the yellow boxes start 2
        ' pixels up and are only 4 pixels taller than four cells.
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(65).ShowX, Valueinit.NPinfo(65).ShowY - 2, Valueinit.NPinfo(69).ShowX - Valueinit.NPinfo(65).ShowX, Valueinit.NPinfo(69).ShowHeight * 4 + 4)
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(73).ShowX, Valueinit.NPinfo(73).ShowY - 2, Valueinit.NPinfo(77).ShowX - Valueinit.NPinfo(73).ShowX, Valueinit.NPinfo(73).ShowHeight * 4 + 4)
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(133).ShowX, Valueinit.NPinfo(133).ShowY - 2, Valueinit.NPinfo(137).ShowX - Valueinit.NPinfo(133).ShowX, Valueinit.NPinfo(133).ShowHeight * 4 + 4)
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(141).ShowX, Valueinit.NPinfo(141).ShowY - 2, Valueinit.NPinfo(144).ShowX - Valueinit.NPinfo(141).ShowX + Valueinit.NPinfo(144).ShowWidth + 3 _
                                                   , Valueinit.NPinfo(141).ShowHeight * 4 + 4)
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(193).ShowX, Valueinit.NPinfo(193).ShowY - 2, Valueinit.NPinfo(197).ShowX - Valueinit.NPinfo(193).ShowX, Valueinit.NPinfo(193).ShowHeight * 4 + 4)
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(201).ShowX, Valueinit.NPinfo(201).ShowY - 2, Valueinit.NPinfo(205).ShowX - Valueinit.NPinfo(201).ShowX, Valueinit.NPinfo(201).ShowHeight * 4 + 4)

        dspBrh.Dispose()
        dspBrh2.Dispose()
        dspGra.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the twenty-five 5×5 boxes of a 25×25 board in a green/yellow checkerboard, drawing
    ''' directly into the image currently assigned to picQst. Box starts step by 5 across a row and
    ''' by 125 (five rows of 25) between box rows.
    ''' </summary>
    Private Sub Disp25x25Rect()

        Dim dspGra As Graphics                       '表示サーフェス
        Dim dspBrh As SolidBrush                    'ブラシ
        Dim dspBrh2 As SolidBrush                   'ブラシ
        Dim i As Integer
        Dim dspInterval As Integer             '間隔

        'グラフィックスオブジェクト取得(Image)
        dspGra = Graphics.FromImage(picQst.Image)

        '筒の描画
        dspBrh = New SolidBrush(Color.FromArgb(163, 254, 204))
        i = 0
        ' These extra pixels are added to every box width on top of five cell widths.
        dspInterval = 5

        '1行目
        i = 1
        ' Each box is sized from its top-left cell alone: with ShowWidth = 20 and ShowHeight = 20
        ' the fill is 20 * 5 + 5 = 105 pixels square, whatever the sizes of the other cells in the
        ' box.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 11
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 21
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)


        '2行目
        i = 131
        ' The second box row begins at cell 126 = 5 * 25 + 1; only its second and fourth boxes
        ' (131 and 141) are green, and the yellow pass below fills the rest, which keeps the
        ' checkerboard.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 141
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        '3行目

        i = 251
        ' Cell 251 = 10 * 25 + 1 starts the third box row, which, like the first and fifth rows,
        ' is green at its first, third and fifth boxes.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 261
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 271
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)


        '4行目
        i = 381
        ' Cell 376 (row 16) starts the fourth box row, whose green boxes are 381 and 391.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 391
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        '5行目
        i = 501
        ' Cell 501 = 20 * 25 + 1 starts the last box row, which is green again at 501, 511 and
        ' 521.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 511
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 521
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        ' The yellow brush fills the twelve remaining boxes that lie between the thirteen green
        ' ones.
        dspBrh2 = New SolidBrush(Color.FromArgb(255, 228, 120))
        i = 6
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 16
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        ' 126, 136 and 146 are the first, third and fifth boxes of the second box row.
        i = 126
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 136
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 146
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        i = 256
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 266
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        i = 376
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 386
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 396
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)


        i = 506
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 516
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        dspBrh.Dispose()
        dspBrh2.Dispose()
        dspGra.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same box layout, sizes and colours as Disp25x25Rect but draws into
    ''' Valueinit.imgPuzz instead of picQst.Image; the two cell lists are separate copies, so
    ''' editing one does not change the other.
    ''' </summary>
    Private Sub Disp25x25RectN()

        Dim dspGra As Graphics                       '表示サーフェス
        Dim dspBrh As SolidBrush                    'ブラシ
        Dim dspBrh2 As SolidBrush                   'ブラシ
        Dim i As Integer
        Dim dspInterval As Integer             '間隔

        'グラフィックスオブジェクト取得(Image)
        dspGra = Graphics.FromImage(Valueinit.imgPuzz)

        '筒の描画
        dspBrh = New SolidBrush(Color.FromArgb(163, 254, 204))
        i = 0
        dspInterval = 5

        '1行目
        i = 1
        ' The box size is the same 5 * ShowWidth + 5 by 5 * ShowHeight + 5 as in Disp25x25Rect,
        ' taken from the box's top-left cell.
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 11
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 21
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)


        '2行目
        i = 131
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 141
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        '3行目

        i = 251
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 261
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 271
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)


        '4行目
        i = 381
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 391
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        '5行目
        i = 501
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 511
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 521
        dspGra.FillRectangle(dspBrh, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        ' Yellow is painted second here too, so it covers any overlap with the green boxes.
        dspBrh2 = New SolidBrush(Color.FromArgb(255, 228, 120))
        i = 6
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 16
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        i = 126
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 136
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 146
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        i = 256
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 266
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        i = 376
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 386
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 396
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)


        i = 506
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)
        i = 516
        dspGra.FillRectangle(dspBrh2, Valueinit.NPinfo(i).ShowX, Valueinit.NPinfo(i).ShowY, Valueinit.NPinfo(i).ShowWidth * 5 + dspInterval, Valueinit.NPinfo(i).ShowHeight * 5 + 5)

        dspBrh.Dispose()
        dspBrh2.Dispose()
        dspGra.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the 9×9 grid into picQst.Image: one-pixel lines between cells, three-pixel lines on
    ''' the outer border and box edges, and, in diagonal mode, the two diagonals. The lines are
    ''' drawn over whatever the image already holds, and nothing is cleared first.
    ''' </summary>
    Public Sub Disp9x9Line()

        Dim dspGra As Graphics                       '表示サーフェス
        Dim dspPen As Pen                            'ペン

        Dim i As Integer
        Dim dspX1 As Integer
        Dim dspX2 As Integer
        Dim dspY1 As Integer
        Dim dspY2 As Integer


        'グラフィックスオブジェクト取得(Image)
        dspGra = Graphics.FromImage(picQst.Image)

        'すこしずらす処理の要素が残っています

        '8本の線を予定

        '垂直１
        For i = 2 To 9
            ' Columns 4 and 7 are skipped because the thick box-edge lines are drawn there later;
            ' the loop draws six thin lines, at the left edges of columns 2, 3, 5, 6, 8 and 9.
            If i = 4 Or i = 7 Then Continue For

            dspX1 = Valueinit.NPinfo(i).ShowX
            dspY1 = Valueinit.NPinfo(i).ShowY - 2
            ' Cell i + 72 is the same column in row 9 (e.g. i = 5 gives 77), so each line runs
            ' from 2 pixels above row 1 to 2 pixels below row 9.
            dspY2 = Valueinit.NPinfo(i + 72).ShowY + Valueinit.NPinfo(i + 72).ShowHeight + 2

            ' Pens.Black is a shared system pen, so it is not disposed here.
            dspGra.DrawLine(Pens.Black, dspX1, dspY1, dspX1, dspY2)

        Next

        '水平1
        For i = 10 To 73 Step 9

            ' i visits the first cell of rows 2 to 9 (10, 19, 28, ..., 73); skipping 28 and 55
            ' (rows 4 and 7) leaves six thin lines at the tops of rows 2, 3, 5, 6, 8 and 9.
            If i = 28 Or i = 55 Then Continue For


            dspX1 = Valueinit.NPinfo(i).ShowX - 0
            dspY1 = Valueinit.NPinfo(i).ShowY - 2

            ' Cell i + 8 ends the same row (e.g. i = 37 gives 45), so the line reaches 2 pixels
            ' past column 9's right edge.
            dspX2 = Valueinit.NPinfo(i + 8).ShowX + Valueinit.NPinfo(i + 8).ShowWidth + 2

            dspGra.DrawLine(Pens.Black, dspX1, dspY1, dspX2, dspY1)

        Next
        ' In diagonal mode the two lines cross, corner to corner, the rectangle spanned by
        ' gDispX1/gDispY1 and gDispX2/gDispY2, using values set outside this method.
        If Valueinit.gGetPuzzl_GameMode = cQ9x9Diagonal Then
            dspGra.DrawLine(Pens.Black, Valueinit.gDispX1, Valueinit.gDispY1, Valueinit.gDispX2, Valueinit.gDispY2)
            dspGra.DrawLine(Pens.Black, Valueinit.gDispX1, Valueinit.gDispY2, Valueinit.gDispX2, Valueinit.gDispY1)
        End If

        ' The thick lines are drawn after the thin ones, so they are painted on top where the two
        ' meet.
        dspPen = New Pen(Color.Black, 3)

        '一番左の縦
        dspX1 = Valueinit.NPinfo(1).ShowX
        ' The left border sits at column 1's left edge and runs from 2 pixels above row 1 to 3
        ' pixels below row 9 (cell 73).
        dspY1 = Valueinit.NPinfo(1).ShowY - 2

        dspY2 = Valueinit.NPinfo(73).ShowY + Valueinit.NPinfo(73).ShowHeight + 3

        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX1, dspY2)


        '一番左の縦の2番目
        dspX1 = Valueinit.NPinfo(4).ShowX - 1
        ' The box edges at columns 4 and 7 sit one pixel left of the cell edge and run down to row
        ' 9 (cells 76 and 79).
        dspY1 = Valueinit.NPinfo(4).ShowY - 2
        dspY2 = Valueinit.NPinfo(76).ShowY + Valueinit.NPinfo(76).ShowHeight + 2

        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX1, dspY2)

        '一番左の縦の5番目

        dspX1 = Valueinit.NPinfo(7).ShowX - 1
        dspY1 = Valueinit.NPinfo(7).ShowY - 2
        dspY2 = Valueinit.NPinfo(79).ShowY + Valueinit.NPinfo(79).ShowHeight + 2
        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX1, dspY2)

        '一番左の縦の9番目
        dspX1 = Valueinit.NPinfo(9).ShowX + Valueinit.NPinfo(9).ShowWidth + 2
        ' The right border is placed 2 pixels past column 9's right edge, which is where the thin
        ' horizontal lines end.
        dspY1 = Valueinit.NPinfo(9).ShowY - 2
        dspY2 = Valueinit.NPinfo(81).ShowY + Valueinit.NPinfo(81).ShowHeight + 3

        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX1, dspY2)


        '一番左の横
        dspX1 = Valueinit.NPinfo(1).ShowX - 0
        ' The top border and the box edges above rows 4 (cell 28) and 7 (cell 55) each run from
        ' column 1 to 3 pixels past column 9's right edge.
        dspY1 = Valueinit.NPinfo(1).ShowY - 2
        dspX2 = Valueinit.NPinfo(9).ShowX + Valueinit.NPinfo(9).ShowWidth + 3

        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX2, dspY1)

        '一番左の横2番目
        dspX1 = Valueinit.NPinfo(28).ShowX - 0
        dspY1 = Valueinit.NPinfo(28).ShowY - 2
        dspX2 = Valueinit.NPinfo(36).ShowX + Valueinit.NPinfo(36).ShowWidth + 3

        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX2, dspY1)

        '一番左の横3番目
        dspX1 = Valueinit.NPinfo(55).ShowX - 0
        dspY1 = Valueinit.NPinfo(55).ShowY - 2
        dspX2 = Valueinit.NPinfo(63).ShowX + Valueinit.NPinfo(63).ShowWidth + 3


        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX2, dspY1)

        '一番下の横
        dspX1 = Valueinit.NPinfo(73).ShowX - 0
        ' The bottom border uses row 9's bottom edge plus 2, because there is no row below it
        ' whose top edge could be used.
        dspY1 = Valueinit.NPinfo(73).ShowY + Valueinit.NPinfo(73).ShowHeight + 2
        dspX2 = Valueinit.NPinfo(81).ShowX + Valueinit.NPinfo(81).ShowWidth + 3

        dspGra.DrawLine(dspPen, dspX1, dspY1, dspX2, dspY1)

        ' Only the pen created in this method is disposed.
        dspPen.Dispose()
        dspGra.Dispose()
    End Sub

End Class
