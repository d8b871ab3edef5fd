''' <summary>
''' A form that moves itself to 100,100 and enlarges when loaded, and disposes itself once closed.
''' </summary>
Public Class RawData

    Private Sub RawData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opens at 1100 by 700 pixels, replacing the designer's 292 by 266 size.
        Left = 100
        Top = 100
        Width = 1100
        Height = 700
    End Sub

    Private Sub RawData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub RawData_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' After this the instance cannot be shown again.
        Dispose()
    End Sub
End Class
