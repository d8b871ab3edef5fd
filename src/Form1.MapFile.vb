' Handles saving, loading and showing the editor's map, which is held on Map as seven 32x24 grids:
' ground, Layer 1 and Layer 2 tile numbers, clip flags, and three tileset grids. Save writes the
' grids in a fixed block order to a pipe-separated ".map" file plus a ".trn" script file. LoadMap
' reads that file back in the same order, then repaints the back buffer and minimaps from the
' grids. RefreshMap repaints only the ground layer, and Button1 dumps every grid as text into a
' RawData window. LoadMap sets Map.bNoEvents for the length of a load, and RefreshMap skips
' DoEvents while that flag is set, then clears it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the map name, which Save writes as the file's first line and LoadMap fills from it.
    ''' </summary>
    Friend WithEvents tMapName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Save appends ".map" and ".trn" to the name chosen here.
    ''' </summary>
    Friend WithEvents sF As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The file chosen here goes whole to LoadMap, and its name with the last four characters cut
    ''' off locates the ".trn" script.
    ''' </summary>
    Friend WithEvents [oF] As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Sections are written row by row (y 0-23 outer, x 0-31 inner) with spaces between values; the
    ''' tileset grids come before the clip grid here, which is not the order Save uses.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim x As Integer
        Dim rd As New RawData
        rd.tDat.AppendText("Ground" & vbNewLine)
        For y As Integer = 0 To 23
            For x = 0 To 31
                rd.tDat.AppendText(Map.iMap(x, y).num & " ")
            Next
            rd.tDat.AppendText(vbNewLine)
        Next
        rd.tDat.AppendText(vbNewLine & "Layer 1" & vbNewLine)
        For y As Integer = 0 To 23
            For x = 0 To 31
                rd.tDat.AppendText(Map.iLayer1(x, y).num & " ")
            Next
            rd.tDat.AppendText(vbNewLine)
        Next
        rd.tDat.AppendText(vbNewLine & "Layer 2" & vbNewLine)
        For y As Integer = 0 To 23
            For x = 0 To 31
                rd.tDat.AppendText(Map.iLayer2(x, y).num & " ")
            Next
            rd.tDat.AppendText(vbNewLine)
        Next
        rd.tDat.AppendText(vbNewLine & "Tileset Ground" & vbNewLine)
        For y As Integer = 0 To 23
            For x = 0 To 31
                rd.tDat.AppendText(Map.iMapTileset(x, y) & " ")
            Next
            rd.tDat.AppendText(vbNewLine)
        Next
        rd.tDat.AppendText(vbNewLine & "Tileset Detail" & vbNewLine)
        For y As Integer = 0 To 23
            For x = 0 To 31
                rd.tDat.AppendText(Map.iMapTileset1(x, y) & " ")
            Next
            rd.tDat.AppendText(vbNewLine)
        Next
        rd.tDat.AppendText(vbNewLine & "Tileset Layer 1" & vbNewLine)
        For y As Integer = 0 To 23
            For x = 0 To 31
                rd.tDat.AppendText(Map.iMapTileset2(x, y) & " ")
            Next
            rd.tDat.AppendText(vbNewLine)
        Next
        rd.tDat.AppendText(vbNewLine & "Clip Region" & vbNewLine)
        For y As Integer = 0 To 23
            For x = 0 To 31
                Dim t1 As Integer
                ' Clip flags print as 1 or 0, as in the saved file.
                If Map.iMap(x, y).clip Then t1 = 1 Else t1 = 0
                rd.tDat.AppendText(t1 & " ")
            Next
            rd.tDat.AppendText(vbNewLine)
        Next
        rd.tDat.AppendText(vbNewLine & "Tileset info" & vbNewLine)
        ' Lists iTile indexes 0 through 1024 inclusive, which is 1025 entries, each as a tile
        ' number followed by its x and y.
        For x = 0 To 1024
            rd.tDat.AppendText(Map.iTile(x).Num & " => " & Map.iTile(x).x & " , " & Map.iTile(x).y & vbNewLine)
        Next
        rd.Show()
        rd.Focus()
    End Sub
    ''' <summary>
    ''' Left-pads a string with zeros to five characters, for example "42" becomes "00042"; a string
    ''' longer than five matches no case and returns the function's default, Nothing.
    ''' </summary>
    Private Function ResizeStr(ByVal str As String) As String
        Select Case Len(str)
            Case 0
                ResizeStr = "00000" & str
            Case 1
                ResizeStr = "0000" & str
            Case 2
                ResizeStr = "000" & str
            Case 3
                ResizeStr = "00" & str
            Case 4
                ResizeStr = "0" & str
            Case 5
                ResizeStr = "" + str
        End Select
    End Function
    ''' <summary>
    ''' For each cell, copies the 32x32 tile at the iTile position for the cell's ground num from
    ''' bmpTiles through lUse, then copies bmplTileUse's top-left szTile square to (i*szTile,
    ''' j*szTile) in the back buffer.
    ''' </summary>
    Public Sub RefreshMap()
        Dim pos As Integer = 0
        Dim i As Integer
        Dim j As Integer
        ' Nothing is drawn while Map.bLoading is set.
        If Map.bLoading Then Exit Sub
        Try
            pb.Value = pos
            pb.Visible = True
            ' The loop sets 768 values (0-767), below the maximum of 825, so pb.Value stays in
            ' range.
            pb.Maximum = 825
            For j = 0 To 23
                For i = 0 To 31
                    Map.lUse.DrawImage(Map.bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(Map.iMap(i, j).num).x, Map.iTile(Map.iMap(i, j).num).y, 32, 32), GraphicsUnit.Pixel)
                    Map.bb.DrawImage(Map.bmplTileUse, i * szTile, j * szTile, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
                    pb.Value = pos
                    pos += 1
                    If Map.bNoEvents = False Then Application.DoEvents()
                Next
            Next
            pb.Visible = False
            ' The back buffer's 1024x768 area (32 tiles by 24 tiles of 32 pixels) is shown on g,
            ' shifted right by Map.Offset.
            Map.g.DrawImage(Map.bmpBB, New Rectangle(0 + Map.Offset, 0, 1024, 768), New Rectangle(0, 0, 1024, 768), GraphicsUnit.Pixel)
            Map.bMapRefresh = False
            Beep()
            Map.bNoEvents = False
        Catch ex As Exception
            ' On any error the progress bar is not hidden, and bMapRefresh keeps its value.
            MsgBox("Failed to refresh map ")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the name line, then seven blocks: ground, Layer 1, Layer 2, clip, ground tileset,
    ''' detail tileset and Layer 1 tileset, the order LoadMap's cases 0 to 6 expect. Each block is
    ''' 24 rows of 32 "value|" entries.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim i As Integer, j As Integer
        Dim x As Integer
        If sF.ShowDialog() <> DialogResult.OK Then Exit Sub
        If sF.FileName = "" Then Exit Sub
        ' Print adds no line break of its own, so each row and separator ends with an explicit
        ' vbNewLine.
        FileOpen(1, sF.FileName & ".map", OpenMode.Output)
        Print(1, tMapName.Text & vbNewLine)
        For j = 0 To 23
            For i = 0 To 31
                Print(1, Map.iMap(i, j).num & "|")
            Next
            Print(1, vbNewLine)
        Next
        ' The blank line makes each block 25 lines long, which is the row count LoadMap wraps on.
        Print(1, vbNewLine) 'Separator
        For j = 0 To 23
            For i = 0 To 31
                Print(1, Map.iLayer1(i, j).num & "|")
            Next
            Print(1, vbNewLine)
        Next
        Print(1, vbNewLine) 'Separator
        For j = 0 To 23
            For i = 0 To 31
                Print(1, Map.iLayer2(i, j).num & "|")
            Next
            Print(1, vbNewLine)
        Next
        Print(1, vbNewLine) 'Separator
        For j = 0 To 23
            For i = 0 To 31
                ' A clip flag is stored as 0 or 1; LoadMap treats any nonzero number as set.
                If Map.iMap(i, j).clip = False Then x = 0 Else x = 1
                Print(1, x & "|")
            Next
            Print(1, vbNewLine)
        Next
        Print(1, vbNewLine) 'Separator
        For j = 0 To 23
            For i = 0 To 31
                Print(1, Map.iMapTileset(i, j) & "|")
            Next
            Print(1, vbNewLine)
        Next
        Print(1, vbNewLine) 'Separator
        For j = 0 To 23
            For i = 0 To 31
                Print(1, Map.iMapTileset1(i, j) & "|")
            Next
            Print(1, vbNewLine)
        Next
        Print(1, vbNewLine) 'Separator
        For j = 0 To 23
            For i = 0 To 31
                Print(1, Map.iMapTileset2(i, j) & "|")
            Next
            Print(1, vbNewLine)
        Next
        Print(1, vbNewLine) 'Separator
        FileClose(1)
        ' The script goes beside the map under the same base name, where Open finds it by swapping
        ' the ".map" extension.
        FileOpen(1, sF.FileName & ".trn", OpenMode.Output)
        Print(1, Map.TransmuteScript)
        FileClose(1)

        MsgBox("Saved")
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' A fresh Form1 gives an empty map; this form is disposed first, as the new one's Load
        ' never returns.
        Dim fm As New Form1
        Me.Dispose()
        fm.Show()
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If [oF].ShowDialog() <> DialogResult.OK Then Exit Sub
        If [oF].FileName = "" Then Exit Sub
        Try
            LoadMap([oF].FileName)
            ' The script is cleared first, so if the ".trn" read fails the old map's script is not
            ' kept.
            Map.TransmuteScript = ""
            ' The last 4 characters are replaced, which assumes a 4-character extension such as
            ' ".map". The map is already loaded if this file is missing and "Open failed" is
            ' shown.
            ' The script is read whole, as Save printed it.
            Map.TransmuteScript = IO.File.ReadAllText(Mid([oF].FileName, 1, Len([oF].FileName) - 4) & ".trn", System.Text.Encoding.Default)
        Catch e1 As Exception
            MsgBox("Open failed")
        End Try
    End Sub
    ''' <summary>
    ''' Reads every line into a 25-by-7 table, parses the first 24 rows of each block into the Map
    ''' grids, then draws every cell into the back buffer and minimaps. n records the stage for the
    ''' error message: 1-7 for the block being parsed and 8 for drawing.
    ''' </summary>
    Sub LoadMap(ByVal fname As String)
        Dim n, c As Integer
        Dim t() As String, sep() As Char
        Dim s As String, i, cnt, j, jj, k, i1 As Integer
        Dim curcnt2 As Integer
        Try
            ' Held for the whole load and cleared on both success and failure.
            Map.bNoEvents = True
            s = "|"
            sep = s.ToCharArray
            t = Nothing
            ' The first index is the row within a block (0-24), and the second is the block (0-6).
            Dim lines(24, 6) As String
            LoadTileMapMat()
            n = 0
            FileOpen(1, fname, OpenMode.Input)
            Map.mapName = LineInput(1)

            ' After 25 lines j wraps to 0 and k moves on, so each separator line lands in row 24
            ' and is never parsed; a line past the seventh block indexes k = 7, throws, and
            ' reaches the Catch.
            While Not EOF(1)
                lines(j, k) = LineInput(1)
                j += 1
                If j > 24 Then j = 0 : k += 1
            End While
            FileClose(1)

            For i = 0 To 6
                For cnt = 0 To 23
                    ' A short file leaves entries Nothing, so Split throws and the load stops with
                    ' an error.
                    t = lines(cnt, i).Split(sep)
                    For Each y As String In t
                        ' Each row ends with "|", so Split gives 33 pieces and the empty 33rd is
                        ' dropped here; any extra values are ignored too.
                        If curcnt2 >= 32 Then Exit For
                        ' A value starting with "A" is skipped, but the column still advances, so
                        ' that cell keeps its earlier content.
                        If Mid(y, 1, 1) <> "A" Then
                            Select Case i
                                Case 0
                                    'Ground Layer
                                    n = 1
                                    Map.iMap(curcnt2, cnt).num = y
                                Case 1
                                    ' Layer 1
                                    n = 2
                                    Map.iLayer1(curcnt2, cnt).num = y
                                Case 2
                                    ' Layer 2
                                    n = 3
                                    Map.iLayer2(curcnt2, cnt).num = y
                                Case 3
                                    'Clip Regions
                                    n = 4
                                    ' A non-numeric value makes CDbl throw and ends the load.
                                    If CDbl(y) = 0 Then
                                        Map.iMap(curcnt2, cnt).clip = False
                                    Else
                                        Map.iMap(curcnt2, cnt).clip = True
                                    End If
                                Case 4
                                    'Ground Tileset
                                    n = 5
                                    Map.iMapTileset(curcnt2, cnt) = CInt(y)
                                Case 5
                                    'Detail Tileset
                                    n = 6
                                    Map.iMapTileset1(curcnt2, cnt) = CInt(y)
                                Case 6
                                    ' Layer 1 Tileset
                                    n = 7
                                    Map.iMapTileset2(curcnt2, cnt) = CInt(y)
                            End Select
                        End If
                        curcnt2 += 1
                    Next
                    ' Resets the column for the next row.
                    curcnt2 = 0
                Next cnt
            Next i
            n = 8
            ' 768 cells set i1 to 0-767, within the maximum of 825.
            pb.Visible = True : pb.Maximum = 825
            ' Cells are drawn through the spare tile BTile, so the left tile the pen draws from
            ' (bmplTileUse) stays as it was picked.
            For jj = 0 To 23
                For c = 0 To 31
                    ' A cell holding an "A" label kept it through the load, and keeps its picture.
                    If Mid(Map.iMap(c, jj).num, 1, 1) <> "A" Then
                        ' The tile goes through BTile into the back buffer at 32-pixel spacing and
                        ' into the ground minimap bMM at 8-pixel spacing.
                        Map.BTile.DrawImage(Map.bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(Map.iMap(c, jj).num).x, Map.iTile(Map.iMap(c, jj).num).y, 32, 32), GraphicsUnit.Pixel)
                        Map.bb.DrawImage(Map.bmpBTile, c * 32, jj * 32, New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
                        Map.bMM.DrawImage(Map.bmpBTile, c * 8, jj * 8, New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
                    Else
                        ' Copies the cell's current back-buffer picture into BTile, so any
                        ' upper-layer tile drawn next is stacked on that picture.
                        Map.BTile.DrawImage(Map.bmpBB, New Rectangle(0, 0, 32, 32), New Rectangle(c * 32, jj * 32, 32, 32), GraphicsUnit.Pixel)
                    End If
                    ' An upper-layer cell whose num is "99999" or an "A" label is not drawn.
                    If Map.iLayer1(c, jj).num <> "99999" AndAlso Mid(Map.iLayer1(c, jj).num, 1, 1) <> "A" Then
                        ' Upper layers come from bmpTilesT and are drawn onto BTile on top of its
                        ' ground, then copied to the back buffer and to their own minimap; Layer 2
                        ' stacks on Layer 1 in the same way.
                        Map.BTile.DrawImage(Map.bmpTilesT, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(Map.iLayer1(c, jj).num).x, Map.iTile(Map.iLayer1(c, jj).num).y, 32, 32), GraphicsUnit.Pixel)
                        Map.bb.DrawImage(Map.bmpBTile, c * 32, jj * 32, New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
                        Map.bMM1.DrawImage(Map.bmpBTile, c * 8, jj * 8, New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
                    End If
                    If Map.iLayer2(c, jj).num <> "99999" AndAlso Mid(Map.iLayer2(c, jj).num, 1, 1) <> "A" Then
                        Map.BTile.DrawImage(Map.bmpTilesT, New Rectangle(0, 0, 32, 32), New Rectangle(Map.iTile(Map.iLayer2(c, jj).num).x, Map.iTile(Map.iLayer2(c, jj).num).y, 32, 32), GraphicsUnit.Pixel)
                        Map.bb.DrawImage(Map.bmpBTile, c * 32, jj * 32, New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
                        Map.bMM2.DrawImage(Map.bmpBTile, c * 8, jj * 8, New Rectangle(0, 0, 32, 32), GraphicsUnit.Pixel)
                    End If
                    pb.Value = i1
                    i1 += 1
                Next
            Next
            pb.Visible = False
            Map.g.DrawImage(Map.bmpBB, New Rectangle(0 + Map.Offset, 0, 1024, 768), New Rectangle(0, 0, 1024, 768), GraphicsUnit.Pixel)
            Map.bNoEvents = False
            tMapName.Text = Map.mapName
            Me.Text = "Transmute"
            Exit Sub
        Catch ex As Exception
            ' Closes the file in case the error came while it was open; the message shows n and
            ' the exception text.
            FileClose(1)
            Map.bNoEvents = False
            MsgBox("Open map failed" + vbNewLine + CStr(n) + vbNewLine + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Fills TileMapInfo 0-1023 with the pixel positions of a 32x32 grid of 32-pixel tiles, row by
    ''' row; for example index 33 has i2 = 1 and i3 = 1, giving xLoc 32 and yLoc 32.
    ''' </summary>
    Sub LoadTileMapMat()
        Dim i, i2, i3 As Integer
        For i2 = 0 To 31
            For i3 = 0 To 31
                Map.TileMapInfo(i).xLoc = i3 * 32
                Map.TileMapInfo(i).yLoc = i2 * 32
                i += 1
            Next
        Next
    End Sub
    ''' <summary>
    ''' Buttons 2 to 5 each store the selected tile in their own slot (nF1 to nF4) and copy
    ''' bmplTileUse's top-left szTile square into that slot's two graphics, bbf and F.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Map.nF1 = Map.lSelected
        Map.bbf1.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        Map.F1.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Map.nF2 = Map.lSelected
        Map.bbf2.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        Map.F2.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Map.nF3 = Map.lSelected
        Map.bbf3.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        Map.F3.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Map.nF4 = Map.lSelected
        Map.bbf4.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        Map.F4.DrawImage(Map.bmplTileUse, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
    End Sub
    ''' <summary>
    ''' Changing the selected item in cbAnimList calls RefreshAnim.
    ''' </summary>
    Private Sub cbAnimList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAnimList.SelectedIndexChanged
        RefreshAnim()
    End Sub
End Class
