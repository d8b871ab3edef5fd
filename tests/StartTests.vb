Public Class StartTests

    <Fact>
    Public Sub StartLoadsTilesetAndDrawsDefaultMap()
        Dim f = Start()
        Assert.Equal("Tiles.png", Map.Tileset(0).Filename)
        Assert.Equal(1, f.cbTileset.Items.Count)
        Assert.Equal(1024, Map.bmpTiles.Width)
        Assert.NotNull(f.toolPen.Image)
        Assert.Equal("00000", Map.iMap(31, 23).num)
        Assert.Equal("99999", Map.iLayer1(0, 0).num)
        Assert.Equal(0, Map.AnimTot)
        Assert.Equal(1, f.cbAnimList.Items.Count)
        ' ground tile 0 is drawn on the map and the minimap
        Assert.Equal(TileColour(0), Pixel(Map.bmpBB, 31 * 32 + 5, 23 * 32 + 5))
        Assert.Equal(TileColour(0), Pixel(Map.bmpMiniMap, 31 * 8 + 2, 23 * 8 + 2))
        ' a full redraw draws each cell's own tile
        Map.iMap(1, 1).num = "00034"
        f.RefreshMap()
        Assert.Equal(TileColour(34), Pixel(Map.bmpBB, 32 + 5, 32 + 5))
    End Sub

End Class
