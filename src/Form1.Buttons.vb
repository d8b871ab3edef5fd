' Manages the map editor form's animation list, tileset choice, tool buttons and event modes.
' Adding or deleting an animation rewrites anim.lst in the startup folder from AnimList, then
' reloads it through LoadAnimLst and redraws it with DisplayAnimList, so the list is rebuilt from
' the file after each change. RefreshAnim previews the four frames of the selected animation by
' copying tiles from bmpTiles. The tool and event handlers share flags: an event button unchecks
' every tool and sets its own flag, and choosing a tool clears both event flags through NoEvent.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private Structure FillInfo
        Dim bFill As Boolean
    End Structure
#End Region

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        AnimTot = AnimTot + 1
        cbAnimList.Items.Add(AnimTot)

        AnimList(AnimTot).num = AnimTot
        AnimList(AnimTot).f1 = nF1
        AnimList(AnimTot).f2 = nF2
        AnimList(AnimTot).f3 = nF3
        AnimList(AnimTot).f4 = nF4

        FileOpen(1, Application.StartupPath & "\anim.lst", OpenMode.Output)
        Print(1, AnimTot & vbCrLf)
        For z As Integer = 0 To AnimTot
            Print(1, z & "|" & AnimList(z).f1 & "|" & AnimList(z).f2 & "|" & AnimList(z).f3 & "|" & AnimList(z).f4 & vbCrLf)
        Next
        FileClose(1)

        LoadAnimLst()
        DisplayAnimList()
    End Sub

    ''' <summary>
    ''' Removes the selected entry by rewriting the file without it and writing a header one lower.
    ''' The remaining lines keep their original index in the first field.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        FileOpen(1, Application.StartupPath & "\anim.lst", OpenMode.Output)
        Print(1, (AnimTot - 1) & vbCrLf)
        For z As Integer = 0 To AnimTot
            If z <> cbAnimList.SelectedIndex Then
                Print(1, z & "|" & AnimList(z).f1 & "|" & AnimList(z).f2 & "|" & AnimList(z).f3 & "|" & AnimList(z).f4 & vbCrLf)
            End If
        Next
        FileClose(1)
        LoadAnimLst()
        DisplayAnimList()
    End Sub
    ''' <summary>
    ''' Redraws the preview whenever the pointer moves over or leaves the combo box, so the frames
    ''' follow a new selection.
    ''' </summary>
    Private Sub cbAnimList_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAnimList.MouseLeave
        RefreshAnim()
    End Sub

    Private Sub cbAnimList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbAnimList.MouseMove
        RefreshAnim()
    End Sub
    ''' <summary>
    ''' For each frame field f1 to f4, iTile gives that tile's position in bmpTiles. The 32x32 tile
    ''' is drawn with BTile, and then the top-left szTile square of bmpBTile is copied to both bbfN
    ''' and FN. cbAnimList.SelectedIndex must be 0 or more, or AnimList(-1) is read.
    ''' </summary>
    Public Sub RefreshAnim()
        Dim nTile As Integer = AnimList(cbAnimList.SelectedIndex).f1

        BTile.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(nTile).x, iTile(nTile).y, 32, 32), GraphicsUnit.Pixel)
        bbf1.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        F1.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)

        nTile = AnimList(cbAnimList.SelectedIndex).f2
        BTile.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(nTile).x, iTile(nTile).y, 32, 32), GraphicsUnit.Pixel)
        bbf2.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        F2.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)

        nTile = AnimList(cbAnimList.SelectedIndex).f3
        BTile.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(nTile).x, iTile(nTile).y, 32, 32), GraphicsUnit.Pixel)
        bbf3.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        F3.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)

        nTile = AnimList(cbAnimList.SelectedIndex).f4
        BTile.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(nTile).x, iTile(nTile).y, 32, 32), GraphicsUnit.Pixel)
        bbf4.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
        F4.DrawImage(bmpBTile, 0, 0, New Rectangle(0, 0, szTile, szTile), GraphicsUnit.Pixel)
    End Sub
    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label11.MouseMove
    End Sub

    Private Sub pAnim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAnim.Click

    End Sub

    ''' <summary>
    ''' Uses the selected animation's first frame as the brush. The left button sets the left
    ''' selection and the right button sets the right one. If no tool is checked, the pen is checked
    ''' first. The label shows "A" followed by ResizeStr of the index with its first character
    ''' dropped by Mid(..., 2).
    ''' </summary>
    Private Sub pAnim_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pAnim.MouseDown
        If toolPen.Checked = False _
        AndAlso toolFill.Checked = False _
        AndAlso toolClip.Checked = False _
        AndAlso toolEraser.Checked = False Then
            toolPen.Checked = True
        End If
        bAnim = True

        Dim nTile As Integer = AnimList(cbAnimList.SelectedIndex).f1

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                lUse.Clear(Color.Black)
                lSelected = CInt(iTile(nTile).Num)
                lnum.Text = "A" & Mid(ResizeStr(cbAnimList.SelectedIndex), 2)
                lUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(nTile).x, iTile(nTile).y, 32, 32), GraphicsUnit.Pixel)
            Case Windows.Forms.MouseButtons.Right
                rUse.Clear(Color.Black)
                rSelected = CInt(iTile(nTile).Num)
                rnum.Text = "A" & Mid(ResizeStr(cbAnimList.SelectedIndex), 2)
                rUse.DrawImage(bmpTiles, New Rectangle(0, 0, 32, 32), New Rectangle(iTile(nTile).x, iTile(nTile).y, 32, 32), GraphicsUnit.Pixel)
        End Select
        bDirty = True
    End Sub

    ''' <summary>
    ''' Reads Tileset.lst, whose first line is the highest index and whose remaining lines are
    ''' "|"-separated. Every piece of a line is assigned to Filename in turn, so the last field
    ''' wins: "0|a.png" gives "a.png". Any error is reported in a message box.
    ''' </summary>
    Public Sub LoadTilesetList()
        Try
            Dim del$ = "|"
            'create a char array of delimiters
            Dim delimiter As Char() = del.ToCharArray()
            'define the variables 
            Dim substrings() As String = Nothing
            ' Buffers at most 1000 lines. A longer file raises an exception, which the Catch
            ' reports.
            Dim commands$() = New String(999) {}
            Dim filename$, thisCommand$, counter%, total%
            filename = Application.StartupPath & "\Tileset.lst"
            FileOpen(1, filename, OpenMode.Input)
            total = CInt(LineInput(1))
            Do While Not EOF(1)
                commands(counter) = LineInput(1)
                counter = counter + 1
            Loop
            FileClose(1)

            'use the split method to split the string
            Dim i%
            For i = 0 To total
                substrings = commands(i).Split(delimiter)
                For Each thisCommand In substrings
                    Tileset(i).Filename = thisCommand
                Next
            Next

            cbTileset.Items.Clear()

            For i = 0 To total
                cbTileset.Items.Add(i)
            Next
            cbTileset.Text = "0"

            ' Setting SelectedIndex fires cbTileset_SelectedIndexChanged, which loads the tileset
            ' bitmaps.
            cbTileset.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cbTileset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTileset.SelectedIndexChanged
        ' Load the Bitmap from a file 
        Dim newfilename As String = Tileset(cbTileset.SelectedIndex).Filename
        ' Builds the companion image name by dropping the last four characters (the extension) and
        ' appending "-t.png", so "a.png" becomes "a-t.png". A name shorter than four characters
        ' makes the Mid length negative and throws.
        Dim newfilenameT As String = Mid$(Tileset(cbTileset.SelectedIndex).Filename, 1, Len(Tileset(cbTileset.SelectedIndex).Filename) - 4) & "-t.png"
        bmpTiles = CType(Image.FromFile(Application.StartupPath & "/GFX/" & newfilename), Bitmap)
        bmpTilesT = CType(Image.FromFile(Application.StartupPath & "/GFX/" & newfilenameT), Bitmap)
    End Sub

#Region "Form Lovin"
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Each click creates a new Editor window preloaded with TransmuteScript.
        ed = New Editor
        ed.rtb.Clear()
        ed.rtb.Text = TransmuteScript
        ed.Show()
        ed.Focus()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the usual form closing sequence.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        End
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim f As New frmAbout
        f.Show()
        f.Focus()

    End Sub
#End Region

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Enters load-map event mode. The banner turns pink and all four tools are unchecked until
        ' a tool click calls NoEvent.
        bLoadmap = True
        lblEvent.Text = "Event Engaged"
        lblEvent.BackColor = Color.LightPink
        toolPen.Checked = False
        toolFill.Checked = False
        toolEraser.Checked = False
        toolClip.Checked = False
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Enters show-dialog event mode in the same way, using bShowDialog instead of bLoadmap.
        bShowDialog = True
        lblEvent.Text = "Event Engaged"
        lblEvent.BackColor = Color.LightPink
        toolPen.Checked = False
        toolFill.Checked = False
        toolEraser.Checked = False
        toolClip.Checked = False
    End Sub

    ''' <summary>
    ''' Checks the pen but leaves the other tools as they were. NoEvent then leaves event mode.
    ''' </summary>
    Private Sub toolPen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolPen.Click
        toolPen.Checked = True
        NoEvent()
    End Sub
    ''' <summary>
    ''' Clears both event flags and restores the labels to the numeric selections, replacing any
    ''' "A..." text set from the animation preview. It also re-enables both selection pictures and
    ''' sets bDirty.
    ''' </summary>
    Public Sub NoEvent()
        bShowDialog = False
        bLoadmap = False
        lnum.Text = lSelected
        rnum.Text = rSelected
        pSel.Enabled = True
        pSel_R.Enabled = True
        bDirty = True
    End Sub
    Private Sub toolFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolFill.Click
        toolFill.Checked = True
        NoEvent()

    End Sub

    Private Sub toolEraser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolEraser.Click
        toolEraser.Checked = True
        NoEvent()

    End Sub

    Private Sub toolClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolClip.Click
        toolClip.Checked = True
        NoEvent()
    End Sub
End Class
