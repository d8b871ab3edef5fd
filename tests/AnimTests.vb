''' <summary>
''' Tests the animation panel. Each test starts from Start, which writes anim.lst and loads it into
''' Map and the list box. Pick clicks a tileset tile, and Press clicks a frame, Add or Remove
''' button. The checks read Map's frame bitmaps, anim.lst and cbAnimList.
''' </summary>
Public Class AnimTests

    <Fact>
    Public Sub FrameButtonStoresTheLeftTile()
        Dim f = Start()
        Pick(f, 34, MouseButtons.Left)
        f.Press(f.Button4)
        Assert.Equal(34, Map.nF3)
        Assert.Equal(TileColour(34), Pixel(Map.bmpF3, 5, 5))
    End Sub

    <Fact>
    Public Sub AddListsTheAnimationAndTheAnimBoxPicksIt()
        Dim f = Start()
        Dim buttons = {f.Button2, f.Button3, f.Button4, f.Button5}
        For i = 0 To 3
            Pick(f, 34 + i, MouseButtons.Left)
            f.Press(buttons(i))
        Next
        ' Button6 writes the new entry under the next number and raises the count line to 1, while
        ' entry 0 stays first.
        f.Press(f.Button6)
        Assert.Equal("1" & vbCrLf & "0|0|0|0|0" & vbCrLf & "1|34|35|36|37" & vbCrLf, File.ReadAllText(Dir & "/anim.lst"))
        Assert.Equal(2, f.cbAnimList.Items.Count)
        f.cbAnimList.SelectedIndex = 0
        Assert.Equal(TileColour(0), Pixel(Map.bmpF2, 5, 5))
        f.cbAnimList.SelectedIndex = 1
        Assert.Equal(TileColour(35), Pixel(Map.bmpF2, 5, 5))
        Assert.Equal(TileColour(37), Pixel(Map.bmpF4, 5, 5))
        ' the Anim box picks the animation as the brush
        Raise(f.pAnim, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' The label is "A" followed by the entry number padded to four digits.
        Assert.Equal("A0001", f.lnum.Text)
        Assert.True(Map.bAnim)
        Choose(f, f.toolPen, f.rG, f.b1)
        f.MapMouse("Down", 2, 2)
        Assert.Equal("A0001", Map.iMap(2, 2).num)
        ' Pixel 2 * 32 + 5 = 69 falls inside cell (2, 2), where the map shows the animation's
        ' first frame, tile 34.
        Assert.Equal(TileColour(34), Pixel(Map.bmpBB, 2 * 32 + 5, 2 * 32 + 5))
    End Sub

    <Fact>
    Public Sub RemoveKeepsAllTheOthers()
        Dim f = Start("2" & vbCrLf & "0|1|1|1|1" & vbCrLf & "1|2|2|2|2" & vbCrLf & "2|3|3|3|3" & vbCrLf)
        f.cbAnimList.SelectedIndex = 1
        Answer(Sub() f.Press(f.Button7))
        ' Entry 2 keeps its number rather than taking the freed 1, and the count line drops to 1.
        Assert.Equal("1" & vbCrLf & "0|1|1|1|1" & vbCrLf & "2|3|3|3|3" & vbCrLf, File.ReadAllText(Dir & "/anim.lst"))
        Assert.Equal(1, Map.AnimTot)
        Assert.Equal(2, Map.AnimList(1).num)
        Assert.Equal(3, Map.AnimList(1).f4)
        Assert.Equal(2, f.cbAnimList.Items.Count)
        ' a key typed in the list leaves an animation chosen, so moving off the list still works
        Dim box = f.cbAnimList.GetType().GetField("textbox_ctrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f.cbAnimList)
        Raise(If(box, f.cbAnimList), "OnKeyPress", New KeyPressEventArgs("z"c))
        Raise(f.cbAnimList, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(0, f.cbAnimList.SelectedIndex)
        ' a first line that counts the entries loads just those
        File.WriteAllText(Dir & "/anim.lst", "2" & vbCrLf & "0|1|1|1|1" & vbCrLf & "2|3|3|3|3" & vbCrLf)
        ' The count says two entries follow entry 0, but only one does; LoadAnimLst shows no
        ' message and keeps the one entry it read.
        Assert.Equal("", Answer(Sub() Map.LoadAnimLst()))
        Assert.Equal(1, Map.AnimTot)
    End Sub

End Class
