Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds every child control through InitializeComponent, so fields declared WithEvents are
    ''' assigned before any handler bound to them can fire.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the components container only when called with disposing True; a False call
        ' skips it and goes straight to the base class.
        If disposing Then
            ' The components container can be Nothing, so it is checked before being disposed.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases and disposes the form's child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' TabPage1 is the "Tiles" tab, TabPage2 the "Tools" tab and TabPage4 the "Events" tab.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Button1 is "Raw Data" on the Tools tab, and Button2 to Button5 are "Frame 1" to "Frame 4" on
    ''' the Tiles tab.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' Button6 is "Add" and Button7 is "Remove" in the Animations group; Button8 to Button10 sit on
    ''' the Events tab.
    ''' </summary>
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label7 to Label10 caption frames 1 to 4 above pFrame1 to pFrame4.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Menu order does not follow the field numbers: File holds MenuItem4 New, MenuItem5 Open,
    ''' MenuItem3 Save and MenuItem6 Exit, and MenuItem2 is About.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Timer1 is enabled at construction and is held by the components container, so the disposing
    ''' path in Dispose releases it.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.pMiniMap = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbTileset = New System.Windows.Forms.ComboBox
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.pTiles = New System.Windows.Forms.PictureBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.pFrame4 = New System.Windows.Forms.PictureBox
        Me.pFrame3 = New System.Windows.Forms.PictureBox
        Me.pFrame2 = New System.Windows.Forms.PictureBox
        Me.pFrame1 = New System.Windows.Forms.PictureBox
        Me.cbAnimList = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.pAnim = New System.Windows.Forms.PictureBox
        Me.toolClip = New System.Windows.Forms.RadioButton
        Me.rnum = New System.Windows.Forms.Label
        Me.lnum = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.b6 = New System.Windows.Forms.RadioButton
        Me.b5 = New System.Windows.Forms.RadioButton
        Me.b4 = New System.Windows.Forms.RadioButton
        Me.b3 = New System.Windows.Forms.RadioButton
        Me.b2 = New System.Windows.Forms.RadioButton
        Me.b1 = New System.Windows.Forms.RadioButton
        Me.toolEraser = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.r2 = New System.Windows.Forms.RadioButton
        Me.r1 = New System.Windows.Forms.RadioButton
        Me.rG = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.tMapName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cGrid = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCoord = New System.Windows.Forms.Label
        Me.pSel_R = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.pSel = New System.Windows.Forms.PictureBox
        Me.toolFill = New System.Windows.Forms.RadioButton
        Me.toolPen = New System.Windows.Forms.RadioButton
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.sF = New System.Windows.Forms.SaveFileDialog
        Me.oF = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblEvent = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pMiniMap
        '
        Me.pMiniMap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pMiniMap.Location = New System.Drawing.Point(0, 0)
        Me.pMiniMap.Name = "pMiniMap"
        Me.pMiniMap.Size = New System.Drawing.Size(256, 192)
        Me.pMiniMap.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 192)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(256, 792)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cbTileset)
        Me.TabPage1.Controls.Add(Me.VScrollBar1)
        Me.TabPage1.Controls.Add(Me.HScrollBar1)
        Me.TabPage1.Controls.Add(Me.pTiles)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(248, 766)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tiles"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(184, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(56, 24)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "Frame 4"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(128, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(56, 24)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "Frame 3"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(64, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(56, 24)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Frame 2"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 24)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Frame 1"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 20)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Tileset"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbTileset
        '
        Me.cbTileset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTileset.Location = New System.Drawing.Point(64, 24)
        Me.cbTileset.Name = "cbTileset"
        Me.cbTileset.Size = New System.Drawing.Size(176, 21)
        Me.cbTileset.TabIndex = 3
        Me.cbTileset.Text = "1"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 32
        Me.VScrollBar1.Location = New System.Drawing.Point(224, 48)
        Me.VScrollBar1.Maximum = 1024
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 696)
        Me.VScrollBar1.SmallChange = 32
        Me.VScrollBar1.TabIndex = 2
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 32
        Me.HScrollBar1.Location = New System.Drawing.Point(8, 744)
        Me.HScrollBar1.Maximum = 1024
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(216, 17)
        Me.HScrollBar1.SmallChange = 32
        Me.HScrollBar1.TabIndex = 1
        '
        'pTiles
        '
        Me.pTiles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pTiles.Location = New System.Drawing.Point(8, 48)
        Me.pTiles.Name = "pTiles"
        Me.pTiles.Size = New System.Drawing.Size(216, 696)
        Me.pTiles.TabIndex = 0
        Me.pTiles.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lblEvent)
        Me.TabPage4.Controls.Add(Me.Button10)
        Me.TabPage4.Controls.Add(Me.Button9)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(248, 766)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Events"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(128, 72)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(112, 24)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "ShowDialog"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(8, 72)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 24)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "Loadmap"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(8, 8)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(232, 23)
        Me.Button8.TabIndex = 0
        Me.Button8.Text = "Open Editor"
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(256, 776)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1016, 208)
        Me.TabControl2.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.toolClip)
        Me.TabPage2.Controls.Add(Me.rnum)
        Me.TabPage2.Controls.Add(Me.lnum)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.toolEraser)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.pSel_R)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.pSel)
        Me.TabPage2.Controls.Add(Me.toolFill)
        Me.TabPage2.Controls.Add(Me.toolPen)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1008, 182)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Tools"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.pFrame4)
        Me.GroupBox3.Controls.Add(Me.pFrame3)
        Me.GroupBox3.Controls.Add(Me.pFrame2)
        Me.GroupBox3.Controls.Add(Me.pFrame1)
        Me.GroupBox3.Controls.Add(Me.cbAnimList)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.pAnim)
        Me.GroupBox3.Location = New System.Drawing.Point(384, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 136)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Animations"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(136, 104)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(56, 24)
        Me.Button7.TabIndex = 39
        Me.Button7.Text = "Remove"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(136, 64)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(56, 24)
        Me.Button6.TabIndex = 38
        Me.Button6.Text = "Add"
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 16)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Frames"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(104, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 16)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "4"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(72, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "3"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(40, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "2"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "1"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pFrame4
        '
        Me.pFrame4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pFrame4.Location = New System.Drawing.Point(104, 96)
        Me.pFrame4.Name = "pFrame4"
        Me.pFrame4.Size = New System.Drawing.Size(32, 32)
        Me.pFrame4.TabIndex = 32
        Me.pFrame4.TabStop = False
        '
        'pFrame3
        '
        Me.pFrame3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pFrame3.Location = New System.Drawing.Point(72, 96)
        Me.pFrame3.Name = "pFrame3"
        Me.pFrame3.Size = New System.Drawing.Size(32, 32)
        Me.pFrame3.TabIndex = 31
        Me.pFrame3.TabStop = False
        '
        'pFrame2
        '
        Me.pFrame2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pFrame2.Location = New System.Drawing.Point(40, 96)
        Me.pFrame2.Name = "pFrame2"
        Me.pFrame2.Size = New System.Drawing.Size(32, 32)
        Me.pFrame2.TabIndex = 30
        Me.pFrame2.TabStop = False
        '
        'pFrame1
        '
        Me.pFrame1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pFrame1.Location = New System.Drawing.Point(8, 96)
        Me.pFrame1.Name = "pFrame1"
        Me.pFrame1.Size = New System.Drawing.Size(32, 32)
        Me.pFrame1.TabIndex = 29
        Me.pFrame1.TabStop = False
        '
        'cbAnimList
        '
        Me.cbAnimList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAnimList.Location = New System.Drawing.Point(48, 32)
        Me.cbAnimList.Name = "cbAnimList"
        Me.cbAnimList.Size = New System.Drawing.Size(144, 21)
        Me.cbAnimList.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(48, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 16)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Animation List"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Anim"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pAnim
        '
        Me.pAnim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pAnim.Location = New System.Drawing.Point(8, 32)
        Me.pAnim.Name = "pAnim"
        Me.pAnim.Size = New System.Drawing.Size(32, 32)
        Me.pAnim.TabIndex = 25
        Me.pAnim.TabStop = False
        '
        'toolClip
        '
        Me.toolClip.Appearance = System.Windows.Forms.Appearance.Button
        Me.toolClip.Location = New System.Drawing.Point(48, 0)
        Me.toolClip.Name = "toolClip"
        Me.toolClip.Size = New System.Drawing.Size(32, 24)
        Me.toolClip.TabIndex = 19
        Me.toolClip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rnum
        '
        Me.rnum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rnum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rnum.Location = New System.Drawing.Point(104, 160)
        Me.rnum.Name = "rnum"
        Me.rnum.Size = New System.Drawing.Size(64, 16)
        Me.rnum.TabIndex = 18
        Me.rnum.Text = "00000"
        Me.rnum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnum
        '
        Me.lnum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lnum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnum.Location = New System.Drawing.Point(24, 160)
        Me.lnum.Name = "lnum"
        Me.lnum.Size = New System.Drawing.Size(64, 16)
        Me.lnum.TabIndex = 17
        Me.lnum.Text = "00000"
        Me.lnum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.b6)
        Me.GroupBox2.Controls.Add(Me.b5)
        Me.GroupBox2.Controls.Add(Me.b4)
        Me.GroupBox2.Controls.Add(Me.b3)
        Me.GroupBox2.Controls.Add(Me.b2)
        Me.GroupBox2.Controls.Add(Me.b1)
        Me.GroupBox2.Location = New System.Drawing.Point(88, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(96, 72)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Brush Size"
        '
        'b6
        '
        Me.b6.Appearance = System.Windows.Forms.Appearance.Button
        Me.b6.BackColor = System.Drawing.SystemColors.Control
        Me.b6.Location = New System.Drawing.Point(56, 40)
        Me.b6.Name = "b6"
        Me.b6.Size = New System.Drawing.Size(24, 24)
        Me.b6.TabIndex = 24
        Me.b6.Text = "6"
        Me.b6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'b5
        '
        Me.b5.Appearance = System.Windows.Forms.Appearance.Button
        Me.b5.BackColor = System.Drawing.SystemColors.Control
        Me.b5.Location = New System.Drawing.Point(32, 40)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(24, 24)
        Me.b5.TabIndex = 23
        Me.b5.Text = "5"
        Me.b5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'b4
        '
        Me.b4.Appearance = System.Windows.Forms.Appearance.Button
        Me.b4.BackColor = System.Drawing.SystemColors.Control
        Me.b4.Location = New System.Drawing.Point(8, 40)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(24, 24)
        Me.b4.TabIndex = 22
        Me.b4.Text = "4"
        Me.b4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'b3
        '
        Me.b3.Appearance = System.Windows.Forms.Appearance.Button
        Me.b3.BackColor = System.Drawing.SystemColors.Control
        Me.b3.Location = New System.Drawing.Point(56, 16)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(24, 24)
        Me.b3.TabIndex = 21
        Me.b3.Text = "3"
        Me.b3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'b2
        '
        Me.b2.Appearance = System.Windows.Forms.Appearance.Button
        Me.b2.BackColor = System.Drawing.SystemColors.Control
        Me.b2.Location = New System.Drawing.Point(32, 16)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(24, 24)
        Me.b2.TabIndex = 20
        Me.b2.Text = "2"
        Me.b2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'b1
        '
        Me.b1.Appearance = System.Windows.Forms.Appearance.Button
        Me.b1.BackColor = System.Drawing.SystemColors.Control
        Me.b1.Checked = True
        Me.b1.Location = New System.Drawing.Point(8, 16)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(24, 24)
        Me.b1.TabIndex = 19
        Me.b1.TabStop = True
        Me.b1.Text = "1"
        Me.b1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'toolEraser
        '
        Me.toolEraser.Appearance = System.Windows.Forms.Appearance.Button
        Me.toolEraser.Location = New System.Drawing.Point(16, 48)
        Me.toolEraser.Name = "toolEraser"
        Me.toolEraser.Size = New System.Drawing.Size(32, 24)
        Me.toolEraser.TabIndex = 15
        Me.toolEraser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(184, 152)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Raw Data"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.r2)
        Me.GroupBox1.Controls.Add(Me.r1)
        Me.GroupBox1.Controls.Add(Me.rG)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tMapName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cGrid)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblCoord)
        Me.GroupBox1.Location = New System.Drawing.Point(184, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 136)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Quick Info"
        '
        'r2
        '
        Me.r2.Appearance = System.Windows.Forms.Appearance.Button
        Me.r2.BackColor = System.Drawing.Color.White
        Me.r2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2.ForeColor = System.Drawing.Color.Yellow
        Me.r2.Location = New System.Drawing.Point(56, 56)
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(24, 24)
        Me.r2.TabIndex = 20
        Me.r2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'r1
        '
        Me.r1.Appearance = System.Windows.Forms.Appearance.Button
        Me.r1.BackColor = System.Drawing.Color.Aqua
        Me.r1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1.ForeColor = System.Drawing.Color.Yellow
        Me.r1.Location = New System.Drawing.Point(32, 56)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(24, 24)
        Me.r1.TabIndex = 19
        Me.r1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rG
        '
        Me.rG.Appearance = System.Windows.Forms.Appearance.Button
        Me.rG.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rG.Checked = True
        Me.rG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rG.ForeColor = System.Drawing.Color.Yellow
        Me.rG.Location = New System.Drawing.Point(8, 56)
        Me.rG.Name = "rG"
        Me.rG.Size = New System.Drawing.Size(24, 24)
        Me.rG.TabIndex = 18
        Me.rG.TabStop = True
        Me.rG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Layer"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tMapName
        '
        Me.tMapName.Location = New System.Drawing.Point(80, 16)
        Me.tMapName.Name = "tMapName"
        Me.tMapName.Size = New System.Drawing.Size(112, 20)
        Me.tMapName.TabIndex = 16
        Me.tMapName.Text = "Default"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Map Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cGrid
        '
        Me.cGrid.Appearance = System.Windows.Forms.Appearance.Button
        Me.cGrid.Checked = True
        Me.cGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cGrid.Location = New System.Drawing.Point(8, 88)
        Me.cGrid.Name = "cGrid"
        Me.cGrid.Size = New System.Drawing.Size(56, 24)
        Me.cGrid.TabIndex = 14
        Me.cGrid.Text = "Grid On"
        Me.cGrid.Visible = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 20)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Cursor Coordinate"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCoord
        '
        Me.lblCoord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCoord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCoord.Location = New System.Drawing.Point(112, 112)
        Me.lblCoord.Name = "lblCoord"
        Me.lblCoord.Size = New System.Drawing.Size(80, 20)
        Me.lblCoord.TabIndex = 12
        Me.lblCoord.Text = "( 0 , 0 )"
        Me.lblCoord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pSel_R
        '
        Me.pSel_R.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pSel_R.Location = New System.Drawing.Point(104, 96)
        Me.pSel_R.Name = "pSel_R"
        Me.pSel_R.Size = New System.Drawing.Size(64, 64)
        Me.pSel_R.TabIndex = 12
        Me.pSel_R.TabStop = False
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Tile Selected"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pSel
        '
        Me.pSel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pSel.Location = New System.Drawing.Point(24, 96)
        Me.pSel.Name = "pSel"
        Me.pSel.Size = New System.Drawing.Size(64, 64)
        Me.pSel.TabIndex = 3
        Me.pSel.TabStop = False
        '
        'toolFill
        '
        Me.toolFill.Appearance = System.Windows.Forms.Appearance.Button
        Me.toolFill.Location = New System.Drawing.Point(16, 24)
        Me.toolFill.Name = "toolFill"
        Me.toolFill.Size = New System.Drawing.Size(32, 24)
        Me.toolFill.TabIndex = 2
        Me.toolFill.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'toolPen
        '
        Me.toolPen.Appearance = System.Windows.Forms.Appearance.Button
        Me.toolPen.Checked = True
        Me.toolPen.Location = New System.Drawing.Point(16, 0)
        Me.toolPen.Name = "toolPen"
        Me.toolPen.Size = New System.Drawing.Size(32, 24)
        Me.toolPen.TabIndex = 1
        Me.toolPen.TabStop = True
        Me.toolPen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem3, Me.MenuItem6})
        Me.MenuItem1.Text = "File"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "&New"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "&Open"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "&Save"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "&Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "About"
        '
        'pb
        '
        Me.pb.Dock = System.Windows.Forms.DockStyle.Top
        Me.pb.Location = New System.Drawing.Point(0, 0)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(1274, 16)
        Me.pb.TabIndex = 4
        Me.pb.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'lblEvent
        '
        Me.lblEvent.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblEvent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEvent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEvent.Location = New System.Drawing.Point(8, 48)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(232, 20)
        Me.lblEvent.TabIndex = 16
        Me.lblEvent.Text = "Event Disengaged"
        Me.lblEvent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1274, 983)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pMiniMap)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Transmute"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
