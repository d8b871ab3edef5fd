' Map-editing half of Form1: renders the tile map and its minimap from the iMap, iLayer1 and
' iLayer2 cell arrays, turns mouse positions into a map cell, and applies the selected tool to
' that cell. On each tick, Timer1_Tick copies the radio buttons and checkboxes into the
' bPen/bErase/bFill/bClip and bGround/bLayer1/bLayer2 flags and brushSize, and the mouse handlers
' read those flags to choose a tool. The mouse handlers store the hit cell in mapX/mapY, which the
' tool methods and the two event dialogs then read, so the coordinates are set before any tool
' runs. Each edit writes the cell value and the matching tileset array, then redraws the cell on
' bb and on that layer's 8-pixel minimap.
Option Strict On

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Threading
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Shown only while LoadDefaultTiles renders; its Maximum is set to 825 before each pass.
    ''' </summary>
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCoord As System.Windows.Forms.Label
    Friend WithEvents cGrid As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Brush-size buttons: Timer1_Tick maps b1..b6 to brushSize 1..6, which PenClick uses as the
    ''' side of the painted square.
    ''' </summary>
    Friend WithEvents b1 As System.Windows.Forms.RadioButton
    Friend WithEvents b2 As System.Windows.Forms.RadioButton
    Friend WithEvents b3 As System.Windows.Forms.RadioButton
    Friend WithEvents b4 As System.Windows.Forms.RadioButton
    Friend WithEvents b5 As System.Windows.Forms.RadioButton
    Friend WithEvents b6 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Timer1_Tick resets it to "Event Disengaged" on light gray whenever neither bLoadmap nor
    ''' bShowDialog is set.
    ''' </summary>
    Friend WithEvents lblEvent As System.Windows.Forms.Label
    ''' <summary>
    ''' The map cell last found under the mouse, with the column already shifted left by Offset /
    ''' szTile; left unchanged when the mouse is over no cell, and read by every tool and by both
    ''' event dialogs.
    ''' </summary>
    Dim mapX As Int32, mapY As Int32

#End Region

    '***************************************************************************************
    '* Draw Tileset To pbTiles or Map
    '***************************************************************************************
    Public Sub LoadDefaultTiles(ByVal num As Int32)

        ' Any exception in either case, such as CInt on a cell value that is not numeric or a tile
        ' number outside iTile, ends the render at that cell and shows a single message box.
        Try

            ' Counts drawn cells for the progress bar and is reset before each pass.
            Dim lc As Int32 = 0
            ' Any num other than 1 or 2 draws nothing.
            Select Case num
                Case 1

                    '-------------------------------------------------------------
                    '   1: (32) bmpTile to (32) bmpMap
                    '-------------------------------------------------------------

                    lUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(0, 0).num)).x, iTile(CInt(iMap(0, 0).num)).y, szTile, szTile), GraphicsUnit.Pixel)
                    ' lUse, rUse and eraser each receive the 32 x 32 tile that cell (0,0) uses,
                    ' read from bmpTiles at that tile's iTile position.
                    rUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(0, 0).num)).x, iTile(CInt(iMap(0, 0).num)).y, szTile, szTile), GraphicsUnit.Pixel)
                    eraser.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(0, 0).num)).x, iTile(CInt(iMap(0, 0).num)).y, szTile, szTile), GraphicsUnit.Pixel)

                    pb.Visible = True
                    ' Each pass draws 32 x 24 = 768 cells, so pb.Value runs from 0 to 767 and the
                    ' bar stops at about 93% of its 825 maximum.
                    pb.Maximum = 825

                    For y As Int32 = 0 To 23
                        For x As Int32 = 0 To 31

                            ' Cell (x, y) lands at (x * szTile, y * szTile); the source square is
                            ' read from bmplTileUse at the iTile position of the cell's tile
                            ' number.
                            bb.DrawImage(bmplTileUse, x * szTile, y * szTile, New Rectangle(iTile(CInt(iMap(x, y).num)).x, iTile(CInt(iMap(x, y).num)).y, szTile, szTile), GraphicsUnit.Pixel)

                            pb.Value = lc
                            lc += 1
                            ' DoEvents lets the bar repaint during the loop, but it also lets
                            ' mouse and timer handlers run between cells while the map is only
                            ' partly drawn.
                            Application.DoEvents()

                        Next
                    Next
                    pb.Visible = False
                    lc = 0
                    pb.Visible = True
                    pb.Maximum = 825

                    For y As Int32 = 0 To 23
                        For x As Int32 = 0 To 31

                            ' Minimap pass: each cell takes 8 x 8 pixels, so the 32 x 24 map
                            ' covers 256 x 192 pixels of bMM; this overload copies the tile's
                            ' top-left 8 x 8 pixels unscaled rather than shrinking the whole tile.
                            bMM.DrawImage(bmplTileUse, x * 8, y * 8, New Rectangle(iTile(CInt(iMap(x, y).num)).x, iTile(CInt(iMap(x, y).num)).y, 8, 8), GraphicsUnit.Pixel)

                            pb.Value = lc
                            lc += 1
                            Application.DoEvents()

                        Next
                    Next
                    pb.Visible = False

                ' Passes run in the order ground (iMap), iLayer1, iLayer2, all onto bb, so at each
                ' cell a later layer is drawn over the earlier ones; the last pass fills only the
                ' ground minimap bMM.
                Case 2

                    '-------------------------------------------------------------
                    '   2: (32) bmpTile to (32) bmpMap (Layered)
                    '-------------------------------------------------------------

                    lUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(0, 0).num)).x, iTile(CInt(iMap(0, 0).num)).y, szTile, szTile), GraphicsUnit.Pixel)
                    rUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(0, 0).num)).x, iTile(CInt(iMap(0, 0).num)).y, szTile, szTile), GraphicsUnit.Pixel)
                    eraser.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(0, 0).num)).x, iTile(CInt(iMap(0, 0).num)).y, szTile, szTile), GraphicsUnit.Pixel)

                    pb.Visible = True
                    pb.Maximum = 825

                    For y As Int32 = 0 To 23
                        For x As Int32 = 0 To 31

                            ' Each cell first copies its 32 x 32 tile from bmpTiles into lUse at
                            ' (0,0), then draws from bmplTileUse at that tile's iTile position
                            ' onto bb.
                            lUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(x, y).num)).x, iTile(CInt(iMap(x, y).num)).y, 32, 32), GraphicsUnit.Pixel)

                            bb.DrawImage(bmplTileUse, x * szTile, y * szTile, New Rectangle(iTile(CInt(iMap(x, y).num)).x, iTile(CInt(iMap(x, y).num)).y, szTile, szTile), GraphicsUnit.Pixel)

                            pb.Value = lc
                            lc += 1
                            Application.DoEvents()

                        Next
                    Next

                    pb.Visible = False
                    lc = 0
                    pb.Visible = True
                    pb.Maximum = 825

                    For y As Int32 = 0 To 23
                        For x As Int32 = 0 To 31

                            ' Same per-cell steps as the ground pass, with tile numbers taken from
                            ' iLayer1.
                            lUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iLayer1(x, y).num)).x, iTile(CInt(iLayer1(x, y).num)).y, 32, 32), GraphicsUnit.Pixel)

                            bb.DrawImage(bmplTileUse, x * szTile, y * szTile, New Rectangle(iTile(CInt(iLayer1(x, y).num)).x, iTile(CInt(iLayer1(x, y).num)).y, szTile, szTile), GraphicsUnit.Pixel)

                            pb.Value = lc
                            lc += 1
                            Application.DoEvents()

                        Next
                    Next

                    pb.Visible = False
                    lc = 0
                    pb.Visible = True
                    pb.Maximum = 825

                    For y As Int32 = 0 To 23
                        For x As Int32 = 0 To 31

                            ' Same steps with iLayer2's tile numbers; as the last bb pass it ends
                            ' up on top.
                            lUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iLayer2(x, y).num)).x, iTile(CInt(iLayer2(x, y).num)).y, 32, 32), GraphicsUnit.Pixel)

                            bb.DrawImage(bmplTileUse, x * szTile, y * szTile, New Rectangle(iTile(CInt(iLayer2(x, y).num)).x, iTile(CInt(iLayer2(x, y).num)).y, szTile, szTile), GraphicsUnit.Pixel)

                            pb.Value = lc
                            lc += 1
                            Application.DoEvents()

                        Next
                    Next

                    pb.Visible = False
                    lc = 0
                    pb.Visible = True
                    pb.Maximum = 825

                    For y As Int32 = 0 To 23
                        For x As Int32 = 0 To 31

                            lUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(CInt(iMap(x, y).num)).x, iTile(CInt(iMap(x, y).num)).y, 32, 32), GraphicsUnit.Pixel)

                            ' Only the ground layer reaches a minimap here; bMM1 and bMM2 are not
                            ' touched by this routine.
                            bMM.DrawImage(bmplTileUse, x * 8, y * 8, New Rectangle(iTile(CInt(iMap(x, y).num)).x, iTile(CInt(iMap(x, y).num)).y, 8, 8), GraphicsUnit.Pixel)

                            pb.Value = lc
                            lc += 1

                            Application.DoEvents()

                        Next
                    Next
                    pb.Visible = False

            End Select

        Catch ex As Exception
            MsgBox("Failed to render tiles")
        End Try

    End Sub

    '***************************************************************************************
    ' Form1 - Paint // draw
    '***************************************************************************************
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Painting only raises bDirty; this handler draws nothing itself.
        bDirty = True
    End Sub

    '***************************************************************************************
    ' Set mapCoordinate // update label
    '***************************************************************************************
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        Dim offsetX As Int32

        'reset offsetX
        offsetX = CInt(Offset / szTile)

        'color current // tile cursor
        Dim pColor As Pen

        'set coord (Map GUI)
        Dim i As Int32
        ' Scans 1025 iMap_Info entries (0 to 1024 inclusive) and acts on each entry whose square
        ' strictly contains the mouse; because the tests use > and <, a pixel on any cell boundary
        ' matches no entry and mapX/mapY keep their previous values.
        For i = 0 To 1024

            ' Example: with szTile 32 and Offset 64, an entry at x = 160 gives mapX = CInt(160 /
            ' 32 - 64 / 32) = 3, while mapY is just y / szTile rounded by CInt.
            If e.X > iMap_Info(i).x AndAlso e.X < iMap_Info(i).x + szTile AndAlso e.Y > iMap_Info(i).y AndAlso e.Y < iMap_Info(i).y + szTile Then

                'set coordinates
                mapX = CInt(iMap_Info(i).x / szTile - Offset / szTile)
                mapY = CInt(iMap_Info(i).y / szTile)

                'Ground
                If bPen Then PenClick(e)
                ' Tools run inside the loop, right after mapX/mapY are set; on a move PenClick,
                ' ClipClick and EraserClick act only while a button is held because they test
                ' e.Button, and fill is left to MouseDown.
                If bClip Then ClipClick(e)
                If bErase Then EraserClick(e)

            End If
        Next i

        'Flag Map as dirty
        If bLoading = False Then
            ' Every mouse move outside loading marks the map dirty, whether or not a tool changed
            ' anything.
            bMapDirty = True
        End If

        'Update Label coordinate ( x , y )
        lblCoord.Text = "( " & mapX & " , " & mapY & " )"

        'draw tile cursor
        If bLoadmap Or bShowDialog Then
            ' Blue marks the event-placement modes; in those modes Timer1_Tick turns every tool
            ' off, so a click opens a dialog instead of editing.
            pColor = Pens.Blue
        Else
            pColor = Pens.Red
        End If

        ' Adding offsetX turns the map column back into a screen column for the cursor.
        g.DrawRectangle(pColor, ((mapX + offsetX) * szTile), (mapY * szTile), szTile, szTile)

    End Sub

    '***************************************************************************************
    ' Set mapCoordinate // update label
    '***************************************************************************************
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        Dim offsetX As Int32

        'reset offsetX
        offsetX = CInt(Offset / szTile)

        'set coord (Map GUI)
        Dim i As Int32
        ' Same hit test and coordinate math as Form1_MouseMove; a press can also open an event
        ' dialog and run FillClick.
        For i = 0 To 1024

            If e.X > iMap_Info(i).x AndAlso e.X < iMap_Info(i).x + szTile AndAlso e.Y > iMap_Info(i).y AndAlso e.Y < iMap_Info(i).y + szTile Then

                'set coordinates
                mapX = CInt(iMap_Info(i).x / szTile - Offset / szTile)
                mapY = CInt(iMap_Info(i).y / szTile)

                'do events
                If bLoadmap Then Event_Loadmap()
                ' Each matching cell opens a new dialog window, so every click in event mode
                ' creates another window.
                If bShowDialog Then Event_ShowDialog()

                'Ground
                If bPen Then PenClick(e)
                If bClip Then ClipClick(e)
                If bErase Then EraserClick(e)
                ' Fill runs only on a press and never on a move, so dragging does not repeat the
                ' flood fill.
                If bFill Then FillClick(e)

            End If
        Next i

        'Flag Map as dirty
        If bLoading = False Then
            bMapDirty = True
        End If

        'Update Label coordinate ( x , y )
        lblCoord.Text = "( " & mapX & " , " & mapY & " )"

        'draw tile cursor offset
        g.DrawRectangle(Pens.Red, ((mapX + offsetX) * szTile), (mapY * szTile), szTile, szTile)

    End Sub

#Region "Misc"
    '***************************************************************************************
    ' Load Map
    '***************************************************************************************
    Public Sub Event_Loadmap()
        ' Show opens the dialog without blocking, so Form1_MouseDown carries on at once; the tile
        ' fields are filled after the window appears, from the mapX/mapY just set by the click.
        Dim f As New dlgLoadMap()
        f.Show()
        f.Focus()
        f.tTileX.Text = CStr(mapX)
        f.tTileY.Text = CStr(mapY)
    End Sub

    '***************************************************************************************
    ' Show Dialog
    '***************************************************************************************
    Public Sub Event_ShowDialog()
        ' Same pattern as Event_Loadmap, applied to dlgShowDialog.
        Dim f As New dlgShowDialog()
        f.Show()
        f.Focus()
        f.tTileX.Text = CStr(mapX)
        f.tTileY.Text = CStr(mapY)
    End Sub

    '***************************************************************************************
    ' Clip Region
    '***************************************************************************************
    Private Sub ClipClick(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Only the left button marks a clip. The flag always goes on the ground array iMap
        ' whatever layer is selected, and the outline is a red 30 x 30 square inset 1 pixel inside
        ' a 32-pixel cell on bb, with no minimap change.
        Try

            'left-click change item
            If e.Button = Windows.Forms.MouseButtons.Left Then

                'change
                iMap(mapX, mapY).clip = True

                'modify bmpMM
                bb.DrawRectangle(Pens.Red, (mapX * 32) + 1, (mapY * 32) + 1, 30, 30)

            End If

        Catch ex As Exception
            MsgBox("Failed to draw clip region")
        End Try
    End Sub

    '***************************************************************************************
    ' Eraser
    '***************************************************************************************
    Private Sub EraserClick(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Left and right buttons run identical code: for each checked layer button the cell value
        ' becomes "00000" and the current tileset index is recorded. Then bmpEraser's top-left
        ' szTile square covers the cell on bb, and its 32 x 32 is shrunk into that layer's 8 x 8
        ' minimap cell on bMM, bMM1 or bMM2.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            ' The radio buttons are read directly, not the bGround/bLayer1/bLayer2 flags that
            ' Timer1_Tick copies from them, so the eraser follows the buttons even before the next
            ' tick.
            If rG.Checked = True Then
                'set bitmap data to nothing
                iMap(mapX, mapY).num = "00000"
                iMapTileset(mapX, mapY) = cbTileset.SelectedIndex
                'adjust bmp w/ bmp eraser
                bb.DrawImage(bmpEraser, (mapX * szTile), (mapY * szTile), New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
                'Update bmpMM (minimapView) 
                bMM.DrawImage(bmpEraser, New Rectangle((mapX * 8), (mapY * 8), 8, 8), New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
            End If

            If r1.Checked = True Then
                iLayer1(mapX, mapY).num = "00000"
                iMapTileset1(mapX, mapY) = cbTileset.SelectedIndex
                bb.DrawImage(bmpEraser, (mapX * szTile), (mapY * szTile), New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
                bMM1.DrawImage(bmpEraser, New Rectangle((mapX * 8), (mapY * 8), 8, 8), New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
            End If

            'modify bmpMM
            If r2.Checked = True Then
                'set bitmap data to nothing
                iLayer2(mapX, mapY).num = "00000"
                iMapTileset2(mapX, mapY) = cbTileset.SelectedIndex
                'adjust bmp w/ bmp eraser
                bb.DrawImage(bmpEraser, (mapX * szTile), (mapY * szTile), New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
                'Update bmpMM (minimapView) 
                bMM2.DrawImage(bmpEraser, New Rectangle((mapX * 8), (mapY * 8), 8, 8), New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
            End If

        End If

        'right click to erase grounds
        If e.Button = System.Windows.Forms.MouseButtons.Right Then


            If rG.Checked = True Then
                'set bitmap data to nothing
                iMap(mapX, mapY).num = "00000"
                iMapTileset(mapX, mapY) = cbTileset.SelectedIndex
                'adjust bmp w/ bmp eraser
                bb.DrawImage(bmpEraser, (mapX * szTile), (mapY * szTile), New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
                'Update bmpMM (minimapView) 
                bMM.DrawImage(bmpEraser, New Rectangle((mapX * 8), (mapY * 8), 8, 8), New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
            End If

            If r1.Checked = True Then
                iLayer1(mapX, mapY).num = "00000"
                iMapTileset1(mapX, mapY) = cbTileset.SelectedIndex
                bb.DrawImage(bmpEraser, (mapX * szTile), (mapY * szTile), New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
                bMM1.DrawImage(bmpEraser, New Rectangle((mapX * 8), (mapY * 8), 8, 8), New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
            End If

            'modify bmpMM
            If r2.Checked = True Then
                'set bitmap data to nothing
                iLayer2(mapX, mapY).num = "00000"
                iMapTileset2(mapX, mapY) = cbTileset.SelectedIndex
                'adjust bmp w/ bmp eraser
                bb.DrawImage(bmpEraser, (mapX * szTile), (mapY * szTile), New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
                'Update bmpMM (minimapView) 
                bMM2.DrawImage(bmpEraser, New Rectangle((mapX * 8), (mapY * 8), 8, 8), New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
            End If

        End If

    End Sub

    '***************************************************************************************
    ' Pen
    '***************************************************************************************
    Private Sub PenClick(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The left button paints the left tile, the right button the right tile, over a
        ' brushSize square from the cell, clipped to the 32 x 24 map.
        If e.Button <> Windows.Forms.MouseButtons.Left AndAlso e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        ' Example: mapX 30, mapY 22 and brushSize 4 paint x 30..31 and y 22..23, four cells
        ' instead of sixteen; only the upper bounds are clamped, so mapX and mapY must be
        ' nonnegative.
        For x As Int32 = mapX To Math.Min(mapX + brushSize - 1, 31)
            For y As Int32 = mapY To Math.Min(mapY + brushSize - 1, 23)
                PenTile(x, y, e)
            Next
        Next

    End Sub

    '***************************************************************************************
    ' Fill
    '***************************************************************************************
    Private Sub FillClick(ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button <> Windows.Forms.MouseButtons.Left AndAlso e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        ' PenTile writes through PenLayer into this same array, so painted cells stop equalling
        ' sOld as the fill spreads.
        Dim layer(,) As Map_Info = PenLayer()
        Dim sOld As String = layer(mapX, mapY).num
        'region already holds the chosen tile
        If sOld = PenNum(e) Then Exit Sub

        ' Every cell joined side by side to the clicked one through cells of its value is
        ' marked once and painted as the pen does.
        Dim cells(31, 23) As FillInfo
        ' One visited flag per map cell (indices 0..31 by 0..23), so no cell is painted twice; an
        ' explicit stack replaces recursion, brushSize is ignored, and diagonal neighbours are not
        ' joined.
        Dim todo As New Stack(Of Point)
        todo.Push(New Point(mapX, mapY))
        While todo.Count > 0
            Dim p As Point = todo.Pop()
            ' Bounds are checked when a point is popped, not when it is pushed, so neighbours off
            ' the map are pushed and then dropped.
            If p.X >= 0 AndAlso p.X <= 31 AndAlso p.Y >= 0 AndAlso p.Y <= 23 AndAlso Not cells(p.X, p.Y).bFill AndAlso layer(p.X, p.Y).num = sOld Then
                cells(p.X, p.Y).bFill = True
                PenTile(p.X, p.Y, e)
                todo.Push(New Point(p.X + 1, p.Y))
                todo.Push(New Point(p.X - 1, p.Y))
                todo.Push(New Point(p.X, p.Y + 1))
                todo.Push(New Point(p.X, p.Y - 1))
            End If
        End While

    End Sub

    ' The chosen layer's cells, as bGround / bLayer1 / bLayer2 name it.
    Private Function PenLayer() As Map_Info(,)
        ' bLayer1 wins over bLayer2, and with neither set the ground array is returned whatever
        ' bGround holds; callers receive the array itself, so writes through the result change
        ' that field's cells.
        If bLayer1 Then Return iLayer1
        If bLayer2 Then Return iLayer2
        Return iMap
    End Function

    ' The value a tool stores: the tile's 5-digit number, or the "A" label of a picked animation.
    Private Function PenNum(ByVal e As System.Windows.Forms.MouseEventArgs) As String
        ' The right button uses rnum and every other button uses lnum; both pass through ResizeStr
        ' before being stored or compared.
        If e.Button = Windows.Forms.MouseButtons.Right Then Return ResizeStr(rnum.Text)
        Return ResizeStr(lnum.Text)
    End Function

    Private Sub PenTile(ByVal x As Int32, ByVal y As Int32, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The bitmap follows the same button choice as PenNum: bmprTileuse for the right button,
        ' bmplTileUse otherwise.
        Dim bmpUse As Bitmap = bmplTileUse
        If e.Button = Windows.Forms.MouseButtons.Right Then bmpUse = bmprTileuse

        'set bitmap data and tileset of the chosen layer
        PenLayer()(x, y).num = PenNum(e)
        ' The tileset array and the minimap are chosen in PenLayer's order: bLayer1, then bLayer2,
        ' otherwise ground with bMM.
        Dim mm As Graphics = bMM
        If bLayer1 Then
            iMapTileset1(x, y) = cbTileset.SelectedIndex
            mm = bMM1
        ElseIf bLayer2 Then
            iMapTileset2(x, y) = cbTileset.SelectedIndex
            mm = bMM2
        Else
            iMapTileset(x, y) = cbTileset.SelectedIndex
        End If

        'draw the tile on the map and on that layer's minimap
        bb.DrawImage(bmpUse, (x * szTile), (y * szTile), New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        ' The bb draw copies bmpUse's top-left szTile square unscaled; the minimap draw shrinks
        ' its top-left 32 x 32 to 8 x 8, a factor of 4.
        mm.DrawImage(bmpUse, New Rectangle((x * 8), (y * 8), 8, 8), New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)

    End Sub

    '****************************************************************************************************
    ' Timer1
    '   use timer to update selections
    '****************************************************************************************************
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        '****************************************************************
        ' Tool Options
        '****************************************************************
        'Tool Options - Ground Layer
        If rG.Checked = True Then
            ' The layer flags are rewritten from the buttons on each tick; with none checked they
            ' keep their last values, and with several checked the later test wins.
            bGround = True
            bLayer1 = False
            bLayer2 = False
        End If

        If r1.Checked = True Then
            bGround = False
            bLayer1 = True
            bLayer2 = False
        End If

        If r2.Checked = True Then
            bGround = False
            bLayer1 = False
            bLayer2 = True
        End If

        'Tool Options - Tool Pen/ToolEraser/ Fill
        ' allow one only
        If toolPen.Checked = True Then
            ' The tool flags follow the same pattern; toolClip is tested last, so it overrides the
            ' others.
            bPen = True
            bErase = False
            bFill = False
            bClip = False
        End If
        If toolEraser.Checked = True Then
            bPen = False
            bErase = True
            bFill = False
            bClip = False
        End If
        If toolFill.Checked = True Then
            bFill = True
            bPen = False
            bErase = False
            bClip = False
        End If
        If toolClip.Checked = True Then
            bFill = False
            bPen = False
            bErase = False
            bClip = True
        End If

        'If bLoadmap/bLoadDialog Then Tool options will not be modified
        If bLoadmap = True Then
            ' These checks run after the tool checks, so an event mode switches every tool off on
            ' each tick whatever tool button is checked, and the mouse handlers then only update
            ' coordinates and open dialogs.
            bFill = False
            bPen = False
            bErase = False
            bClip = False
        End If
        If bShowDialog = True Then
            bFill = False
            bPen = False
            bErase = False
            bClip = False
        End If

        'reset lblEvent if no events are running
        If bLoadmap = False AndAlso bShowDialog = False Then
            ' Only reset here; nothing in this code sets another text.
            lblEvent.Text = "Event Disengaged"
            lblEvent.BackColor = System.Drawing.Color.LightGray
        End If

        'Grid Options - Display
        If cGrid.Checked = True Then
            ' bGrid simply mirrors the checkbox on each tick.
            bGrid = True
        Else
            bGrid = False
        End If

        'radio Buttons determine the brush size
        If b1.Checked Then brushSize = 1
        ' Only b1..b6 set brushSize; with none checked it keeps its previous value.
        If b2.Checked Then brushSize = 2
        If b3.Checked Then brushSize = 3
        If b4.Checked Then brushSize = 4
        If b5.Checked Then brushSize = 5
        If b6.Checked Then brushSize = 6

        '****************************************************************
        ' Misc.
        '****************************************************************

        DrawMapGrid()

        ' If Flagged draw map again
        If bMapRefresh = False Then
            ' Each tick ends with DrawMapGrid, then Flip, unless bMapRefresh asks for RefreshMap
            ' instead.
            Flip()
        Else
            RefreshMap()
        End If

    End Sub

    '***************************************************************************************
    ' REFRESH Graphic 
    '***************************************************************************************
    Private Sub pTiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTiles.Click
        ' Clicking the tile picker only raises bDirty, as Form1_Paint does.
        bDirty = True
    End Sub
#End Region

End Class
