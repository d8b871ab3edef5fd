''' <summary>
''' Drives the editor form through its controls and helper calls, then checks the shared Map state
''' and bitmaps left behind. Each test starts a fresh form and picks tiles with Pick. It sets layer,
''' tool and brush buttons with Choose and acts on map cells through MapMouse. Map cells hold
''' five-digit tile numbers as strings, and colours are read back from the tile bitmaps, back buffer
''' and minimaps, where one cell is 32 and 8 pixels wide.
''' </summary>
Public Class ToolTests

    <Fact>
    Public Sub PickTilesLeftAndRightOnGroundAndLayer()
        Dim f = Start()
        ' The point (69, 37) lies in column 2, row 1 of the tile panel, and with 32 tiles per row
        ' that is tile 1 * 32 + 2 = 34.
        Raise(f.pTiles, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 2 * 32 + 5, 32 + 5, 0))
        Assert.Equal("34", f.ToolTip1.GetToolTip(f.pTiles))
        Pick(f, 34, MouseButtons.Left)
        Assert.Equal("34", f.lnum.Text)
        Assert.Equal(34, Map.lSelected)
        Assert.Equal(TileColour(34), Pixel(Map.bmplTileUse, 5, 5))
        ' on a layer the pick comes from the transparent twin
        f.r1.Checked = True
        ' On layer 1 the right button fills rnum and rSelected, and its preview comes from the
        ' transparent twin.
        Pick(f, 3, MouseButtons.Right)
        Assert.Equal("3", f.rnum.Text)
        Assert.Equal(3, Map.rSelected)
        Assert.Equal(TileColour(3, True), Pixel(Map.bmprTileuse, 5, 5))
        ' scrolled one row down, the view shows the tileset one row on, and so does the pick
        Dim view As New Bitmap(216, 696)
        Map.gTiles = Graphics.FromImage(view)
        ' A scroll value of 32 pixels is one tile row, so tYOff becomes 1.
        f.VScrollBar1.Value = 32
        Raise(f.VScrollBar1, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, 32))
        Assert.Equal(1, Map.tYOff)
        f.Flip()
        Assert.Equal(TileColour(32), Pixel(view, 5, 5))
        ' Index 0 in the scrolled view plus one row of 32 gives tile 32.
        Pick(f, 0, MouseButtons.Left)
        Assert.Equal("32", f.lnum.Text)
    End Sub

    <Fact>
    Public Sub ChooseTilesetLoadsItAndItsTwin()
        Dim f = Start()
        For Each name In {"Other", "Other-t"}
            Using bmp As New Bitmap(1024, 1024)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(If(name = "Other", Color.Red, Color.Blue))
                End Using
                bmp.Save(Dir & "/GFX/" & name & ".png")
            End Using
        Next
        ' the first line is the highest index; a line's last "|" field is its file
        File.WriteAllText(Dir & "/Tileset.lst", "1" & vbCrLf & "0|Tiles.png" & vbCrLf & "Two|x|Other.png" & vbCrLf)
        f.LoadTilesetList()
        ' The list's first line "1" means indexes 0 and 1, so two entries load.
        Assert.Equal(2, f.cbTileset.Items.Count)
        ' Until an entry is chosen, the first tileset stays loaded.
        Assert.Equal(TileColour(0), Pixel(Map.bmpTiles, 5, 5))
        f.cbTileset.SelectedIndex = 1
        Assert.Equal(Color.Red.ToArgb(), Pixel(Map.bmpTiles, 5, 5))
        ' The "-t" file is loaded alongside into bmpTilesT.
        Assert.Equal(Color.Blue.ToArgb(), Pixel(Map.bmpTilesT, 5, 5))
        ' a key typed in the box leaves the tileset chosen, and the pen records it
        Dim box = f.cbTileset.GetType().GetField("textbox_ctrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f.cbTileset)
        Raise(If(box, f.cbTileset), "OnKeyPress", New KeyPressEventArgs("z"c))
        Choose(f, f.toolPen, f.rG)
        f.MapMouse("Down", 1, 1)
        ' The pen records the tileset index per cell in iMapTileset.
        Assert.Equal(1, Map.iMapTileset(1, 1))
    End Sub

    <Fact>
    Public Sub FindTileMapDimNumbersTilesRowByRow()
        Dim f = Start()
        Map.bmpTiles = New Bitmap(256, 512)
        ' 256 by 512 pixels in 32-pixel tiles is 8 columns by 16 rows, which is 128 tiles. Tile 9
        ' is row 1, column 1, at (32, 32).
        f.FindTileMapDim()
        Assert.Equal(128, Map.tileCount)
        Assert.Equal(32, Map.iTile(9).x)
        Assert.Equal(32, Map.iTile(9).y)
        ' The last of the 768 cells of a 32 by 24 map is column 31, row 23, and its x is shifted
        ' by Offset.
        Assert.Equal(Map.Offset + 31 * 32, Map.iMap_Info(767).x)
        Assert.Equal(23 * 32, Map.iMap_Info(767).y)
    End Sub

    <Fact>
    Public Sub Timer1TurnsButtonsIntoLayerToolAndBrushFlags()
        Dim f = Start()
        Choose(f, f.r1, f.toolEraser, f.b3)
        Assert.True(Map.bLayer1)
        Assert.False(Map.bGround)
        Assert.True(Map.bErase)
        Assert.False(Map.bPen)
        Assert.Equal(3, Map.brushSize)
        Choose(f, f.r2, f.toolFill)
        Assert.True(Map.bLayer2)
        Assert.False(Map.bLayer1)
        Assert.True(Map.bFill)
        Assert.False(Map.bErase)
        ' an engaged event clears every tool
        f.Press(f.Button9)
        Choose(f)
        Assert.False(Map.bFill)
        Assert.Equal("Event Engaged", f.lblEvent.Text)
    End Sub

    <Fact>
    Public Sub PenPaintsLeftTileOnGroundAndRightTileSquareOnLayer()
        Dim f = Start()
        Pick(f, 34, MouseButtons.Left)
        Choose(f, f.toolPen, f.rG, f.b1)
        ' A brush of 1 paints only the clicked cell, so (4, 2) keeps tile 0.
        f.MapMouse("Down", 3, 2)
        Assert.Equal("00034", Map.iMap(3, 2).num)
        Assert.Equal("00000", Map.iMap(4, 2).num)
        Assert.Equal(TileColour(34), Pixel(Map.bmpBB, 3 * 32 + 5, 2 * 32 + 5))
        Assert.Equal(TileColour(34), Pixel(Map.bmpMiniMap, 3 * 8 + 2, 2 * 8 + 2))
        ' a brush of 3 dragged at (30, 22) with the right button is clipped to the map's edge
        Choose(f, f.r1, f.b3)
        Pick(f, 40, MouseButtons.Right)
        ' The square runs right and down from (30, 22), so (29, 22) stays 99999. Cells past column
        ' 31 or row 23 are off the map.
        f.MapMouse("Move", 30, 22, MouseButtons.Right)
        Assert.Equal("00040", Map.iLayer1(30, 22).num)
        Assert.Equal("00040", Map.iLayer1(31, 23).num)
        Assert.Equal("99999", Map.iLayer1(29, 22).num)
        ' Layer painting leaves the ground array untouched.
        Assert.Equal("00000", Map.iMap(31, 23).num)
        Assert.Equal(TileColour(40, True), Pixel(Map.bmpMiniMap1, 31 * 8 + 2, 23 * 8 + 2))
        ' moving with no button paints nothing
        f.MapMouse("Move", 0, 0, MouseButtons.None)
        Assert.Equal("99999", Map.iLayer1(0, 0).num)
    End Sub

    <Fact>
    Public Sub FillStopsAtADifferentTile()
        Dim f = Start()
        Pick(f, 7, MouseButtons.Left)
        Choose(f, f.toolPen, f.rG, f.b1)
        ' Tile 7 in column 5 on all 24 rows forms a wall.
        For y = 0 To 23
            f.MapMouse("Down", 5, y)
        Next
        Pick(f, 34, MouseButtons.Left)
        Choose(f, f.toolFill)
        ' The fill spreads from (0, 0) through connected tile 0 cells only. Columns 0 to 4 change,
        ' while column 6, past the wall, keeps 0.
        f.MapMouse("Down", 0, 0)
        Assert.Equal("00034", Map.iMap(0, 0).num)
        Assert.Equal("00034", Map.iMap(4, 23).num)
        Assert.Equal("00007", Map.iMap(5, 10).num)
        Assert.Equal("00000", Map.iMap(6, 0).num)
        Assert.Equal(TileColour(34), Pixel(Map.bmpBB, 4 * 32 + 5, 23 * 32 + 5))
        Assert.Equal(TileColour(34), Pixel(Map.bmpMiniMap, 4 * 8 + 2, 23 * 8 + 2))
    End Sub

    <Fact>
    Public Sub EraserResetsOnlyTheChosenLayer()
        Dim f = Start()
        Pick(f, 34, MouseButtons.Left)
        Choose(f, f.toolPen, f.rG)
        f.MapMouse("Down", 1, 1)
        Choose(f, f.r1)
        f.MapMouse("Down", 1, 1)
        Choose(f, f.toolEraser)
        ' Erasing sets the layer cell to "00000", not "99999". The back buffer then shows tile 0
        ' there, covering the ground tile 34.
        f.MapMouse("Down", 1, 1, MouseButtons.Right)
        Assert.Equal("00000", Map.iLayer1(1, 1).num)
        Assert.Equal("00034", Map.iMap(1, 1).num)
        Assert.Equal(TileColour(0), Pixel(Map.bmpBB, 32 + 5, 32 + 5))
    End Sub

    <Fact>
    Public Sub MouseOverMapShowsCoordinateAndGrid()
        Dim f = Start()
        f.MapMouse("Move", 7, 5)
        Assert.Equal("( 7 , 5 )", f.lblCoord.Text)
        Choose(f)
        ' Choosing with no buttons leaves grid lines on cell borders such as x = 96, and 5 pixels
        ' inside stays fully transparent.
        Assert.True(f.bmpGrid.GetPixel(3 * 32, 10).A > 0)
        Assert.Equal(0, f.bmpGrid.GetPixel(3 * 32 + 5, 10).A)
    End Sub

End Class
