<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgShowDialog
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tDialogText = New System.Windows.Forms.TextBox()
        Me.tTileY = New System.Windows.Forms.TextBox()
        Me.tTileX = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cTrigger = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tDialogText
        '
        Me.tDialogText.Location = New System.Drawing.Point(8, 120)
        Me.tDialogText.Multiline = True
        Me.tDialogText.Name = "tDialogText"
        Me.tDialogText.Size = New System.Drawing.Size(256, 64)
        Me.tDialogText.TabIndex = 36
        Me.tDialogText.Text = ""
        '
        'tTileY
        '
        Me.tTileY.Location = New System.Drawing.Point(88, 32)
        Me.tTileY.Name = "tTileY"
        Me.tTileY.Size = New System.Drawing.Size(176, 20)
        Me.tTileY.TabIndex = 34
        Me.tTileY.Text = "0"
        '
        'tTileX
        '
        Me.tTileX.Location = New System.Drawing.Point(88, 8)
        Me.tTileX.Name = "tTileX"
        Me.tTileX.Size = New System.Drawing.Size(176, 20)
        Me.tTileX.TabIndex = 33
        Me.tTileX.Text = "0"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(256, 20)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Dialog Text"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Tile Y:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Tile X:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(184, 192)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 23)
        Me.Button2.TabIndex = 38
        Me.Button2.Text = "Cancel"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 192)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 37
        Me.Button1.Text = "Apply"
        '
        'cTrigger
        '
        Me.cTrigger.Items.AddRange(New Object() {"OnStep", "OnLeave", "OnClick"})
        Me.cTrigger.Location = New System.Drawing.Point(88, 64)
        Me.cTrigger.Name = "cTrigger"
        Me.cTrigger.Size = New System.Drawing.Size(176, 21)
        Me.cTrigger.TabIndex = 40
        Me.cTrigger.Text = "OnStep"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Trigger:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgShowDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(274, 224)
        Me.Controls.Add(Me.cTrigger)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tDialogText)
        Me.Controls.Add(Me.tTileY)
        Me.Controls.Add(Me.tTileX)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "dlgShowDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dlgShowDialog"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tDialogText As System.Windows.Forms.TextBox
    Friend WithEvents tTileY As System.Windows.Forms.TextBox
    Friend WithEvents tTileX As System.Windows.Forms.TextBox
    Friend WithEvents cTrigger As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
#End Region
End Class
