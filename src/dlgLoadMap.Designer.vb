Option Strict Off
Option Explicit On
Partial Class dlgLoadMap
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents tXCoord As System.Windows.Forms.TextBox
	Friend WithEvents tYCoord As System.Windows.Forms.TextBox
	Friend WithEvents tZCoord As System.Windows.Forms.TextBox
	Friend WithEvents tTileX As System.Windows.Forms.TextBox
	Friend WithEvents tTileY As System.Windows.Forms.TextBox
	Friend WithEvents cTrigger As System.Windows.Forms.ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.tXCoord = New System.Windows.Forms.TextBox
		Me.tYCoord = New System.Windows.Forms.TextBox
		Me.tZCoord = New System.Windows.Forms.TextBox
		Me.tTileX = New System.Windows.Forms.TextBox
		Me.tTileY = New System.Windows.Forms.TextBox
		Me.cTrigger = New System.Windows.Forms.ComboBox
		Me.SuspendLayout()
		'
		'Label5
		'
		Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 8)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(80, 20)
		Me.Label5.TabIndex = 17
		Me.Label5.Text = "Map X Coord:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 32)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(80, 20)
		Me.Label1.TabIndex = 18
		Me.Label1.Text = "Map Y Coord:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label2
		'
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 56)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(80, 20)
		Me.Label2.TabIndex = 19
		Me.Label2.Text = "Map Z Coord:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label3
		'
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 88)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(80, 20)
		Me.Label3.TabIndex = 20
		Me.Label3.Text = "Tile X:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label4
		'
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 112)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(80, 20)
		Me.Label4.TabIndex = 21
		Me.Label4.Text = "Tile Y:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label6
		'
		Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 136)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(80, 20)
		Me.Label6.TabIndex = 22
		Me.Label6.Text = "Trigger:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(8, 160)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(80, 23)
		Me.Button1.TabIndex = 23
		Me.Button1.Text = "Apply"
		'
		'Button2
		'
		Me.Button2.Location = New System.Drawing.Point(184, 160)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(80, 23)
		Me.Button2.TabIndex = 24
		Me.Button2.Text = "Cancel"
		'
		'tXCoord
		'
		Me.tXCoord.Location = New System.Drawing.Point(88, 8)
		Me.tXCoord.Name = "tXCoord"
		Me.tXCoord.Size = New System.Drawing.Size(176, 20)
		Me.tXCoord.TabIndex = 25
		Me.tXCoord.Text = "0"
		'
		'tYCoord
		'
		Me.tYCoord.Location = New System.Drawing.Point(88, 32)
		Me.tYCoord.Name = "tYCoord"
		Me.tYCoord.Size = New System.Drawing.Size(176, 20)
		Me.tYCoord.TabIndex = 26
		Me.tYCoord.Text = "0"
		'
		'tZCoord
		'
		Me.tZCoord.Location = New System.Drawing.Point(88, 56)
		Me.tZCoord.Name = "tZCoord"
		Me.tZCoord.Size = New System.Drawing.Size(176, 20)
		Me.tZCoord.TabIndex = 27
		Me.tZCoord.Text = "0"
		'
		'tTileX
		'
		Me.tTileX.Location = New System.Drawing.Point(88, 86)
		Me.tTileX.Name = "tTileX"
		Me.tTileX.Size = New System.Drawing.Size(176, 20)
		Me.tTileX.TabIndex = 28
		Me.tTileX.Text = "0"
		'
		'tTileY
		'
		Me.tTileY.Location = New System.Drawing.Point(88, 112)
		Me.tTileY.Name = "tTileY"
		Me.tTileY.Size = New System.Drawing.Size(176, 20)
		Me.tTileY.TabIndex = 29
		Me.tTileY.Text = "0"
		'
		'cTrigger
		'
		Me.cTrigger.Items.AddRange(New Object() {"OnStep", "OnLeave", "OnClick"})
		Me.cTrigger.Location = New System.Drawing.Point(88, 136)
		Me.cTrigger.Name = "cTrigger"
		Me.cTrigger.Size = New System.Drawing.Size(176, 21)
		Me.cTrigger.TabIndex = 30
		Me.cTrigger.Text = "OnStep"
		'
		'dlgLoadMap
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(274, 192)
		Me.Controls.Add(Me.cTrigger)
		Me.Controls.Add(Me.tTileY)
		Me.Controls.Add(Me.tTileX)
		Me.Controls.Add(Me.tZCoord)
		Me.Controls.Add(Me.tYCoord)
		Me.Controls.Add(Me.tXCoord)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label5)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "dlgLoadMap"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Loadmap"
		Me.TopMost = True
		Me.ResumeLayout(False)

	End Sub

#End Region 
End Class
