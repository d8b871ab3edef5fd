<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RawData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tDat As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tDat = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'tDat
        '
        Me.tDat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tDat.Location = New System.Drawing.Point(0, 0)
        Me.tDat.Multiline = True
        Me.tDat.Name = "tDat"
        Me.tDat.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tDat.Size = New System.Drawing.Size(292, 266)
        Me.tDat.TabIndex = 0
        Me.tDat.Text = ""
        '
        'RawData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.tDat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "RawData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Raw Data"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
