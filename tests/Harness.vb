' Test harness: builds Form1 as Form1_Load does, short of MainLoop, and drives it as a user would.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Form1 with the protected calls a test needs to click and move the mouse on the map.
Public Class TestForm
    Inherits Form1

    Public Sub Press(ByVal c As Control)
        InvokeOnClick(c, EventArgs.Empty)
    End Sub

    ' Mouse event on the map, kind "Down" or "Move", at cell (x, y).
    Public Sub MapMouse(ByVal kind As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal b As MouseButtons = MouseButtons.Left)
        Dim e As New MouseEventArgs(b, 1, Map.Offset + x * szTile + 5, y * szTile + 5, 0)
        If kind = "Down" Then OnMouseDown(e) Else OnMouseMove(e)
    End Sub
End Class

Public Module Harness
    ' Form1 reads its data from Application.StartupPath, which under the test host is the host's
    ' own folder; Start copies the shipped data there from the test output.
    Public ReadOnly Dir As String = Application.StartupPath
    Private last As TestForm

    ' Raises a component's protected OnXxx, e.g. Raise(pTiles, "OnMouseDown", e).
    Public Sub Raise(ByVal target As Object, ByVal name As String, ByVal e As EventArgs)
        Dim m = target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, New Type() {e.GetType()}, Nothing)
        m.Invoke(target, New Object() {e})
    End Sub

    ' Sets the tool and layer buttons and lets Timer1 turn them into the Map flags.
    Public Sub Choose(ByVal f As TestForm, ByVal ParamArray buttons() As RadioButton)
        For Each r In buttons
            r.Checked = True
        Next
        Raise(f.Timer1, "OnTick", EventArgs.Empty)
    End Sub

    ' What Form1_Load runs before MainLoop, on a tileset whose every tile has its own colour.
    Public Function Start(Optional ByVal anim As String = "0" & vbCrLf & "0|0|0|0|0" & vbCrLf) As TestForm
        Dim bin = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Dir & "/GFX")
        For Each name In Directory.GetFiles(bin & "/GFX")
            File.Copy(name, Dir & "/GFX/" & Path.GetFileName(name), True)
        Next
        File.Copy(bin & "/Tileset.lst", Dir & "/Tileset.lst", True)
        For Each twin In {False, True}
            Using bmp As New Bitmap(1024, 1024), g = Graphics.FromImage(bmp)
                For n = 0 To 1023
                    g.FillRectangle(New SolidBrush(Color.FromArgb(TileColour(n, twin))), (n Mod 32) * 32, (n \ 32) * 32, 32, 32)
                Next
                bmp.Save(Dir & If(twin, "/GFX/Tiles-t.png", "/GFX/Tiles.png"))
            End Using
        Next
        File.WriteAllText(Dir & "/anim.lst", anim)
        Map.AnimTot = 256 : Map.bNoEvents = False : Map.bLoadmap = False : Map.bShowDialog = False : Map.bAnim = False
        Map.TransmuteScript = "<Transmute>" & vbCrLf & "</Transmute>"
        ' The last test's form goes, so that its Timer1 sets no flags from its own buttons.
        If last IsNot Nothing Then last.Dispose()
        Dim f As New TestForm
        last = f
        f.szTile = 32
        f.LoadTilesetList()
        f.Initialize()
        Map.LoadAnimLst()
        f.DisplayAnimList()
        Return f
    End Function

    ' Tile n's colour in the test tileset, or in its transparent twin.
    Public Function TileColour(ByVal n As Integer, Optional ByVal twin As Boolean = False) As Integer
        Return Color.FromArgb(255, (n Mod 32) * 8, (n \ 32) * 8, If(twin, 100, 200)).ToArgb()
    End Function

    ' Clicks tile n in the tileset with the button.
    Public Sub Pick(ByVal f As TestForm, ByVal n As Integer, ByVal b As MouseButtons)
        Raise(f.pTiles, "OnMouseDown", New MouseEventArgs(b, 1, (n Mod 32) * 32 + 5, (n \ 32) * 32 + 5, 0))
    End Sub

    Public Function Pixel(ByVal bmp As Bitmap, ByVal x As Integer, ByVal y As Integer) As Integer
        Return bmp.GetPixel(x, y).ToArgb()
    End Function

    Public Function TempDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "transmute-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ' The form of the given type that is open now, e.g. a dialog an event opened.
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' Runs act and answers each modal window it opens: a file dialog and an input box are
    ' confirmed, or their button press is pressed, the box holding typed, a message box is
    ' closed. Returns the messages shown.
    Public Function Answer(ByVal act As Action, Optional ByVal typed As String = Nothing, Optional ByVal press As String = Nothing) As String
        Dim said As String = ""
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms
                                   If Not fm.Modal Then Continue For
                                   Dim msg = fm.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                   If msg IsNot Nothing Then said &= CStr(msg.GetValue(fm)) & vbLf : fm.Close() : Exit For
                                   For Each c As Control In fm.Controls
                                       If TypeOf c Is TextBox AndAlso typed IsNot Nothing Then c.Text = typed
                                   Next
                                   For Each c As Control In fm.Controls
                                       If TypeOf c Is Button AndAlso If(press Is Nothing, {"OK", "Save", "Open"}.Contains(c.Text), c.Text = press) Then CType(c, Button).PerformClick()
                                   Next
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return said
    End Function

    ' Pumps messages for a while, so timers of shown windows tick.
    Public Sub Pump(ByVal ms As Integer)
        Dim until = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub
End Module
