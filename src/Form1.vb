' Draws the puzzle board on the form. PanelMake resets the state, calls the GrpCoordinate routine
' for the current gGetPuzzl_GameMode, and then paints in layers: cell fills, thin lines, thick
' block frames for the linked modes, and finally numbers and candidate marks. After that it sizes
' picQst and places GroupBox2 beside it. PanelMake_DataRead repeats the same painting order
' without the coordinate and layout steps. In the two linked-grid modes, cells are numbered in
' blocks of 100 per 9x9 grid, from 1 to 81 within each block in row order.
Imports System.Math
Imports System.Media


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Frees the picture box's image before End, because End stops the program at once without
    ''' running the form's closing events and never returns to the caller.
    ''' </summary>
    Public Sub PgEND()
        With picQst
            If Not .Image Is Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        End
    End Sub

    Private Sub PanelMake()

        Valueinit.gGameMode = 0
        ' _TblSetOK stays False until the whole board is built at the end of this method, so
        ' PanelRemake ignores any call made in between.
        _TblSetOK = False

        TblSet_Base()

        GroupBox1.Enabled = False
        GroupBox1.Visible = False


        PuzzleClear()

        '---------------------------
        ' Ｄｉｓｐﾊﾟﾈﾙ
        '
        '---------------------------

        Select Case gGetPuzzl_GameMode

            Case cQ9x9, cQ9x9Diagonal
                GrpCoordinate9()
                Disp9x9RectN()
                Disp9x9LineN()
                DispQST16(9)
            Case cQ16x16, cQ16x16Diagonal
                GrpCoordinate16()
                Disp16x16RectN()
                Disp16x16LineN()
                DispQST16(16)
            Case cQ25x25    '25x25
                GrpCoordinate25()
                Disp25x25RectN()
                Disp25x25LineN()
                DispQST16(25)
            Case cQ9x9Connect4    'ｺﾈｸﾄ4
                GrpCoordinate9Connect4()
                Disp9x9RectConnect4()
                Disp9x9LineConnect4()
                Disp9x9LineBConnect4()           '（９正方形枠）
                DispQST16Connect()
                ' Connect4 bounds: the left edge comes from cell 101, the right edge from the
                ' right side of cell 209, the top from cell 1, and the bottom from the bottom of
                ' cell 381, which is the last cell of the fourth block.
                gDispX1 = NPinfo(101).ShowX
                gDispX2 = NPinfo(209).ShowX + NPinfo(209).ShowWidth
                gDispY1 = NPinfo(1).ShowY
                gDispY2 = NPinfo(381).ShowY + NPinfo(381).ShowHeight
            Case cQ9x9Connect5      'コネクト5
                GrpCoordinate9Connect5()
                Disp9x9RectConnect5()
                Disp9x9LineConnect5()
                Disp9x9LineBConnect5()           '（９正方形枠）
                DispQST16Connect()
                ' Connect5 bounds: the left and top edges come from cell 1, the right edge from
                ' the right side of cell 109, and the bottom from the bottom of cell 481, which is
                ' the last cell of the fifth block.
                gDispX1 = NPinfo(1).ShowX
                gDispX2 = NPinfo(109).ShowX + NPinfo(109).ShowWidth
                gDispY1 = NPinfo(1).ShowY
                gDispY2 = NPinfo(481).ShowY + NPinfo(481).ShowHeight


        End Select
        ' Only the two linked-grid cases assign gDispX2 and gDispY2 in this method. The picture
        ' box takes those bounds plus a 10-pixel margin and sits 10 pixels below the menu strip.
        With picQst
            .Left = 0
            .Top = MenuStrip1.Height + 10
            .Width = gDispX2 + 10
            .Height = gDispY2 + 10
            .Visible = True
        End With
        ' GroupBox2 lines up with the top of the board and sits 20 pixels to its right.
        With GroupBox2
            .Top = picQst.Top
            .Left = picQst.Left + picQst.Width + 20
            .Visible = True
        End With
        _TblSetOK = True
    End Sub
    ''' <summary>
    ''' Calls no GrpCoordinate routine and leaves the layout, gDisp bounds and _TblSetOK untouched,
    ''' so every cell is repainted at the position it already holds.
    ''' </summary>
    Private Sub PanelMake_DataRead()
        '---------------------------
        ' Ｄｉｓｐﾊﾟﾈﾙ
        '
        '---------------------------
        PuzzleClear()
        Select Case gGetPuzzl_GameMode

            Case cQ9x9, cQ9x9Diagonal
                Disp9x9RectN()
                Disp9x9LineN()
                DispQST16(9)
            Case cQ16x16, cQ16x16Diagonal
                Disp16x16RectN()
                Disp16x16LineN()
                DispQST16(16)
            Case cQ25x25    '25x25
                Disp25x25RectN()
                Disp25x25LineN()
                DispQST16(25)
            Case cQ9x9Connect4    'ｺﾈｸﾄ4
                Disp9x9RectConnect4()
                Disp9x9LineConnect4()
                Disp9x9LineBConnect4()           '（９正方形枠）
                DispQST16Connect()
            Case cQ9x9Connect5      'コネクト5
                Disp9x9RectConnect5()
                Disp9x9LineConnect5()
                Disp9x9LineBConnect5()           '（９正方形枠）
                DispQST16Connect()
        End Select

    End Sub
    Private Sub PanelRemake()
        ' Calls that arrive while PanelMake is still building the board return here without doing
        ' anything.
        If _TblSetOK = False Then Exit Sub
        Select Case gGetPuzzl_GameMode
            Case cQ9x9

            Case cQ9x9Diagonal


            Case cQ16x16


            Case cQ16x16Diagonal


            Case cQ25x25



        End Select

    End Sub
    '------------------------------------------------
    '　コネクト４・５描画
    '------------------------------------------------
    Private Sub DispQST16Connect()

        Dim ii, i As Integer
        Dim XX, YY, W, H As Integer


        ' The 625 slots cover the 100-per-block numbering of five blocks, up to cell 481. Slots
        ' that belong to no grid have DiagGroup 0 and jump to NextMng1.
        For ii = 1 To 625

            With NPinfo(ii)


                If .DiagGroup = 0 Then GoTo NextMng1
                ' A nonzero PanelNo is a placed number, drawn over the whole cell with the cell's
                ' lock flag. Otherwise each candidate whose ShowFLG is set is drawn in its own
                ' sub-rectangle.
                If .PanelNo <> 0 Then
                    XX = NPinfo(ii).ShowX
                    YY = NPinfo(ii).ShowY
                    W = NPinfo(ii).ShowWidth
                    H = NPinfo(ii).ShowHeight
                    DrawNoQST16N(NPinfo(ii).PanelNo, XX, YY, W, H, True, NPinfo(ii).PnlLock)
                Else
                    ' The linked grids always use nine candidates, so i runs from 1 to 9 whatever
                    ' the mode.
                    i = 1
                    Do
                        With NPinfo(ii).Childinfo(i)
                            If .ShowFLG = True Then
                                XX = NPinfo(ii).Childinfo(i).ShowX
                                YY = NPinfo(ii).Childinfo(i).ShowY
                                W = NPinfo(ii).Childinfo(i).ShowWidth
                                H = NPinfo(ii).Childinfo(i).ShowHeight
                                DrawNoQST16N(i, XX, YY, W, H, False, False)

                                ' The marks are drawn after the digit so they overlay it.
                                ' MarkCheck 1 adds an ellipse, 2 adds the DrawNoQSTEQU mark, and
                                ' any other value adds nothing.
                                If NPinfo(ii).Childinfo(i).MarkCheck = 1 Then
                                    DrawNoQSTEllipse(XX, YY, W, H)
                                End If

                                If NPinfo(ii).Childinfo(i).MarkCheck = 2 Then
                                    DrawNoQSTEQU(XX, YY, W, H)
                                End If


                            End If
                        End With
                        i += 1
                    Loop Until i > 9
                End If
            End With
NextMng1:
        Next ii
    End Sub

    ''' <summary>
    ''' Cells are numbered with no gaps from 1 to ChildMax squared: 81 for 9, 256 for 16 and 625 for
    ''' 25. Each empty cell can show candidates from 1 to ChildMax.
    ''' </summary>
    Private Sub DispQST16(ByVal ChildMax As Integer)

        Dim ii, i As Integer
        Dim XX, YY, W, H As Integer
        Dim max As Integer
        max = ChildMax * ChildMax

        For ii = 1 To max
            With NPinfo(ii)


                If NPinfo(ii).PanelNo <> 0 Then
                    XX = NPinfo(ii).ShowX
                    YY = NPinfo(ii).ShowY
                    W = NPinfo(ii).ShowWidth
                    H = NPinfo(ii).ShowHeight
                    DrawNoQST16N(NPinfo(ii).PanelNo, XX, YY, W, H, True, NPinfo(ii).PnlLock)
                Else
                    For i = 1 To ChildMax
                        With NPinfo(ii).Childinfo(i)
                            If .ShowFLG = True Then
                                XX = NPinfo(ii).Childinfo(i).ShowX
                                YY = NPinfo(ii).Childinfo(i).ShowY
                                W = NPinfo(ii).Childinfo(i).ShowWidth
                                H = NPinfo(ii).Childinfo(i).ShowHeight
                                DrawNoQST16N(i, XX, YY, W, H, False, False)

                                ' The marks come after the candidate digit, so they are painted on
                                ' top of it.
                                If .MarkCheck = 1 Then
                                    DrawNoQSTEllipse(XX, YY, W, H)
                                End If

                                If .MarkCheck = 2 Then
                                    DrawNoQSTEQU(XX, YY, W, H)
                                End If


                            End If
                        End With
                    Next i
                End If
            End With

        Next ii
        Exit Sub
    End Sub

    ''' <summary>
    ''' Paints picQst.Image, which must already be set, with the control's back colour over the
    ''' control's current width and height.
    ''' </summary>
    Private Sub PuzzleClear()
        Dim MyGraphics As Graphics
        Dim drawBrush As SolidBrush

        MyGraphics = Graphics.FromImage(picQst.Image)
        drawBrush = New SolidBrush(picQst.BackColor)
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim W As Integer = picQst.Width
        Dim H As Integer = picQst.Height
        MyGraphics.FillRectangle(drawBrush, x, y, W, H)
        drawBrush.Dispose()
        MyGraphics.Dispose()

    End Sub
    ''' <summary>
    ''' Does the same as PuzzleClear but on imgPuzz, the image that the Connect fill, line and frame
    ''' routines draw on. It still takes its size from picQst.
    ''' </summary>
    Private Sub PuzzleClearN()
        Dim MyGraphics As Graphics
        Dim drawBrush As SolidBrush

        MyGraphics = Graphics.FromImage(imgPuzz)
        drawBrush = New SolidBrush(picQst.BackColor)
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim W As Integer = picQst.Width
        Dim H As Integer = picQst.Height
        MyGraphics.FillRectangle(drawBrush, x, y, W, H)
        drawBrush.Dispose()
        MyGraphics.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a 3-pixel frame around each of the five blocks. Each frame runs from the block's first
    ''' cell to the right side of its cell 9 and the bottom of its cell 73. For example, the block
    ''' at 101 spans from cell 101 to the right of cell 109 and to the bottom of cell 173. The
    ''' frames are called after the thin lines so the heavy borders stay on top.
    ''' </summary>
    Public Sub Disp9x9LineBConnect5()
        Dim x, y, w, h As Integer
        Dim MyGraphics As Graphics
        Dim MyPen As Pen
        x = 0 : y = 0 : w = 0 : h = 0
        MyGraphics = Graphics.FromImage(imgPuzz)
        MyPen = New Pen(Color.Black, 3)

        '枠左上
        x = NPinfo(1).ShowX
        y = NPinfo(1).ShowY
        w = NPinfo(9).ShowX + NPinfo(9).ShowWidth - NPinfo(1).ShowX
        h = NPinfo(73).ShowY + NPinfo(73).ShowHeight - NPinfo(1).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)
        '枠右上
        x = NPinfo(101).ShowX
        y = NPinfo(101).ShowY
        w = NPinfo(109).ShowX + NPinfo(109).ShowWidth - NPinfo(101).ShowX
        h = NPinfo(173).ShowY + NPinfo(173).ShowHeight - NPinfo(101).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)
        '枠左中
        x = NPinfo(201).ShowX
        y = NPinfo(201).ShowY
        w = NPinfo(209).ShowX + NPinfo(209).ShowWidth - NPinfo(201).ShowX
        h = NPinfo(273).ShowY + NPinfo(273).ShowHeight - NPinfo(201).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)
        '枠左下
        x = NPinfo(301).ShowX
        y = NPinfo(301).ShowY
        w = NPinfo(309).ShowX + NPinfo(309).ShowWidth - NPinfo(301).ShowX
        h = NPinfo(373).ShowY + NPinfo(373).ShowHeight - NPinfo(301).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)


        '枠右下
        x = NPinfo(401).ShowX
        y = NPinfo(401).ShowY
        w = NPinfo(409).ShowX + NPinfo(409).ShowWidth - NPinfo(401).ShowX
        h = NPinfo(473).ShowY + NPinfo(473).ShowHeight - NPinfo(401).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)
        MyPen.Dispose()
        MyGraphics.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the same frame formula as the five-block version, but only for the blocks starting at
    ''' 1, 101, 201 and 301.
    ''' </summary>
    Public Sub Disp9x9LineBConnect4()
        Dim x, y, w, h As Integer
        Dim MyGraphics As Graphics
        Dim MyPen As Pen
        x = 0 : y = 0 : w = 0 : h = 0
        MyGraphics = Graphics.FromImage(imgPuzz)
        MyPen = New Pen(Color.Black, 3)

        '枠左上
        x = NPinfo(1).ShowX
        y = NPinfo(1).ShowY
        w = NPinfo(9).ShowX + NPinfo(9).ShowWidth - NPinfo(1).ShowX
        h = NPinfo(73).ShowY + NPinfo(73).ShowHeight - NPinfo(1).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)
        '枠右上
        x = NPinfo(101).ShowX
        y = NPinfo(101).ShowY
        w = NPinfo(109).ShowX + NPinfo(109).ShowWidth - NPinfo(101).ShowX
        h = NPinfo(173).ShowY + NPinfo(173).ShowHeight - NPinfo(101).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)
        '枠左中
        x = NPinfo(201).ShowX
        y = NPinfo(201).ShowY
        w = NPinfo(209).ShowX + NPinfo(209).ShowWidth - NPinfo(201).ShowX
        h = NPinfo(273).ShowY + NPinfo(273).ShowHeight - NPinfo(201).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)
        '枠左下
        x = NPinfo(301).ShowX
        y = NPinfo(301).ShowY
        w = NPinfo(309).ShowX + NPinfo(309).ShowWidth - NPinfo(301).ShowX
        h = NPinfo(373).ShowY + NPinfo(373).ShowHeight - NPinfo(301).ShowY
        MyGraphics.DrawRectangle(MyPen, x, y, w, h)

        MyPen.Dispose()
        MyGraphics.Dispose()

    End Sub

    Private Sub Disp9x9LineConnect5()
        Dim MyGraphics As Graphics
        Dim x1 As Integer = 0
        Dim x2 As Integer = 0
        Dim y1 As Integer = 0
        Dim y2 As Integer = 0
        Dim ix As Integer = 0
        Dim iy As Integer = 0
        Dim ia As Integer = 0

        MyGraphics = Graphics.FromImage(imgPuzz)

        '------------------------------------
        '　縦線
        '（境界線は２以4）

        For ix = 0 To 4
            ' Columns 2 to 9 of block ix each get a line at their left edge, from the top of row 1
            ' down to the bottom of row 9, which is cell ia+72. Column 1's left edge is left to
            ' the thick frame. For example, ix=1 and iy=3 give ia=103, and the line runs from the
            ' top of cell 103 to the bottom of cell 175.
            For iy = 2 To 9
                ia = ix * (100) + iy
                x1 = NPinfo(ia).ShowX
                y1 = NPinfo(ia).ShowY
                y2 = NPinfo(ia + 72).ShowY + NPinfo(ia + 72).ShowHeight
                MyGraphics.DrawLine(Pens.Black, x1, y1, x1, y2)
            Next iy
        Next ix
        '------------------------------------
        '　横線
        '（境界線は２以4）

        For iy = 0 To 4
            ' ix walks the first cell of rows 2 to 9 (10, 19, up to 73), and each line runs along
            ' that row's top edge to the right side of its last cell, ia+8. For example, iy=2 and
            ' ix=19 draw from cell 219 to the right side of cell 227.
            For ix = 10 To 73 Step 9
                ia = iy * (100) + ix
                x1 = NPinfo(ia).ShowX
                y1 = NPinfo(ia).ShowY
                x2 = NPinfo(ia + 8).ShowX + NPinfo(ia + 8).ShowWidth
                MyGraphics.DrawLine(Pens.Black, x1, y1, x2, y1)
            Next ix
        Next iy

        ' Only the Graphics object is disposed, because Pens.Black is a shared system pen.
        MyGraphics.Dispose()
        Exit Sub

    End Sub

    ''' <summary>
    ''' The four-grid twin of Disp9x9LineConnect5: the thin inner lines of grids 1 to 4.
    ''' </summary>
    Private Sub Disp9x9LineConnect4()
        Dim MyGraphics As Graphics = Graphics.FromImage(imgPuzz)
        Dim ix, iy, ia As Integer

        ' ix and iy stop at 3 here, so the block starting at 401 gets no inner lines.
        For ix = 0 To 3
            For iy = 2 To 9
                ia = ix * (100) + iy
                MyGraphics.DrawLine(Pens.Black, NPinfo(ia).ShowX, NPinfo(ia).ShowY, NPinfo(ia).ShowX, NPinfo(ia + 72).ShowY + NPinfo(ia + 72).ShowHeight)
            Next iy
        Next ix
        For iy = 0 To 3
            For ix = 10 To 73 Step 9
                ia = iy * (100) + ix
                MyGraphics.DrawLine(Pens.Black, NPinfo(ia).ShowX, NPinfo(ia).ShowY, NPinfo(ia + 8).ShowX + NPinfo(ia + 8).ShowWidth, NPinfo(ia).ShowY)
            Next ix
        Next iy

        MyGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Fills every cell of the linked grids by its PanelBackColor, in the colours of
    ''' PanelReMake_AreaClear. Cells outside the grids have DiagGroup 0 and are skipped.
    ''' </summary>
    Private Sub Disp9x9RectConnect4()
        Dim MyGraphics As Graphics = Graphics.FromImage(imgPuzz)
        Dim brushCell As New SolidBrush(Color.FromArgb(163, 254, 204))
        Dim brushHint As New SolidBrush(Color.FromArgb(255, 228, 120))
        Dim i As Integer

        ' Every slot with a nonzero DiagGroup is filled, so this one pass serves both linked
        ' modes. Any nonzero PanelBackColor selects the second brush.
        For i = 1 To 625
            If NPinfo(i).DiagGroup <> 0 Then
                MyGraphics.FillRectangle(If(NPinfo(i).PanelBackColor = 0, brushCell, brushHint), NPinfo(i).ShowX, NPinfo(i).ShowY, NPinfo(i).ShowWidth, NPinfo(i).ShowHeight)
            End If
        Next i

        brushCell.Dispose()
        brushHint.Dispose()
        MyGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' The five grids are filled by the same pass as the four.
    ''' </summary>
    Private Sub Disp9x9RectConnect5()
        Disp9x9RectConnect4()
    End Sub

End Class
