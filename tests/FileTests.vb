''' <summary>
''' Tests the File menu: Save, Open, New and Exit. Save and Open set the file dialog's name and let
''' Answer confirm it, returning any message box text, so each test checks both the files and what
''' was said. A map file holds the map name, then seven blocks of 24 rows of 32 pipe-ended cells,
''' each block followed by a blank line. The script is saved beside it as a .trn file. Exit is
''' checked on a separate run of the program, driven by xdotool.
''' </summary>
Public Class FileTests

    Private Function Save(ByVal f As TestForm, ByVal name As String) As String
        f.sF.FileName = name
        ' Answer presses the dialog's Save button and collects the messages shown, for example
        ' "Saved" plus a line feed.
        Return Answer(Sub() f.MenuItem3.PerformClick())
    End Function

    Private Function Open(ByVal f As TestForm, ByVal name As String) As String
        f.oF.FileName = name
        Return Answer(Sub() f.MenuItem5.PerformClick())
    End Function

    <Fact>
    Public Sub ClipAndSaveWriteTheDocumentedFormat()
        Dim f = Start()
        Dim d = TempDir()
        Choose(f, f.toolClip)
        f.MapMouse("Down", 2, 1)
        Assert.True(Map.iMap(2, 1).clip)
        ' Pixel (65, 40) lies in cell (2, 1), which spans x 64 to 95 and y 32 to 63, so the clip
        ' mark shows there.
        Assert.Equal(Color.Red.ToArgb(), Pixel(Map.bmpBB, 65, 40))
        f.tMapName.Text = "Cave"
        Assert.Equal("Saved" & vbLf, Save(f, d & "/cave"))
        Dim lines = File.ReadAllLines(d & "/cave.map")
        ' That is 176 lines: the name, plus 7 blocks of 24 rows and one blank line each.
        Assert.Equal(1 + 7 * 25, lines.Length)
        Assert.Equal("Cave", lines(0))
        Assert.Equal(String.Concat(Enumerable.Repeat("00000|", 32)), lines(1))
        Assert.Equal("", lines(25))
        ' lines(26) opens the second block, layer 1 in the order Open reads, which holds 99999 in
        ' every unpainted cell.
        Assert.Equal(String.Concat(Enumerable.Repeat("99999|", 32)), lines(26))
        ' clip block, row 1
        Assert.Equal("0|0|1|0|", lines(3 * 25 + 2).Substring(0, 8))
        Assert.Equal(String.Concat(Enumerable.Repeat("0|", 32)), lines(6 * 25 + 1))
        Assert.Equal(Map.TransmuteScript, File.ReadAllText(d & "/cave.trn"))
        ' Cancel leaves the saved file as it was
        f.MapMouse("Down", 3, 1)
        ' With Cancel nothing is said, and cave.map keeps its old row even though cell (3, 1) has
        ' been clipped since.
        Assert.Equal("", Answer(Sub() f.MenuItem3.PerformClick(), Nothing, "Cancel"))
        Assert.Equal("0|0|1|0|", File.ReadAllLines(d & "/cave.map")(3 * 25 + 2).Substring(0, 8))
    End Sub

    <Fact>
    Public Sub OpenFillsEveryLayerAndDrawsTheMap()
        Dim f = Start()
        Dim d = TempDir()
        ' Each block is filled with one repeated cell, in this order: ground, layer 1, layer 2,
        ' clip, then three more blocks of 0.
        Dim blocks = {"00034|", "00002|", "99999|", "1|", "0|", "0|", "0|"}
        Dim text = "Cave" & vbCrLf
        For Each cell In blocks
            For y = 0 To 23
                text &= String.Concat(Enumerable.Repeat(cell, 32)) & vbCrLf
            Next
            text &= vbCrLf
        Next
        File.WriteAllText(d & "/cave.map", text)
        File.WriteAllText(d & "/cave.trn", "<Transmute>" & vbCrLf & "</Transmute>")
        Assert.Equal("", Open(f, d & "/cave.map"))
        ' Cell (31, 23) is the last of the 32 by 24 grid, so every row and column was read.
        Assert.Equal("00034", Map.iMap(31, 23).num)
        Assert.Equal("00002", Map.iLayer1(0, 0).num)
        Assert.Equal("99999", Map.iLayer2(5, 5).num)
        Assert.True(Map.iMap(10, 10).clip)
        Assert.Equal(0, Map.iMapTileset2(31, 23))
        Assert.Equal("Cave", f.tMapName.Text)
        Assert.False(Map.bNoEvents)
        ' ground, then layer 1 from the transparent twin over it
        Assert.Equal(TileColour(2, True), Pixel(Map.bmpBB, 5, 5))
        ' The two minimaps draw the ground and layer 1 separately, with layer 1 taken from the
        ' transparent twin.
        Assert.Equal(TileColour(34), Pixel(Map.bmpMiniMap, 2, 2))
        Assert.Equal(TileColour(2, True), Pixel(Map.bmpMiniMap1, 2, 2))
        Assert.Equal("<Transmute>" & vbCrLf & "</Transmute>", Map.TransmuteScript)

        ' an empty or non-numeric clip field fails, and the editor goes on taking events
        For Each bad In {"", "x"}
            ' The first "1|1|" in the text is at the start of the clip block, so its first field
            ' becomes empty or "x".
            File.WriteAllText(d & "/bad.map", text.Replace("1|1|", bad & "|1|"))
            File.WriteAllText(d & "/bad.trn", "")
            Assert.StartsWith("Open map failed", Open(f, d & "/bad.map"))
            Assert.False(Map.bNoEvents)
        Next
        ' so does a longer file, and the next map opens again
        Pick(f, 7, MouseButtons.Left)
        File.WriteAllText(d & "/long.map", text & "00000|" & vbCrLf)
        File.WriteAllText(d & "/long.trn", "")
        Assert.StartsWith("Open map failed", Open(f, d & "/long.map"))
        ' After a failed Open, the same editor opens a valid map with no message.
        Assert.Equal("", Open(f, d & "/cave.map"))
        ' the pen paints the left tile picked before the Open; Cancel keeps the edited map
        Choose(f, f.toolPen, f.rG)
        f.MapMouse("Down", 0, 0)
        Assert.Equal(TileColour(7), Pixel(Map.bmpBB, 5, 5))
        Assert.Equal("", Answer(Sub() f.MenuItem5.PerformClick(), Nothing, "Cancel"))
        Assert.Equal("00007", Map.iMap(0, 0).num)
    End Sub

    <Fact>
    Public Sub SaveOpenSaveIsByteIdenticalAndEventsKeepTheScriptWellFormed()
        ' Entry 1 is an animation whose four frames are all tile 7, so a cell can carry the
        ' "A0001" label.
        Dim f = Start("1" & vbCrLf & "0|0|0|0|0" & vbCrLf & "1|7|7|7|7" & vbCrLf)
        Dim d = TempDir()
        Pick(f, 34, MouseButtons.Left)
        Choose(f, f.toolPen, f.r2)
        f.MapMouse("Down", 4, 4)
        ' an animation cell keeps its "A" label through Save and Open
        f.cbAnimList.SelectedIndex = 1
        Raise(f.pAnim, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Choose(f, f.rG)
        f.MapMouse("Down", 15, 15)
        ' A comment line in the script shows whether the .trn file is written back unchanged.
        Map.TransmuteScript = "<Transmute>" & vbCrLf & "/* note */" & vbCrLf & "</Transmute>"
        f.tMapName.Text = "Cave"
        Save(f, d & "/one")
        ' Changing the name and clearing the script show that Open restores both from the files.
        f.tMapName.Text = "Other"
        Map.TransmuteScript = ""
        Assert.Equal("", Open(f, d & "/one.map"))
        Assert.Equal("Cave", f.tMapName.Text)
        Assert.Equal("A0001", Map.iMap(15, 15).num)
        Save(f, d & "/two")
        ' Saving the reopened map must give the same bytes as the first save, for both files.
        Assert.Equal(File.ReadAllBytes(d & "/one.map"), File.ReadAllBytes(d & "/two.map"))
        Assert.Equal(File.ReadAllBytes(d & "/one.trn"), File.ReadAllBytes(d & "/two.trn"))

        f.Press(f.Button9)
        f.MapMouse("Down", 1, 2)
        Dim dlg = OpenForm(Of dlgLoadMap)()
        dlg.tXCoord.Text = "1" : dlg.tYCoord.Text = "2" : dlg.tZCoord.Text = "3" : dlg.cTrigger.Text = "OnStep"
        dlg.Button1.PerformClick()
        Assert.EndsWith("</Tile>" & vbCrLf & vbCrLf & "</Transmute>", Map.TransmuteScript)
        ' The added block must not leave a closing tag split across a line break.
        Assert.DoesNotContain("</" & vbCrLf, Map.TransmuteScript)
    End Sub

    <Fact>
    Public Sub NewLeavesOnlyTheNewWindowWithAFreshMap()
        Dim f = Start()
        Pick(f, 34, MouseButtons.Left)
        Choose(f, f.toolPen, f.rG)
        f.MapMouse("Down", 3, 3)
        Map.iMap(3, 3).clip = True
        ' The new window's Load runs MainLoop; once it runs, this notes whether the old window is
        ' gone and makes MainLoop end by an exception, so that Load returns. The new window's
        ' Timer1 is stopped, as it would meet the same exception while the message is shown.
        Dim oldGone As Boolean? = Nothing
        ' Setting bLoading here makes the tick handler wait until bLoading is cleared during New.
        Map.bLoading = True
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If Map.bLoading OrElse oldGone.HasValue Then Exit Sub
                               oldGone = f.IsDisposed
                               Map.bb_Tile = Nothing
                               OpenForm(Of Form1)().Timer1.Stop()
                               Map.bNoEvents = True
                           End Sub
        t.Start()
        ' Answer closes the message box that the failed MainLoop shows and returns its text.
        Dim said = Answer(Sub() f.MenuItem4.PerformClick())
        t.Dispose()
        Dim fresh = OpenForm(Of Form1)()
        fresh.Dispose()
        Assert.True(oldGone)
        Assert.StartsWith("Main loop failed", said)
        ' The cell that was painted and clipped before New is back to 00000 and unclipped in the
        ' fresh map.
        Assert.Equal("00000", Map.iMap(3, 3).num)
        Assert.False(Map.iMap(3, 3).clip)
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        Dim bin = AppDomain.CurrentDomain.BaseDirectory
        ' Exit ends the process, so the program runs under mono as a process of its own rather
        ' than inside the test host.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & bin & "/Transmute.exe""") With {.UseShellExecute = False})
        Try
            ' --sync waits until a visible window titled exactly Transmute exists, and the first
            ' id it returns is used.
            Dim w = Xdotool("search --sync --onlyvisible --name ^Transmute$").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)(0)
            ' File, then Exit, the fourth item of its menu; a click can be lost while the window
            ' takes focus, so the pair is tried again
            For i = 1 To 10
                Threading.Thread.Sleep(1000)
                Xdotool("mousemove --window " & w & " 14 9 click 1")
                Threading.Thread.Sleep(1000)
                Xdotool("mousemove --window " & w & " 23 86 click 1")
                If p.WaitForExit(2000) Then Exit For
            Next
            Assert.True(p.HasExited)
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Runs xdotool and returns its standard output. The output is read to the end before waiting,
    ''' so a full pipe cannot stall the child process.
    ''' </summary>
    Private Function Xdotool(ByVal args As String) As String
        Using p = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim out = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out
        End Using
    End Function

End Class
