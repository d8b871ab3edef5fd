''' <summary>
''' Tests the event tools, the script editor, the raw data view and the About box. For an event, a
''' toolbar button arms a Map flag and a map click opens that event's dialog, filled in with the
''' cell. OK then checks the fields, adds a Tile block to Map.TransmuteScript before its closing tag
''' and clears the flag. OpenForm finds the dialog the click left open, and Pump or Answer keeps
''' messages flowing wherever a timer or a modal box takes part.
''' </summary>
Public Class EventTests

    <Fact>
    Public Sub LoadmapEventAppendsTileEntry()
        Dim f = Start()
        f.Press(f.Button9)
        f.MapMouse("Down", 4, 6)
        Dim dlg = OpenForm(Of dlgLoadMap)()
        Assert.Equal("4", dlg.tTileX.Text)
        Assert.Equal("6", dlg.tTileY.Text)
        dlg.tXCoord.Text = "1" : dlg.tYCoord.Text = "2" : dlg.tZCoord.Text = ""
        ' an empty field keeps the dialog open and the script as it was
        dlg.Button1.PerformClick()
        Assert.False(dlg.IsDisposed)
        Assert.Equal("<Transmute>" & vbCrLf & "</Transmute>", Map.TransmuteScript)
        dlg.tZCoord.Text = "3"
        dlg.Button1.PerformClick()
        Assert.True(dlg.IsDisposed)
        ' Success clears bLoadmap, so Button9 has to be pressed again before the next event, as
        ' the Cancel check below does.
        Assert.False(Map.bLoadmap)
        ' The block sits between blank lines before </Transmute>. It carries the clicked cell, and
        ' OnStep is the trigger because none was chosen.
        Assert.Equal("<Transmute>" & vbCrLf & vbCrLf & "<Tile>" & vbCrLf & ".X=4" & vbCrLf & ".Y=6" & vbCrLf & ".Trigger=OnStep" & vbCrLf &
                     "Loadmap(1,2,3)" & vbCrLf & "</Tile>" & vbCrLf & vbCrLf & "</Transmute>", Map.TransmuteScript)
        ' Cancel closes
        f.Press(f.Button9)
        f.MapMouse("Down", 1, 1)
        dlg = OpenForm(Of dlgLoadMap)()
        dlg.Button2.PerformClick()
        Assert.True(dlg.IsDisposed)
    End Sub

    <Fact>
    Public Sub ShowDialogEventAppendsTileEntry()
        Dim f = Start()
        f.Press(f.Button10)
        f.MapMouse("Down", 7, 8)
        Dim dlg = OpenForm(Of dlgShowDialog)()
        dlg.cTrigger.Text = "OnClick"
        dlg.Button1.PerformClick()
        ' While the dialog text is still empty, OK keeps the dialog open.
        Assert.False(dlg.IsDisposed)
        dlg.tDialogText.Text = "Hello there"
        dlg.Button1.PerformClick()
        Assert.False(Map.bShowDialog)
        Assert.Equal("<Transmute>" & vbCrLf & vbCrLf & "<Tile>" & vbCrLf & ".X=7" & vbCrLf & ".Y=8" & vbCrLf & ".Trigger=OnClick" & vbCrLf &
                     "ShowDialog(Hello there)" & vbCrLf & "</Tile>" & vbCrLf & vbCrLf & "</Transmute>", Map.TransmuteScript)
    End Sub

    <Fact>
    Public Sub ScripterCountsKeepsEditsAndEditsText()
        Dim f = Start()
        f.Press(f.Button8)
        Dim ed = f.ed
        Assert.Equal(Map.TransmuteScript, ed.rtb.Text)
        Pump(500)
        ' The status panel is read only after messages have been pumped, so that its count is up
        ' to date.
        Assert.Equal("Character count: " & Len(ed.rtb.Text), ed.p1.Text)
        ' Enter colours the script again and leaves the caret where it was
        ed.rtb.Select(3, 0)
        Raise(ed.rtb, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Pump(500)
        Assert.Equal(3, ed.rtb.SelectionStart)
        ' Find selects the next occurrence
        ed.rtb.SelectionStart = 0
        ' Answer types the word into Find's input box. The search starts at the caret, so from 0
        ' it stops at 1, just after the opening "<".
        Answer(Sub() ed.MenuItem2.PerformClick(), "Transmute")
        Assert.Equal(1, ed.rtb.SelectionStart)
        Assert.Equal("Transmute", ed.rtb.SelectedText)
        Answer(Sub() ed.MenuItem2.PerformClick(), "Transmute")
        ' From 1 the next match is inside the closing tag, ten characters before the end, since
        ' "Transmute>" is the last ten.
        Assert.Equal(Len(ed.rtb.Text) - 10, ed.rtb.SelectionStart)
        ' Cut, Paste and Copy
        ed.rtb.SelectionStart = 0 : ed.rtb.SelectionLength = 11
        ' The first 11 characters are "<Transmute>", so cutting them leaves only the closing tag.
        ' The paste puts them back before they are copied and pasted again at the end.
        ed.MenuItem4.PerformClick()
        Assert.Equal("</Transmute>", ed.rtb.Text.Trim())
        ed.MenuItem5.PerformClick()
        ed.rtb.SelectionStart = 0 : ed.rtb.SelectionLength = 11
        ed.MenuItem3.PerformClick()
        ed.rtb.SelectionStart = Len(ed.rtb.Text) : ed.rtb.SelectionLength = 0
        ed.MenuItem5.PerformClick()
        Assert.EndsWith("</Transmute><Transmute>", ed.rtb.Text)
        Assert.StartsWith("<Transmute>", ed.rtb.Text)
        ' closing the scripter keeps its text as the map's script
        ed.rtb.AppendText("HELLO")
        ed.Button1.PerformClick()
        Assert.False(ed.Visible)
        Assert.EndsWith("HELLO", Map.TransmuteScript)
    End Sub

    <Fact>
    Public Sub RawDataDumpsLayersClipAndTiles()
        Dim f = Start()
        Pick(f, 34, MouseButtons.Left)
        Choose(f, f.toolPen, f.rG)
        f.MapMouse("Down", 0, 0)
        Map.iMap(1, 0).clip = True
        ' Cell (0, 0) holds tile 34 on the ground, and cell (1, 0) was set to clip directly; the
        ' first rows of each section of the dump show both.
        f.Press(f.Button1)
        Dim rd = OpenForm(Of RawData)()
        Dim text = rd.tDat.Text
        rd.Dispose()
        Assert.StartsWith("Ground" & vbCrLf & "00034 00000 ", text)
        Assert.Contains(vbCrLf & "Layer 2" & vbCrLf & "99999 ", text)
        Assert.Contains("Clip Region" & vbCrLf & "0 1 0 ", text)
        ' Tile 33 is listed with 32 , 32, which is its column 1 and row 1 in the tileset times the
        ' 32-pixel tile size.
        Assert.Contains(vbCrLf & "33 => 32 , 32" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub AboutShowsLogosAndLinkReachesTheBrowser()
        Dim log = Path.Combine(TempDir(), "browser.log")
        Environment.SetEnvironmentVariable("TRANSMUTE_BROWSER_LOG", log)
        ' Prepending the stubs folder to PATH makes the link start the browser command found
        ' there. The test expects that command to write the address to the file named by
        ' TRANSMUTE_BROWSER_LOG.
        Dim stubs = Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory & "/../../../../stubs")
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim f = Start()
        f.MenuItem2.PerformClick()
        Dim about = OpenForm(Of frmAbout)()
        Assert.NotNull(about.pLogo1.Image)
        Assert.NotNull(about.pLogo2.Image)
        Raise(about.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(about.LinkLabel1.Links(0)))
        about.Dispose()
        ' The browser runs in its own process, so the file is polled for up to 100 tries of 100 ms
        ' each.
        For i = 1 To 100
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://www.studio.example/EE/", File.ReadAllText(log).Trim())
    End Sub

End Class
