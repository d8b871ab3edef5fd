' Drives a tile-map editor window. The Load handler sizes the panels, picks the on-screen cell
' size, loads the toolbar images and the chosen tileset with its transparent twin, and builds the
' backbuffer bitmaps and their Graphics objects. It then enters MainLoop, which calls Flip to push
' to the screen whatever the shared Map flags mark as dirty. Mouse and scroll handlers on the
' tileset panel update cached offsets, the cursor position and the selected tiles, and raise
' Map.bDirty or Map.bTileDirty; Flip redraws the affected surfaces and clears those flags. Because
' Load never returns while the loop runs, closing the form ends the process with End.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draw origin of the tileset inside the tile backbuffer; the scroll handlers set these to the
    ''' negated scroll bar values, so scrolling right by 64 draws the tileset at x = -64.
    ''' </summary>
    Private tX, tY As Single
    ''' <summary>
    ''' Centre of the highlighted 32-pixel tile in pTiles client coordinates; Flash subtracts 16 to
    ''' get the rectangle's top-left corner.
    ''' </summary>
    Private mX, mY As Integer
    ''' <summary>
    ''' Colour phase of the cursor, cycling 0 to 9 in Flash.
    ''' </summary>
    Private tFlash As Integer
    ''' <summary>
    ''' Scroll bar values cached for the mouse hit tests, which add them to the pointer position to
    ''' get tileset pixel coordinates.
    ''' </summary>
    Private vS, hS As Integer

    Public bmpGrid As Bitmap
    Public bbGrid As Graphics
    ''' <summary>
    ''' Size in pixels of one map cell on screen (22 or 32), while tileset tiles stay 32 pixels;
    ''' FindTileMapDim and DrawMapGrid space the 32 x 24 grid with it.
    ''' </summary>
    Public szTile As Integer
    ''' <summary>
    ''' Animation frame shown by Flip, stepping 0, 1, 2, 3 and back to 0 once per call.
    ''' </summary>
    Public aFrame As Integer

    Public ed As Editor


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'resize pTiles according to size of form
        mX = 16 : mY = 16

        Map.lSelected = 0
        Map.rSelected = 0
        vS = VScrollBar1.Value
        hS = HScrollBar1.Value
        ' The tile tab takes the form height minus 256 and minus the second tab; for example, a
        ' 774-high form with a 200-high TabControl2 gives 318, leaving pTiles 218 high and the
        ' horizontal bar just under it.
        TabControl1.Height = Me.Height - 256 - TabControl2.Height
        pTiles.Height = TabControl1.Height - 100
        HScrollBar1.Top = pTiles.Top + pTiles.Height
        VScrollBar1.Height = TabControl1.Height - 100

        'set default tile size to 32, but if set (by user) to 1024 x 768, set to 22
        If Me.Width = 1030 AndAlso Me.Height = 774 Then
            'fix window for 1024 x 768
            '   set tilesize to 22 for fit
            szTile = 22
        Else
            ' At 22 pixels the 32 x 24 map grid spans 704 x 528 instead of the full 1024 x 768.
            szTile = 32
        End If

        'create editor instance
        ed = New Editor

        ' Initialise our test script - this is just for debugging purposes prior to implementing a script manager
        Map.TransmuteScript = "<Transmute>" & vbCrLf & "</Transmute>"

        ' The order matters: Initialize reads cbTileset.SelectedIndex, so the tileset list must be
        ' filled first, and the animation list must be loaded before it is shown.
        LoadTilesetList()
        Initialize()
        Map.LoadAnimLst()
        DisplayAnimList()

        ' MainLoop only returns on an exception, so this call has to stay last in the handler.
        MainLoop()

    End Sub

    Sub DisplayAnimList()
        cbAnimList.Items.Clear()
        ' The bound is inclusive, so AnimTot is the last index, not a count; selecting index 0
        ' below needs AnimTot to be at least 0 so that one item exists.
        For i = 0 To Map.AnimTot
            cbAnimList.Items.Add(Map.AnimList(i).num)
        Next
        cbAnimList.SelectedIndex = 0
    End Sub

    Sub Initialize()
        'load toolbar images
        toolPen.Image = Image.FromFile(Application.StartupPath & "/GFX/pen.jpg")
        toolFill.Image = Image.FromFile(Application.StartupPath & "/GFX/fill.jpg")
        toolEraser.Image = Image.FromFile(Application.StartupPath & "/GFX/eraser.jpg")
        toolClip.Image = Image.FromFile(Application.StartupPath & "/GFX/exit.jpg")

        rG.Image = Image.FromFile(Application.StartupPath & "/GFX/ground.jpg")
        r1.Image = Image.FromFile(Application.StartupPath & "/GFX/detail.jpg")
        r2.Image = Image.FromFile(Application.StartupPath & "/GFX/layer1.jpg")

        ' The tileset is chosen by the combo's selected index, which must already point at a valid
        ' Map.Tileset entry.
        Dim TilesetName As String = Map.Tileset(cbTileset.SelectedIndex).Filename                                                   'Set the Tileset Filename
        ' Drops the last four characters (the extension) and appends -t.png, so grass.png becomes
        ' grass-t.png; this is the variant used for the detail and upper layers.
        Dim TilesetNameT As String = Mid(Map.Tileset(cbTileset.SelectedIndex).Filename, 1, Len(Map.Tileset(cbTileset.SelectedIndex).Filename) - 4) & "-t.png" 'Sets the File extension to be added to the Tilename of a transparent Tileset

        Map.bmpTiles = Image.FromFile(Application.StartupPath & "/GFX/" & TilesetName)                                                 'Set the Tileset Image
        Map.bmpTilesT = Image.FromFile(Application.StartupPath & "/GFX/" & TilesetNameT)                                               'Set the Tileset_t Image

        'init bitmaps
        Map.bmpMiniMap = New Bitmap(256, 192)
        Map.bmpMiniMap1 = New Bitmap(256, 192)
        Map.bmpMiniMap2 = New Bitmap(256, 192)
        ' Map backbuffers are 100 pixels larger than the view in each direction, while Flip copies
        ' only their top-left 1024 x 768 to the form.
        Map.bmpBB = New Bitmap(1124, 868)
        Map.bmpLayer1 = New Bitmap(1124, 868)
        Map.bmpLayer2 = New Bitmap(1124, 868)
        ' Holds the scrolled tileset before Flip copies it to pTiles.
        Map.bmpBB_Tile = New Bitmap(1280, 1024)
        bmpGrid = New Bitmap(1024, 768)
        bbGrid = Graphics.FromImage(bmpGrid)
        ' The 32 x 32 bitmaps hold single tiles: the left and right pen previews, the eraser, the
        ' four animation frames and the frame being played.
        Map.bmplTileUse = New Bitmap(32, 32)
        Map.bmprTileuse = New Bitmap(32, 32)
        Map.bmpEraser = New Bitmap(32, 32)
        Map.bmpBTile = New Bitmap(32, 32)
        Map.BTile = Graphics.FromImage(Map.bmpBTile)
        Map.bmpF1 = New Bitmap(32, 32)
        Map.bmpF2 = New Bitmap(32, 32)
        Map.bmpF3 = New Bitmap(32, 32)
        Map.bmpF4 = New Bitmap(32, 32)
        Map.bmpAnim = New Bitmap(32, 32)
        Map.bbf1 = Graphics.FromImage(Map.bmpF1)
        Map.bbf2 = Graphics.FromImage(Map.bmpF2)
        Map.bbf3 = Graphics.FromImage(Map.bmpF3)
        Map.bbf4 = Graphics.FromImage(Map.bmpF4)
        Map.bbA = Graphics.FromImage(Map.bmpAnim)
        Map.bb = Graphics.FromImage(Map.bmpBB)
        Map.bb1 = Graphics.FromImage(Map.bmpLayer1)
        Map.bb2 = Graphics.FromImage(Map.bmpLayer2)
        Map.bb_Tile = Graphics.FromImage(Map.bmpBB_Tile)
        Map.lUse = Graphics.FromImage(Map.bmplTileUse)
        Map.rUse = Graphics.FromImage(Map.bmprTileuse)
        Map.eraser = Graphics.FromImage(Map.bmpEraser)
        Map.bMM = Graphics.FromImage(Map.bmpMiniMap)
        Map.bMM1 = Graphics.FromImage(Map.bmpMiniMap1)
        Map.bMM2 = Graphics.FromImage(Map.bmpMiniMap2)

        'init graphics
        Map.g = Me.CreateGraphics
        Map.gTiles = pTiles.CreateGraphics
        Map.gMiniMap = pMiniMap.CreateGraphics
        Map.gSel = pSel.CreateGraphics
        Map.gSel_R = pSel_R.CreateGraphics
        Map.F1 = pFrame1.CreateGraphics
        Map.F2 = pFrame2.CreateGraphics
        Map.F3 = pFrame3.CreateGraphics
        Map.F4 = pFrame4.CreateGraphics
        Map.Anim = pAnim.CreateGraphics

        Map.bDirty = True
        ' Needs bmpTiles loaded and szTile set above, because it sizes the tile table from the
        ' image and places map cells by szTile.
        FindTileMapDim()
        LoadDefaultMap()
        LoadDefaultTiles(1)
        Map.bLoading = False

    End Sub

    Sub Flip()
        'init variables
        Dim dest As New Rectangle(0 + Map.Offset, 0, 1024, 768) 'dest rectangle for bmpBB
        Dim src As New Rectangle(0, 0, 1024, 768) 'source rectangle for bmpBB
        'select frame for animations
        aFrame += 1
        If aFrame > 3 Then aFrame = 0
        'Render Tileset
        Map.bb_Tile.Clear(Color.Black)
        ' Only the top-left 1024 x 1024 pixels of the tileset are copied, placed at the scroll
        ' origin tX, tY.
        Map.bb_Tile.DrawImage(Map.bmpTiles, New Rectangle(tX, tY, 1024, 1024), New Rectangle(0, 0, 1024, 1024), GraphicsUnit.Pixel)
        Select Case aFrame
            ' The current frame is drawn onto the animation buffer before that buffer is shown in
            ' pAnim, so the preview advances one frame per Flip.
            Case 0 : Map.bbA.DrawImage(Map.bmpF1, 0, 0)
            Case 1 : Map.bbA.DrawImage(Map.bmpF2, 0, 0)
            Case 2 : Map.bbA.DrawImage(Map.bmpF3, 0, 0)
            Case 3 : Map.bbA.DrawImage(Map.bmpF4, 0, 0)
        End Select
        Map.Anim.DrawImage(Map.bmpAnim, 0, 0)

        ' The tileset panel is recopied when either flag is set; the copy also wipes the old
        ' cursor rectangle, which Flash then redraws at the new spot.
        If Map.bDirty Or Map.bTileDirty Then
            'Tile from image map (map scroll), which already holds the tileset shifted by tX, tY
            Map.gTiles.DrawImage(Map.bmpBB_Tile, New Rectangle(0, 0, 1024, 1024), New Rectangle(0, 0, 1024, 1024), GraphicsUnit.Pixel)
            Map.bTileDirty = False
        End If

        'Flash Cursor
        Flash()
        ' bDirty is tested for the tile panel above, so it may only be cleared here, after both
        ' uses.
        If Map.bDirty Then
            'Draw Selected Tile Rect
            Map.gSel.DrawImage(Map.bmpTiles, New Rectangle(0, 0, 64, 64), New Rectangle(Map.iTile(Map.lSelected).x, Map.iTile(Map.lSelected).y, 32, 32), GraphicsUnit.Pixel)
            Map.gSel_R.DrawImage(Map.bmpTiles, New Rectangle(0, 0, 64, 64), New Rectangle(Map.iTile(Map.rSelected).x, Map.iTile(Map.rSelected).y, 32, 32), GraphicsUnit.Pixel)
            Map.bDirty = False
        End If

        'draw map
        If Map.bMapDirty Then
            'erase map
            If Map.bGrid Then Map.bb.DrawImage(bmpGrid, 0, 0)

            'draw image to backbuffer
            Map.g.DrawImage(Map.bmpBB, dest, src, GraphicsUnit.Pixel)
            'draw image to backbuffers
            Map.gMiniMap.DrawImage(Map.bmpMiniMap, 0, 0)
            Map.gMiniMap.DrawImage(Map.bmpMiniMap1, 0, 0)
            Map.gMiniMap.DrawImage(Map.bmpMiniMap2, 0, 0)
            Map.bMapDirty = False
        End If
        If Map.bMapRefresh Then
            RefreshMap()
            Map.bMapRefresh = False
        End If
    End Sub

    Sub Flash()
        Dim c As Color
        'flash cursor
        Select Case tFlash
            Case 0
                c = Color.Red : tFlash += 1
            Case 1
                c = Color.Orange : tFlash += 1
            Case 2
                c = Color.Yellow : tFlash += 1
            Case 3
                c = Color.Green : tFlash += 1
            Case 4
                c = Color.Blue : tFlash += 1
            Case 5
                c = Color.Purple : tFlash += 1
            Case 6
                c = Color.Blue : tFlash += 1
            Case 7
                c = Color.Green : tFlash += 1
            Case 8
                c = Color.Yellow : tFlash += 1
            Case 9
                c = Color.Orange : tFlash = 0
        End Select
        Dim pCursor As New Pen(c)
        ' The rectangle is drawn straight on the panel; it stays there until the next tile copy in
        ' Flip paints over it.
        Map.gTiles.DrawRectangle(pCursor, mX - 16, mY - 16, 32, 32)
        pCursor.Dispose()
    End Sub

    ''' <summary>
    ''' This loop runs inside the Load handler, so Load does not return until an exception ends it.
    ''' Each pass either renders or pumps window messages, never both, depending on Map.bNoEvents.
    ''' Any exception leaves the loop and is shown.
    ''' </summary>
    Sub MainLoop()
        Try
            While True
                RenderTiles()
                If Map.bNoEvents = True Then
                    Flip()
                End If
                If Map.bNoEvents = False Then Application.DoEvents()
            End While
        Catch ex As Exception
            MsgBox("Main loop failed" & vbCrLf & ex.ToString)
        End Try
    End Sub

    Sub DrawMapGrid()
        Dim i As Integer
        'draw map gr: grid lines
        If Map.bGrid Then
            ' The alpha value of 10 makes the black lines very faint.
            Dim pGrid As New Pen(System.Drawing.Color.FromArgb(10, 0, 0, 0))
            ' There are 33 vertical and 25 horizontal lines, bounding 32 x 24 cells; at szTile 32
            ' they fall at 0 to 1024 and 0 to 768.
            For i = 0 To 32
                bbGrid.DrawLine(pGrid, i * szTile, 0, i * szTile, 768)
            Next
            For i = 0 To 24
                bbGrid.DrawLine(pGrid, 0, i * szTile, 1024, i * szTile)
            Next
            pGrid.Dispose()
        End If
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' End is needed because Load is still running MainLoop; without it the loop would keep
        ' running after the window closes.
        Map.g.Dispose()
        End
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' Both offsets are recomputed from both bars, so either handler leaves tX, tY, hS and vS
        ' consistent with the other bar.
        tX = -HScrollBar1.Value
        tY = -VScrollBar1.Value
        vS = VScrollBar1.Value
        hS = HScrollBar1.Value
        ' Converts the pixel scroll value to whole tiles; a value of 96 gives 3.
        Map.tYOff = VScrollBar1.Value / 32
        Map.bDirty = True
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        tX = -HScrollBar1.Value
        tY = -VScrollBar1.Value
        vS = VScrollBar1.Value
        hS = HScrollBar1.Value
        Map.tXOff = HScrollBar1.Value / 32
        Map.bDirty = True
    End Sub

    Sub FindTileMapDim()
        Dim tMax As Integer
        Dim i As Integer
        Dim count, tNum As Integer
        Dim Mcount As Integer
        Dim row As Integer
        Dim col As Integer

        Try
            ' Dividing with / gives a floating-point result, and storing it in an Integer rounds
            ' it; a 256 x 512 tileset gives row 8, col 16 and tMax 128.
            tMax = (Map.bmpTiles.Width / 32) * (Map.bmpTiles.Height / 32)
            row = (Map.bmpTiles.Width / 32)
            col = (Map.bmpTiles.Height / 32)
            ' ReDim keeps the upper bound, so the array holds tMax + 1 entries.
            ReDim Map.iTile(tMax)
            For i = 0 To col - 1
                For count = 0 To row - 1
                    ' Tiles are numbered row by row; with 8 tiles per row, tile 11 sits at x 96, y
                    ' 32, and Num always equals the index.
                    Map.iTile(tNum).x = count * 32
                    Map.iTile(tNum).y = i * 32
                    Map.iTile(tNum).Num = tNum
                    tNum = tNum + 1
                Next
            Next
            Map.tileCount = tNum
            For i = 0 To 23
                For count = 0 To 31
                    ' Map cells are numbered row-major, with index row * 32 + col, for the 32 x 24
                    ' grid, each placed szTile apart and shifted by Map.Offset.
                    Map.iMap_Info(Mcount).x = (count * szTile) + Map.Offset
                    Map.iMap_Info(Mcount).y = i * szTile
                    Mcount = Mcount + 1
                Next
            Next
        Catch ex As Exception
            ' The loop counters are shown to locate which tile or cell failed.
            MsgBox("Tile Map Dim failed" & vbCrLf & ex.ToString & vbCrLf & i & " , " & count)
        End Try
    End Sub

    Private Sub pTiles_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTiles.MouseMove
        Dim i As Integer
        vS = VScrollBar1.Value
        hS = HScrollBar1.Value
        For i = 0 To Map.tileCount - 1
            ' This test uses the unscrolled pointer, so the cursor snaps to the 32-pixel grid of
            ' the panel itself; the bounds are strict, so a pointer exactly on a tile edge matches
            ' nothing and keeps the previous cursor.
            If e.X > Map.iTile(i).x AndAlso e.X < Map.iTile(i).x + 32 AndAlso e.Y > Map.iTile(i).y AndAlso e.Y < Map.iTile(i).y + 32 Then
                mX = Map.iTile(i).x + 16
                mY = Map.iTile(i).y + 16
            End If
            ' This test adds the scroll values, so the tooltip shows the tileset index under the
            ' pointer; for example, X 40 with hS 64 lands on x 104, which is tile 3 when a row
            ' holds 8 tiles.
            If e.X + hS > Map.iTile(i).x AndAlso e.X + hS < Map.iTile(i).x + 32 AndAlso e.Y + vS > Map.iTile(i).y AndAlso e.Y + vS < Map.iTile(i).y + 32 Then
                ToolTip1.SetToolTip(Me.pTiles, i)
            End If
        Next
        ' Forces Flip to recopy the panel so the cursor moves without leaving the old rectangle
        ' behind.
        Map.bTileDirty = True
    End Sub

    Private Sub pTiles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTiles.MouseDown
        Dim i As Integer
        For i = 0 To Map.tileCount - 1
            ' hS and vS are the values cached by the scroll and mouse-move handlers, not read from
            ' the scroll bars here. With them added, i is the tile under the pointer.
            If e.X + hS > Map.iTile(i).x AndAlso e.X + hS < Map.iTile(i).x + 32 AndAlso e.Y + vS > Map.iTile(i).y AndAlso e.Y + vS < Map.iTile(i).y + 32 Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    '   if layer 1
                    If rG.Checked = True Then
                        Map.lUse.Clear(Color.Black)
                        Map.lSelected = CInt(Map.iTile(i).Num)
                        lnum.Text = i
                        Map.lUse.DrawImage(Map.bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(i).x, Map.iTile(i).y, 32, 32), GraphicsUnit.Pixel)
                    Else
                        Map.lSelected = CInt(Map.iTile(i).Num)
                        lnum.Text = i
                        Map.lUse.Clear(Color.FromArgb(1, 0, 0, 0))
                        Map.lUse.DrawImage(Map.bmpTilesT, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(i).x, Map.iTile(i).y, 32, 32), GraphicsUnit.Pixel)
                    End If
                End If
                ' The right button fills the second pen slot the same way the left button fills
                ' the first.
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    '   if layer 1
                    If rG.Checked = True Then
                        Map.rSelected = CInt(Map.iTile(i).Num)
                        rnum.Text = i
                        Map.rUse.Clear(Color.Black)
                        Map.rUse.DrawImage(Map.bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(i).x, Map.iTile(i).y, 32, 32), GraphicsUnit.Pixel)
                    Else
                        Map.rSelected = CInt(Map.iTile(i).Num)
                        rnum.Text = i
                        Map.rUse.Clear(Color.FromArgb(1, 0, 0, 0))
                        Map.rUse.DrawImage(Map.bmpTilesT, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(i).x, Map.iTile(i).y, 32, 32), GraphicsUnit.Pixel)
                    End If
                End If
            End If
        Next
        ' bDirty makes Flip redraw both pSel previews with the new selection.
        Map.bAnim = False
        Map.bDirty = True
    End Sub
    Sub LoadDefaultMap()
        Dim row, col As Integer
        'Set Probable Default tile number for Empty tile = 99999

        For row = 0 To 23
            For col = 0 To 31
                Map.iMap(col, row).num = "00000"
                Map.iMap(col, row).clip = False
            Next
        Next

        For row = 0 To 23
            For col = 0 To 31
                Map.iLayer1(col, row).num = "99999"
            Next
        Next

        For row = 0 To 23
            For col = 0 To 31
                Map.iLayer2(col, row).num = "99999"
            Next
        Next

        For row = 0 To 23
            For col = 0 To 31
                ' Each of the three layers records tileset index 0 for every cell.
                Map.iMapTileset(col, row) = "0"
                Map.iMapTileset1(col, row) = "0"
                Map.iMapTileset2(col, row) = "0"
            Next
        Next
    End Sub

    Sub RenderTiles()
    End Sub

#Region " Form Controls "
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents pMiniMap As System.Windows.Forms.Panel
    Friend WithEvents pTiles As System.Windows.Forms.PictureBox
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents toolPen As System.Windows.Forms.RadioButton
    Friend WithEvents toolFill As System.Windows.Forms.RadioButton
    Friend WithEvents pSel As System.Windows.Forms.PictureBox
    Friend WithEvents pSel_R As System.Windows.Forms.PictureBox
    Friend WithEvents rG As System.Windows.Forms.RadioButton
    Friend WithEvents r1 As System.Windows.Forms.RadioButton
    Friend WithEvents r2 As System.Windows.Forms.RadioButton
    Friend WithEvents toolEraser As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lnum As System.Windows.Forms.Label
    Friend WithEvents rnum As System.Windows.Forms.Label
    Friend WithEvents toolClip As System.Windows.Forms.RadioButton
    Friend WithEvents pAnim As System.Windows.Forms.PictureBox
    Friend WithEvents pFrame4 As System.Windows.Forms.PictureBox
    Friend WithEvents pFrame3 As System.Windows.Forms.PictureBox
    Friend WithEvents pFrame2 As System.Windows.Forms.PictureBox
    Friend WithEvents pFrame1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbAnimList As System.Windows.Forms.ComboBox
    Friend WithEvents cbTileset As System.Windows.Forms.ComboBox
#End Region

End Class
