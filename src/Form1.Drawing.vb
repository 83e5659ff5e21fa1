' Draws the board's grid and per-cell marks into bitmaps with GDI+ for the 9x9, 16x16 and 25x25
' layouts. Every grid routine works from the cell rectangles held in NPinfo, indexed from 1 in
' row-major order, so each line's ends come from a first-row or first-column cell and the matching
' cell in the last row or column. Thin 1-pixel lines are drawn first and skip the block-boundary
' positions, then a 3-pixel pen draws the outer frame and the block boundaries. Routines ending in
' N, and the red mark routines, draw into imgPuzz, while Disp16x16Line, Disp25x25Line and
' DrawNoQST16 draw into picQst.Image. SuppWindowMark2 draws straight onto the picQst control
' surface.
Option Explicit On
Option Infer Off

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Data.SqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the 9x9 grid into imgPuzz, so imgPuzz and NPinfo(1) to NPinfo(81) must already be set
    ''' up. Each Graphics object and Pen created here is disposed before the method returns.
    ''' </summary>
    Public Sub Disp9x9LineN()
        Dim dspGra As Graphics = Graphics.FromImage(imgPuzz)
        'Line(9x9,12x12,15x15)-----
        Dim ii As Integer
        Dim DspX As Integer
        Dim DspY As Integer
        Dim DspY2 As Integer
        Dim DspX2 As Integer
        'Vertical Line
        For ii = 2 To 9 'childNo(NO-CHILD)/9
            ' Columns 4 and 7 start a 3-wide block, so their left edges get the thick line further
            ' down instead of a thin one.
            If ii = 4 Or ii = 7 Then GoTo nextLine
            DspX = NPinfo(ii).ShowX()
            DspY = NPinfo(ii).ShowY() - 2
            ' ii + 72 is the same column in row 9. For ii = 5 this is cell 77, so the line runs
            ' from 2 pixels above row 1 to 2 pixels below row 9.
            DspY2 = NPinfo(ii + 72).ShowY() + NPinfo(ii + 72).ShowHeight() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX, DspY2)
nextLine:
        Next 'ii
        'Horizontal Line
        For ii = 10 To 73 Step 9 'childNo(NO-CHILD)/9
            ' ii takes the values 10, 19, ..., 73, which are the first cells of rows 2 to 9. Rows
            ' 4 and 7, starting at cells 28 and 55, are block boundaries and are left for the
            ' thick pen.
            If ii = 28 Or ii = 55 Then GoTo nextLine2
            DspX = NPinfo(ii).ShowX() - 0
            DspY = NPinfo(ii).ShowY() - 2
            ' ii + 8 is the last cell of the same row, so the line ends 2 pixels past that cell's
            ' right edge.
            DspX2 = NPinfo(ii + 8).ShowX() + NPinfo(ii + 8).ShowWidth() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX2, DspY)
nextLine2:
        Next 'ii
        ' The two diagonals use the global corner coordinates gDispX1, gDispY1, gDispX2 and
        ' gDispY2 as they stand, so these must match the board before this call. They are drawn
        ' before the thick frame, so the frame is painted over their ends.
        If gGetPuzzl_GameMode = cQ9x9Diagonal Then
            dspGra.DrawLine(Pens.Black, gDispX1, gDispY1, gDispX2, gDispY2) ''11-1 MODE
            dspGra.DrawLine(Pens.Black, gDispX1, gDispY2, gDispX2, gDispY1)
        End If
        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
        ' Thick left border of the board, spanning from cell 1 down to 3 pixels below cell 73.
        DspX = NPinfo(1).ShowX()
        DspY = NPinfo(1).ShowY - 2
        DspY2 = NPinfo(73).ShowY() + NPinfo(73).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        ' The block boundaries at columns 4 and 7 sit 1 pixel left of the column's left edge,
        ' whereas the thin lines sit exactly on it.
        DspX = NPinfo(4).ShowX() - 1
        DspY = NPinfo(4).ShowY - 2
        DspY2 = NPinfo(76).ShowY() + NPinfo(76).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(7).ShowX() - 1
        DspY = NPinfo(7).ShowY - 2
        DspY2 = NPinfo(79).ShowY() + NPinfo(79).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        ' Thick right border, placed 2 pixels past the right edge of column 9.
        DspX = NPinfo(9).ShowX() + NPinfo(9).ShowWidth + 2
        DspY = NPinfo(9).ShowY - 2
        DspY2 = NPinfo(81).ShowY() + NPinfo(81).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        ' Thick horizontal lines follow: the top edge of rows 1, 4 and 7, each running from the
        ' row's first cell to 3 pixels past its ninth cell.
        DspX = NPinfo(1).ShowX() - 0
        DspY = NPinfo(1).ShowY - 2
        DspX2 = NPinfo(9).ShowX() + NPinfo(9).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(28).ShowX() - 0
        DspY = NPinfo(28).ShowY - 2
        DspX2 = NPinfo(36).ShowX() + NPinfo(36).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)


        DspX = NPinfo(55).ShowX() - 0
        DspY = NPinfo(55).ShowY - 2
        DspX2 = NPinfo(63).ShowX() + NPinfo(63).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        ' The bottom border is taken from the bottom edge of row 9, not from a row top like the
        ' other horizontal lines.
        DspX = NPinfo(73).ShowX() - 0
        DspY = NPinfo(73).ShowY() + NPinfo(73).ShowHeight + 2
        DspX2 = NPinfo(81).ShowX() + NPinfo(81).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)
        myPen.Dispose()

        dspGra.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the 16x16 grid into picQst.Image using the same scheme as the 9x9 routine, with blocks
    ''' 4 cells wide. NPinfo must hold cells 1 to 256.
    ''' </summary>
    Public Sub Disp16x16Line()
        Dim dspGra As Graphics = Graphics.FromImage(picQst.Image)
        'Line (16x16,21x21)-----
        Dim ii As Integer
        Dim DspX As Integer
        Dim DspY As Integer
        Dim DspY2 As Integer
        Dim DspX2 As Integer
        'vertical Line
        For ii = 2 To 16 'childNo(NO-CHILD)/9
            ' Columns 5, 9 and 13 begin blocks and get thick lines below. ii + 240 is the same
            ' column in row 16, for example 2 + 240 = 242.
            If ii = 5 Or ii = 9 Or ii = 13 Then GoTo nextLine
            DspX = NPinfo(ii).ShowX()
            DspY = NPinfo(ii).ShowY() - 2
            DspY2 = NPinfo(ii + 240).ShowY() + NPinfo(ii + 240).ShowHeight() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX, DspY2)
nextLine:
        Next 'ii
        'Horizontal Line
        For ii = 17 To 241 Step 16 'childNo(NO-CHILD)/9
            ' ii runs 17, 33, ..., 241, the first cells of rows 2 to 16. 65, 129 and 193 begin
            ' rows 5, 9 and 13, which are block boundaries. ii + 15 is the row's last cell.
            If ii = 65 Or ii = 129 Or ii = 193 Then GoTo nextLine2
            DspX = NPinfo(ii).ShowX() - 0
            DspY = NPinfo(ii).ShowY() - 2
            DspX2 = NPinfo(ii + 15).ShowX() + NPinfo(ii + 15).ShowWidth() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX2, DspY)
nextLine2:
        Next 'ii

        ' Diagonals are drawn only in the diagonal 16x16 mode, using the same global corner
        ' coordinates as the 9x9 routine.
        If gGetPuzzl_GameMode = cQ16x16Diagonal Then
            dspGra.DrawLine(Pens.Black, gDispX1, gDispY1, gDispX2, gDispY2) ''11-1 MODE
            dspGra.DrawLine(Pens.Black, gDispX1, gDispY2, gDispX2, gDispY1)
        End If
        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
        DspX = NPinfo(1).ShowX()
        DspY = NPinfo(1).ShowY() - 2
        DspY2 = NPinfo(241).ShowY() + NPinfo(241).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        ' Thick block boundaries at columns 5, 9 and 13 run to the matching cells of row 16 (245,
        ' 249 and 253), each 1 pixel left of the column.
        DspX = NPinfo(5).ShowX() - 1
        DspY = NPinfo(5).ShowY() - 2
        DspY2 = NPinfo(245).ShowY() + NPinfo(245).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(9).ShowX() - 1
        DspY = NPinfo(9).ShowY() - 2
        DspY2 = NPinfo(249).ShowY() + NPinfo(249).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(13).ShowX() - 1
        DspY = NPinfo(13).ShowY() - 2
        DspY2 = NPinfo(253).ShowY() + NPinfo(253).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(16).ShowX() + NPinfo(16).ShowWidth + 2
        DspY = NPinfo(16).ShowY() - 2
        DspY2 = NPinfo(256).ShowY() + NPinfo(256).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        DspX = NPinfo(1).ShowX() - 0
        DspY = NPinfo(1).ShowY() - 2
        DspX2 = NPinfo(16).ShowX() + NPinfo(16).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        ' Cells 65 to 80, 129 to 144 and 193 to 208 are rows 5, 9 and 13, so these three lines
        ' separate the block rows.
        DspX = NPinfo(65).ShowX() - 0
        DspY = NPinfo(65).ShowY() - 2
        DspX2 = NPinfo(80).ShowX() + NPinfo(80).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(129).ShowX() - 0
        DspY = NPinfo(129).ShowY() - 2
        DspX2 = NPinfo(144).ShowX() + NPinfo(144).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(193).ShowX() - 0
        DspY = NPinfo(193).ShowY() - 2
        DspX2 = NPinfo(208).ShowX() + NPinfo(208).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(241).ShowX() - 0
        DspY = NPinfo(241).ShowY() + NPinfo(241).ShowHeight + 2
        DspX2 = NPinfo(256).ShowX() + NPinfo(256).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)
        myPen.Dispose()

        dspGra.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the same 16x16 grid as Disp16x16Line, cell for cell, but into imgPuzz instead of
    ''' picQst.Image.
    ''' </summary>
    Public Sub Disp16x16LineN()
        Dim dspGra As Graphics = Graphics.FromImage(imgPuzz)
        'Line (16x16,21x21)-----
        Dim ii As Integer
        Dim DspX As Integer
        Dim DspY As Integer
        Dim DspY2 As Integer
        Dim DspX2 As Integer
        'VERTICAL Line
        For ii = 2 To 16 'childNo(NO-CHILD)/9
            If ii = 5 Or ii = 9 Or ii = 13 Then GoTo nextLine
            DspX = NPinfo(ii).ShowX()
            DspY = NPinfo(ii).ShowY() - 2
            DspY2 = NPinfo(ii + 240).ShowY() + NPinfo(ii + 240).ShowHeight() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX, DspY2)
nextLine:
        Next 'ii
        'HORIZONTAL Line
        For ii = 17 To 241 Step 16 'childNo(NO-CHILD)/9
            If ii = 65 Or ii = 129 Or ii = 193 Then GoTo nextLine2
            DspX = NPinfo(ii).ShowX() - 0
            DspY = NPinfo(ii).ShowY() - 2
            DspX2 = NPinfo(ii + 15).ShowX() + NPinfo(ii + 15).ShowWidth() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX2, DspY)
nextLine2:
        Next 'ii

        If gGetPuzzl_GameMode = cQ16x16Diagonal Then
            dspGra.DrawLine(Pens.Black, gDispX1, gDispY1, gDispX2, gDispY2) ''11-1 MODE
            dspGra.DrawLine(Pens.Black, gDispX1, gDispY2, gDispX2, gDispY1)
        End If
        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
        DspX = NPinfo(1).ShowX()
        DspY = NPinfo(1).ShowY() - 2
        DspY2 = NPinfo(241).ShowY() + NPinfo(241).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        DspX = NPinfo(5).ShowX() - 1
        DspY = NPinfo(5).ShowY() - 2
        DspY2 = NPinfo(245).ShowY() + NPinfo(245).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(9).ShowX() - 1
        DspY = NPinfo(9).ShowY() - 2
        DspY2 = NPinfo(249).ShowY() + NPinfo(249).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(13).ShowX() - 1
        DspY = NPinfo(13).ShowY() - 2
        DspY2 = NPinfo(253).ShowY() + NPinfo(253).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(16).ShowX() + NPinfo(16).ShowWidth + 2
        DspY = NPinfo(16).ShowY() - 2
        DspY2 = NPinfo(256).ShowY() + NPinfo(256).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        DspX = NPinfo(1).ShowX() - 0
        DspY = NPinfo(1).ShowY() - 2
        DspX2 = NPinfo(16).ShowX() + NPinfo(16).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(65).ShowX() - 0
        DspY = NPinfo(65).ShowY() - 2
        DspX2 = NPinfo(80).ShowX() + NPinfo(80).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(129).ShowX() - 0
        DspY = NPinfo(129).ShowY() - 2
        DspX2 = NPinfo(144).ShowX() + NPinfo(144).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(193).ShowX() - 0
        DspY = NPinfo(193).ShowY() - 2
        DspX2 = NPinfo(208).ShowX() + NPinfo(208).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(241).ShowX() - 0
        DspY = NPinfo(241).ShowY() + NPinfo(241).ShowHeight + 2
        DspX2 = NPinfo(256).ShowX() + NPinfo(256).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)
        myPen.Dispose()

        dspGra.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the 25x25 grid into picQst.Image with blocks 5 cells wide, using NPinfo cells 1 to
    ''' 625. This layout has no diagonal branch.
    ''' </summary>
    Public Sub Disp25x25Line()
        Dim dspGra As Graphics = Graphics.FromImage(picQst.Image)
        'Line (25x25)-----
        Dim ii As Integer
        Dim DspX As Integer
        Dim DspY As Integer
        Dim DspY2 As Integer
        Dim DspX2 As Integer
        'Verticalc Line
        For ii = 2 To 25 'childNo(NO-CHILD)/9
            ' Columns 6, 11, 16 and 21 begin blocks. ii + 600 is the same column in row 25.
            If ii = 6 Or ii = 11 Or ii = 16 Or ii = 21 Then GoTo nextLine
            DspX = NPinfo(ii).ShowX()
            DspY = NPinfo(ii).ShowY() - 2
            DspY2 = NPinfo(ii + 600).ShowY() + NPinfo(ii + 600).ShowHeight() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX, DspY2)
nextLine:
        Next 'ii
        'Horizontal Line
        For ii = 26 To 601 Step 25 'childNo(NO-CHILD)/9
            ' ii runs 26, 51, ..., 601, the first cells of rows 2 to 25. Rows 6, 11, 16 and 21
            ' start at cells 126, 251, 376 and 501.
            If ii = 126 Or ii = 251 Or ii = 376 Or ii = 501 Then GoTo nextLine2
            DspX = NPinfo(ii).ShowX() - 0
            ' Unlike the 9x9 and 16x16 grids, horizontal lines here sit on the cell's top edge
            ' with no 2-pixel lift. The thick block-row lines below do the same.
            DspY = NPinfo(ii).ShowY() - 0
            DspX2 = NPinfo(ii + 24).ShowX() + NPinfo(ii + 24).ShowWidth() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX2, DspY)
nextLine2:
        Next 'ii

        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
        DspX = NPinfo(1).ShowX()
        DspY = NPinfo(1).ShowY() - 2
        DspY2 = NPinfo(601).ShowY() + NPinfo(601).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        ' Block boundaries at columns 6, 11, 16 and 21 run to cells 606, 611, 616 and 621 in row
        ' 25.
        DspX = NPinfo(6).ShowX() - 1
        DspY = NPinfo(6).ShowY() - 2
        DspY2 = NPinfo(606).ShowY() + NPinfo(606).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(11).ShowX() - 1
        DspY = NPinfo(11).ShowY() - 2
        DspY2 = NPinfo(611).ShowY() + NPinfo(611).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(16).ShowX() - 1
        DspY = NPinfo(16).ShowY() - 2
        DspY2 = NPinfo(616).ShowY() + NPinfo(616).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(21).ShowX() - 1
        DspY = NPinfo(21).ShowY() - 2
        DspY2 = NPinfo(621).ShowY() + NPinfo(621).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(25).ShowX() + NPinfo(25).ShowWidth + 2
        DspY = NPinfo(25).ShowY() - 2
        DspY2 = NPinfo(625).ShowY() + NPinfo(625).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        DspX = NPinfo(1).ShowX() - 0
        DspY = NPinfo(1).ShowY() - 2
        DspX2 = NPinfo(25).ShowX() + NPinfo(25).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        ' Rows 6, 11, 16 and 21 span cells 126-150, 251-275, 376-400 and 501-525. Each line ends 3
        ' pixels past the row's 25th cell.
        DspX = NPinfo(126).ShowX() - 0
        DspY = NPinfo(126).ShowY() - 0
        DspX2 = NPinfo(150).ShowX() + NPinfo(150).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(251).ShowX() - 0
        DspY = NPinfo(251).ShowY() - 0
        DspX2 = NPinfo(275).ShowX() + NPinfo(275).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(376).ShowX() - 0
        DspY = NPinfo(376).ShowY() - 0
        DspX2 = NPinfo(400).ShowX() + NPinfo(400).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(501).ShowX() - 0
        DspY = NPinfo(501).ShowY() - 0
        DspX2 = NPinfo(525).ShowX() + NPinfo(525).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(601).ShowX() - 0
        DspY = NPinfo(601).ShowY() + NPinfo(241).ShowHeight + 3
        DspX2 = NPinfo(625).ShowX() + NPinfo(625).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)


        myPen.Dispose()

        dspGra.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the same 25x25 grid as Disp25x25Line but into imgPuzz.
    ''' </summary>
    Public Sub Disp25x25LineN()
        Dim dspGra As Graphics = Graphics.FromImage(imgPuzz)
        'Line (25x25)-----
        Dim ii As Integer
        Dim DspX As Integer
        Dim DspY As Integer
        Dim DspY2 As Integer
        Dim DspX2 As Integer
        'Vertical Line
        For ii = 2 To 25 'childNo(NO-CHILD)/9
            If ii = 6 Or ii = 11 Or ii = 16 Or ii = 21 Then GoTo nextLine
            DspX = NPinfo(ii).ShowX()
            DspY = NPinfo(ii).ShowY() - 2
            DspY2 = NPinfo(ii + 600).ShowY() + NPinfo(ii + 600).ShowHeight() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX, DspY2)
nextLine:
        Next 'ii
        'Horizontal Line
        For ii = 26 To 601 Step 25 'childNo(NO-CHILD)/9
            If ii = 126 Or ii = 251 Or ii = 376 Or ii = 501 Then GoTo nextLine2
            DspX = NPinfo(ii).ShowX() - 0
            DspY = NPinfo(ii).ShowY() - 0
            DspX2 = NPinfo(ii + 24).ShowX() + NPinfo(ii + 24).ShowWidth() + 2
            dspGra.DrawLine(Pens.Black, DspX, DspY, DspX2, DspY)
nextLine2:
        Next 'ii

        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
        DspX = NPinfo(1).ShowX()
        DspY = NPinfo(1).ShowY() - 2
        DspY2 = NPinfo(601).ShowY() + NPinfo(601).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        DspX = NPinfo(6).ShowX() - 1
        DspY = NPinfo(6).ShowY() - 2
        DspY2 = NPinfo(606).ShowY() + NPinfo(606).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(11).ShowX() - 1
        DspY = NPinfo(11).ShowY() - 2
        DspY2 = NPinfo(611).ShowY() + NPinfo(611).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(16).ShowX() - 1
        DspY = NPinfo(16).ShowY() - 2
        DspY2 = NPinfo(616).ShowY() + NPinfo(616).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(21).ShowX() - 1
        DspY = NPinfo(21).ShowY() - 2
        DspY2 = NPinfo(621).ShowY() + NPinfo(621).ShowHeight() + 2
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)
        DspX = NPinfo(25).ShowX() + NPinfo(25).ShowWidth + 2
        DspY = NPinfo(25).ShowY() - 2
        DspY2 = NPinfo(625).ShowY() + NPinfo(625).ShowHeight() + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX, DspY2)

        DspX = NPinfo(1).ShowX() - 0
        DspY = NPinfo(1).ShowY() - 2
        DspX2 = NPinfo(25).ShowX() + NPinfo(25).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(126).ShowX() - 0
        DspY = NPinfo(126).ShowY() - 0
        DspX2 = NPinfo(150).ShowX() + NPinfo(150).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(251).ShowX() - 0
        DspY = NPinfo(251).ShowY() - 0
        DspX2 = NPinfo(275).ShowX() + NPinfo(275).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(376).ShowX() - 0
        DspY = NPinfo(376).ShowY() - 0
        DspX2 = NPinfo(400).ShowX() + NPinfo(400).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(501).ShowX() - 0
        DspY = NPinfo(501).ShowY() - 0
        DspX2 = NPinfo(525).ShowX() + NPinfo(525).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)

        DspX = NPinfo(601).ShowX() - 0
        DspY = NPinfo(601).ShowY() + NPinfo(241).ShowHeight + 3
        DspX2 = NPinfo(625).ShowX() + NPinfo(625).ShowWidth + 3
        dspGra.DrawLine(myPen, DspX, DspY, DspX2, DspY)


        myPen.Dispose()

        dspGra.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the image that ImageDataGet returns for intNo, centred in the cell whose top-left is
    ''' (DspX, DspY), onto picQst.Image at its own size. A value of 0 draws nothing.
    ''' </summary>
    Public Sub DrawNoQST16(ByVal intNo As Integer, _
                                ByVal DspX As Integer, _
                                ByVal DspY As Integer, _
                                ByVal intWidth As Integer, _
                                ByVal intHeight As Integer, _
                                ByVal BigorSmall As Boolean, _
                                ByVal colorOn As Boolean)

        If intNo = 0 Then Exit Sub
        Dim dspGra As Graphics '11-4
        Dim img As Image '11-4
        Dim wW, hH As Integer '11-4
        Dim xL, yT As Integer
        Dim wL, hT As Integer

        wW = 0 : hH = 0
        dspGra = Graphics.FromImage(picQst.Image)
        img = ImageDataGet(intNo, BigorSmall, colorOn)
        wW = img.Width
        hH = img.Height
        ' Sizes are multiplied by 10 and halved, which always gives a whole number. For a 30-wide
        ' cell and a 17-wide image, 150 - 85 = 65, and 65 / 10 = 6.5, floored to 6, so the image
        ' starts 6 pixels into the cell.
        xL = CInt(intWidth * 10 / 2)
        yT = CInt(intHeight * 10 / 2)
        wL = CInt(wW * 10 / 2)
        hT = CInt(hH * 10 / 2)
        ' Int floors toward negative infinity, so an image wider than the cell gets a negative
        ' offset. For example, (150 - 165) / 10 = -1.5 becomes -2.
        xL = CInt(Int((xL - wL) / 10) + DspX)
        yT = CInt(Int((yT - hT) / 10) + DspY)
        dspGra.DrawImage(img, xL, yT, wW, hH)
        dspGra.Dispose()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Draws two short red horizontal lines across a cell of imgPuzz, one at a third and one at two
    ''' thirds of its height. The insets depend on the game mode.
    ''' </summary>
    Public Sub DrawNoQSTEQU(ByVal DspX As Integer, ByVal DspY As Integer, _
                                    ByVal intWidth As Integer, _
                                    ByVal intHeight As Integer)
        Dim x1, x2 As Integer
        Dim yLarge As Integer
        Dim dspGra As Graphics
        Dim XwidthA As Integer
        Dim XwidthB As Integer
        Dim YHeightA As Integer
        x1 = 0 : x2 = 0
        yLarge = 0
        dspGra = Graphics.FromImage(imgPuzz)
        XwidthA = 0 : XwidthB = 0 : YHeightA = 0
        ' A mode not listed leaves all three adjustments at 0, so the lines use the plain 2-pixel
        ' inset.
        Select Case gGetPuzzl_GameMode()
            Case cQ9x9, cQ9x9Diagonal
                XwidthA = 2
                XwidthB = -5
                YHeightA = -2

            Case cQ16x16, cQ16x16Diagonal, cQ9x9Connect4, cQ9x9Connect5
                XwidthA = 1
                XwidthB = -5
                YHeightA = -2

            Case cQ25x25
                XwidthA = 1
                XwidthB = -5
                YHeightA = 0
        End Select

        ' Example for 9x9 with a 30x30 cell at (100, 50): the first line is at y = 60 and runs
        ' from x = 104 to x = 104 + 28 - 5 = 127.
        yLarge = CInt(Int(intHeight / 3) + DspY)
        x1 = DspX + 2 + XwidthA
        x2 = x1 + intWidth - 2 + XwidthB
        dspGra.DrawLine(Pens.Red, x1, yLarge, x2, yLarge)
        yLarge = CInt(Int(intHeight / 3) * 2 + DspY)
        dspGra.DrawLine(Pens.Red, x1, yLarge + YHeightA, x2, yLarge + YHeightA)
        dspGra.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Draws a red rectangle inset in the cell on imgPuzz. retChildMax 16 picks the 16x16 insets
    ''' and every other value the Else set. Example with 16: a 30x30 cell at (100, 50) gives a
    ''' rectangle at (101, 51), 28 wide and 25 high.
    ''' </summary>
    Public Sub DrawNoQSTRectangle(ByVal DspX As Integer, ByVal DspY As Integer, _
                                ByVal intWidth As Integer, _
                                ByVal intHeight As Integer)
        Dim dspGra As Graphics = Graphics.FromImage(imgPuzz)
        Dim YHeightAdjS As Integer = 0

        Dim XwidthAdjS As Integer = 0 '3-7
        Dim XwidthAdj, YHeightAdj As Integer
        XwidthAdj = 0 : YHeightAdj = 0
        If retChildMax() = 16 Then
            YHeightAdjS = 5
            XwidthAdjS = 2
            XwidthAdj = 1
            YHeightAdj = 1
        Else
            ' Every value other than 16 takes these insets. For example, a 30x30 cell at (100, 50)
            ' gives a rectangle at (102, 52), 25 wide and 26 high.
            YHeightAdj = 2
            YHeightAdjS = 4
            XwidthAdj = 2
            XwidthAdjS = 5
        End If
        dspGra.DrawRectangle(Pens.Red, DspX + XwidthAdj, DspY + YHeightAdj, _
                        intWidth - XwidthAdjS, intHeight - YHeightAdjS)
        dspGra.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Draws a red ellipse inside a cell of imgPuzz. Its bounding box is moved in by the D values
    ''' and shrunk by the E values chosen for the game mode.
    ''' </summary>
    Public Sub DrawNoQSTEllipse(ByVal DspX As Integer, ByVal DspY As Integer, _
                            ByVal intWidth As Integer, _
                            ByVal intHeight As Integer)
        Dim dspGra As Graphics = Graphics.FromImage(imgPuzz)

        Dim XwidthD As Integer = 0
        Dim XwidthE As Integer = 0
        Dim YHeightD As Integer = 0
        Dim YHeightE As Integer = 0
        ' Example for 9x9 with a 30x30 cell at (100, 50): the bounding box is at (103, 53), 24
        ' wide and 23 high. Any mode not listed leaves all four values at 0, so the ellipse fills
        ' the whole cell.
        Select Case gGetPuzzl_GameMode()
            Case cQ9x9, cQ9x9Diagonal
                XwidthD = 3
                XwidthE = 6
                YHeightD = 3
                YHeightE = 7


            Case cQ16x16, cQ16x16Diagonal, cQ9x9Connect4, cQ9x9Connect5
                XwidthD = 1
                XwidthE = 5
                YHeightD = 1
                YHeightE = 5

            Case cQ25x25
                XwidthD = 2
                XwidthE = 5
                YHeightD = 2
                YHeightE = 5
        End Select

        dspGra.DrawEllipse(Pens.Red, DspX + XwidthD, DspY + YHeightD, _
                                intWidth - XwidthE, intHeight - YHeightE)
        dspGra.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Draws the image for intNo into imgPuzz at its own size, as DrawNoQST16 does for
    ''' picQst.Image, but the placement within the cell comes from CenterDispCul. A value of 0 draws
    ''' nothing.
    ''' </summary>
    Public Sub DrawNoQST16N(ByVal intNo As Integer, _
                                ByVal DspX As Integer, _
                                 ByVal DspY As Integer, _
                                 ByVal intWidth As Integer, _
                                 ByVal intHeight As Integer, _
                                 ByVal BigorSmall As Boolean, _
                                 ByVal colorOn As Boolean)

        If intNo = 0 Then Exit Sub


        Dim Ws As Integer, Hs As Integer
        Dim dspGra As Graphics '11-4
        Dim img As Image '11-4
        Dim wo, ho As Integer '11-4
        wo = 0 : ho = 0
        dspGra = Graphics.FromImage(imgPuzz)
        img = ImageDataGet(intNo, BigorSmall, colorOn) '11-4
        wo = img.Width
        ho = img.Height
        ' CenterDispCul gets the cell and image sizes; Ws and Hs are then shifted by the cell
        ' origin to give the drawing position.
        CenterDispCul(Ws, Hs, intWidth, intHeight, wo, ho)
        Ws = Ws + DspX
        Hs = Hs + DspY
        dspGra.DrawImage(img, Ws, Hs, wo, ho)
        dspGra.Dispose()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Draws a red mark on the cell that gSuppTBL(childNo) describes, placed at that cell's
    ''' position plus the offsets gSuppDispX and gSuppDispY. MarkCheck 1 gives an ellipse and any
    ''' other value gives two horizontal lines.
    ''' </summary>
    Private Sub SuppWindowMark2(ByVal childNo As Integer)
        Dim dspGra As Graphics
        Dim Spx As Integer = gSuppTBL(childNo).ShowX + gSuppDispX
        Dim Spx2 As Integer
        Dim Spy As Integer = gSuppTBL(childNo).ShowY + gSuppDispY
        Dim wL As Integer = gSuppTBL(childNo).ShowWidth()
        Dim hT As Integer = gSuppTBL(childNo).ShowHeight()
        Dim mC As Integer = gSuppTBL(childNo).MarkCheck()
        Dim SpyA As Integer = 0
        Dim Spx2A As Integer = 0
        Dim Spy2A As Integer = 0
        ' CreateGraphics draws on the control's surface rather than into picQst.Image, so the mark
        ' is not kept in the bitmap and is lost when the control repaints.
        dspGra = picQst.CreateGraphics          '09-02-06
        ' Example: ShowX 10, gSuppDispX 200 and a 30x30 cell give Spx 210, so the ellipse is at
        ' (215, Spy + 2), 25 wide and 25 high.
        If mC = 1 Then
            Spx2A = Spx + 5
            wL = wL - 5
            hT = hT - 5
            Spy2A = Spy + 2
            dspGra.DrawEllipse(Pens.Red, Spx2A, Spy2A, wL, hT)
        Else
            ' With the same 30x30 cell, both lines run from x = 220 to x = 235, at Spy + 10 and
            ' then Spy + 20.
            SpyA = CInt(Int(hT / 3) + Spy)
            Spx2 = Spx + 10
            Spx2A = Spx + wL - 5

            dspGra.DrawLine(Pens.Red, Spx2, SpyA, Spx2A, SpyA)
            SpyA = CInt(Int(hT / 3) * 2 + Spy)
            dspGra.DrawLine(Pens.Red, Spx2, SpyA, Spx2A, SpyA)
        End If
        dspGra.Dispose()
        Exit Sub
    End Sub

End Class
