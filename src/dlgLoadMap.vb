' Builds a Loadmap tile entry from the dialog's fields and inserts it before the closing tag of
' Map.TransmuteScript, then clears Map.bLoadmap and disposes the dialog, while Button2 disposes it
' unchanged.
Option Strict Off
Option Explicit On
Partial Public Class dlgLoadMap
    Inherits System.Windows.Forms.Form
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mcontentArea, LoadmapStart As String

        ' If any field is blank, the click does nothing and the dialog stays open.
        If tTileX.Text = "" Or tTileY.Text = "" Or tXCoord.Text = "" Or tYCoord.Text = "" Or tZCoord.Text = "" Or cTrigger.Text = "" Then Exit Sub

        LoadmapStart = "<Tile>" & vbCrLf & ".X=" & tTileX.Text & vbCrLf & _
        ".Y=" & tTileY.Text & vbCrLf & _
        ".Trigger=" & cTrigger.Text & vbCrLf & _
        "Loadmap(" & tXCoord.Text & "," & tYCoord.Text & "," & tZCoord.Text & ")" & vbCrLf & _
        "</Tile>"

        ' Drops the last 12 characters, the length of "</Transmute>", so the script must end
        ' exactly with that tag.
        mcontentArea = Mid(Map.TransmuteScript, 1, Len(Map.TransmuteScript) - 12)


        ' Puts the closing tag back after the new entry, so each confirmed dialog adds one more
        ' tile.
        Map.TransmuteScript = mcontentArea & vbCrLf & LoadmapStart & vbCrLf & vbCrLf & "</Transmute>"

        Map.bLoadmap = False

        Me.Dispose()

    End Sub
End Class
