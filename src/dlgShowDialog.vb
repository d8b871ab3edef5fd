Public Class dlgShowDialog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any empty field aborts silently and leaves the dialog open; text is not trimmed, so
        ' spaces alone pass.
        If tTileX.Text = "" Or tTileY.Text = "" Or cTrigger.Text = "" Or tDialogText.Text = "" Then
            Exit Sub
        End If

        Dim currentscript As String, added As String
        Dim breaks

        'Sets up break characters
        breaks = Chr(13) & Chr(10)

        'Seperate the added script, the end, and the rest of the file
        added = "<Tile>" & breaks & ".X=" & tTileX.Text & breaks & ".Y=" & tTileY.Text & breaks & ".Trigger=" & cTrigger.Text & breaks & _
            "ShowDialog(" & tDialogText.Text & ")" & breaks & "</Tile>"
        ' Drops the last 12 characters, the length of "</Transmute>", so the script must end
        ' exactly with that tag; any trailing whitespace would leave part of the tag behind.
        currentscript = Mid(Map.TransmuteScript, 1, Len(Map.TransmuteScript) - 12)

        'Add the seperated parts with the new items added in
        Map.TransmuteScript = currentscript & breaks & added & breaks & breaks & "</Transmute>"
        Map.bShowDialog = False 'Reset the variable so the user can make a NEW ShowDialog
        Me.Dispose()            'Close the form

    End Sub
End Class
