<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SK_FrmRorder
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents Text20 As System.Windows.Forms.TextBox
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents MaskEdBox1 As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label34 As System.Windows.Forms.Label
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Label35 As System.Windows.Forms.Label
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Label36 As System.Windows.Forms.Label
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label39 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label40 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label42 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label43 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label44 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label45 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label46 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label47 As System.Windows.Forms.Label
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Label48 As System.Windows.Forms.Label
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Frame4 As System.Windows.Forms.Panel
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text12 As System.Windows.Forms.TextBox
	Public WithEvents Text13 As System.Windows.Forms.TextBox
	Public WithEvents Text14 As System.Windows.Forms.TextBox
	Public WithEvents Text18 As System.Windows.Forms.TextBox
	Public WithEvents Text21 As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.Text20 = New System.Windows.Forms.TextBox()
		Me.Label32 = New System.Windows.Forms.Label()
		Me.MaskEdBox1 = New System.Windows.Forms.MaskedTextBox()
		Me.Label33 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Label34 = New System.Windows.Forms.Label()
		Me.Text10 = New System.Windows.Forms.TextBox()
		Me.Label35 = New System.Windows.Forms.Label()
		Me.Text6 = New System.Windows.Forms.TextBox()
		Me.Label36 = New System.Windows.Forms.Label()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Label38 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label39 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label40 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label41 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label42 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label43 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label44 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label45 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label46 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Label47 = New System.Windows.Forms.Label()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Label48 = New System.Windows.Forms.Label()
		Me.Text9 = New System.Windows.Forms.TextBox()
		Me.Frame4 = New System.Windows.Forms.Panel()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Check3 = New System.Windows.Forms.CheckBox()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Text7 = New System.Windows.Forms.TextBox()
		Me.Text8 = New System.Windows.Forms.TextBox()
		Me.Text12 = New System.Windows.Forms.TextBox()
		Me.Text13 = New System.Windows.Forms.TextBox()
		Me.Text14 = New System.Windows.Forms.TextBox()
		Me.Text18 = New System.Windows.Forms.TextBox()
		Me.Text21 = New System.Windows.Forms.TextBox()
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
		Me.ToolTip1.ToolTipTitle = "Release Order"
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.Label31)
		Me.Frame1.Controls.Add(Me.Text20)
		Me.Frame1.Controls.Add(Me.Label32)
		Me.Frame1.Controls.Add(Me.MaskEdBox1)
		Me.Frame1.Controls.Add(Me.Label33)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.Label34)
		Me.Frame1.Controls.Add(Me.Text10)
		Me.Frame1.Controls.Add(Me.Label35)
		Me.Frame1.Controls.Add(Me.Text6)
		Me.Frame1.Controls.Add(Me.Label36)
		Me.Frame1.Controls.Add(Me.Text2)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.Location = New System.Drawing.Point(8, 2)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(624, 108)
		Me.Frame1.TabIndex = 50
		Me.Frame1.Text = " Release Order "
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.Location = New System.Drawing.Point(10, 22)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(86, 20)
		Me.Label31.TabIndex = 51
		Me.Label31.Text = "Type"
		'
		'Text20
		'
		Me.Text20.AcceptsReturn = True
		Me.Text20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text20.Location = New System.Drawing.Point(100, 21)
		Me.Text20.Name = "Text20"
		Me.Text20.Size = New System.Drawing.Size(200, 22)
		Me.Text20.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.Text20, "Release Order Type. Press Enter Or Double Click For The List.")
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.Location = New System.Drawing.Point(316, 22)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(60, 20)
		Me.Label32.TabIndex = 53
		Me.Label32.Text = "Date"
		'
		'MaskEdBox1
		'
		Me.MaskEdBox1.AllowPromptAsInput = False
		Me.MaskEdBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MaskEdBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaskEdBox1.Mask = "##/##/####"
		Me.MaskEdBox1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
		Me.MaskEdBox1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		Me.MaskEdBox1.Location = New System.Drawing.Point(380, 21)
		Me.MaskEdBox1.Name = "MaskEdBox1"
		Me.MaskEdBox1.Size = New System.Drawing.Size(90, 22)
		Me.MaskEdBox1.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.MaskEdBox1, "Enter Date [DD/MM/YYYY Format]")
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.Location = New System.Drawing.Point(10, 50)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(86, 20)
		Me.Label33.TabIndex = 55
		Me.Label33.Text = "R.Order No."
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Location = New System.Drawing.Point(100, 49)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(200, 22)
		Me.Text1.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.Text1, "Release Order No. Press F2 For Previous Entries.")
		'
		'Label34
		'
		Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.Location = New System.Drawing.Point(316, 50)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(60, 20)
		Me.Label34.TabIndex = 57
		Me.Label34.Text = "Ref. No."
		'
		'Text10
		'
		Me.Text10.AcceptsReturn = True
		Me.Text10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text10.Location = New System.Drawing.Point(380, 49)
		Me.Text10.Name = "Text10"
		Me.Text10.Size = New System.Drawing.Size(234, 22)
		Me.Text10.TabIndex = 4
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.Location = New System.Drawing.Point(10, 78)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(86, 20)
		Me.Label35.TabIndex = 59
		Me.Label35.Text = "I-Slip No."
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text6.Location = New System.Drawing.Point(100, 77)
		Me.Text6.Name = "Text6"
		Me.Text6.Size = New System.Drawing.Size(200, 22)
		Me.Text6.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.Text6, "I-Slip No. Press F2 Or Enter For The Tested Slips.")
		'
		'Label36
		'
		Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.Location = New System.Drawing.Point(316, 78)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(60, 20)
		Me.Label36.TabIndex = 61
		Me.Label36.Text = "Material"
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text2.Location = New System.Drawing.Point(380, 77)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(234, 22)
		Me.Text2.TabIndex = 62
		Me.Text2.ReadOnly = True
		Me.Text2.TabStop = False
		'
		'Frame2
		'
		Me.Frame2.Controls.Add(Me.Label38)
		Me.Frame2.Controls.Add(Me.Label24)
		Me.Frame2.Controls.Add(Me.Label39)
		Me.Frame2.Controls.Add(Me.Label22)
		Me.Frame2.Controls.Add(Me.Label40)
		Me.Frame2.Controls.Add(Me.Label8)
		Me.Frame2.Controls.Add(Me.Label41)
		Me.Frame2.Controls.Add(Me.Label23)
		Me.Frame2.Controls.Add(Me.Label42)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Label43)
		Me.Frame2.Controls.Add(Me.Label12)
		Me.Frame2.Controls.Add(Me.Label44)
		Me.Frame2.Controls.Add(Me.Label15)
		Me.Frame2.Controls.Add(Me.Label45)
		Me.Frame2.Controls.Add(Me.Label17)
		Me.Frame2.Controls.Add(Me.Label46)
		Me.Frame2.Controls.Add(Me.Label18)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.Location = New System.Drawing.Point(8, 112)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(624, 118)
		Me.Frame2.TabIndex = 63
		Me.Frame2.Text = " I-Slip Details "
		'
		'Label38
		'
		Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label38.Location = New System.Drawing.Point(10, 20)
		Me.Label38.Name = "Label38"
		Me.Label38.Size = New System.Drawing.Size(86, 20)
		Me.Label38.TabIndex = 64
		Me.Label38.Text = "Slip Date"
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.White
		Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.Location = New System.Drawing.Point(100, 20)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(90, 20)
		Me.Label24.TabIndex = 65
		Me.Label24.Text = ""
		'
		'Label39
		'
		Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label39.Location = New System.Drawing.Point(200, 20)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(70, 20)
		Me.Label39.TabIndex = 66
		Me.Label39.Text = "Product"
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.White
		Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.Location = New System.Drawing.Point(274, 20)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(340, 20)
		Me.Label22.TabIndex = 67
		Me.Label22.Text = ""
		'
		'Label40
		'
		Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label40.Location = New System.Drawing.Point(10, 46)
		Me.Label40.Name = "Label40"
		Me.Label40.Size = New System.Drawing.Size(86, 20)
		Me.Label40.TabIndex = 68
		Me.Label40.Text = "Batch No."
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.White
		Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(100, 46)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(90, 20)
		Me.Label8.TabIndex = 69
		Me.Label8.Text = ""
		'
		'Label41
		'
		Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label41.Location = New System.Drawing.Point(200, 46)
		Me.Label41.Name = "Label41"
		Me.Label41.Size = New System.Drawing.Size(70, 20)
		Me.Label41.TabIndex = 70
		Me.Label41.Text = "A.R. No."
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.White
		Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.Location = New System.Drawing.Point(274, 46)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(80, 20)
		Me.Label23.TabIndex = 71
		Me.Label23.Text = ""
		'
		'Label42
		'
		Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label42.Location = New System.Drawing.Point(364, 46)
		Me.Label42.Name = "Label42"
		Me.Label42.Size = New System.Drawing.Size(76, 20)
		Me.Label42.TabIndex = 72
		Me.Label42.Text = "Quantity"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.White
		Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(444, 46)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(170, 20)
		Me.Label5.TabIndex = 73
		Me.Label5.Text = ""
		'
		'Label43
		'
		Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label43.Location = New System.Drawing.Point(10, 72)
		Me.Label43.Name = "Label43"
		Me.Label43.Size = New System.Drawing.Size(86, 20)
		Me.Label43.TabIndex = 74
		Me.Label43.Text = "Mfg. Date"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.White
		Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(100, 72)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(90, 20)
		Me.Label12.TabIndex = 75
		Me.Label12.Text = ""
		'
		'Label44
		'
		Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label44.Location = New System.Drawing.Point(200, 72)
		Me.Label44.Name = "Label44"
		Me.Label44.Size = New System.Drawing.Size(70, 20)
		Me.Label44.TabIndex = 76
		Me.Label44.Text = "Exp. Date"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.White
		Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.Location = New System.Drawing.Point(274, 72)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(80, 20)
		Me.Label15.TabIndex = 77
		Me.Label15.Text = ""
		'
		'Label45
		'
		Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label45.Location = New System.Drawing.Point(364, 72)
		Me.Label45.Name = "Label45"
		Me.Label45.Size = New System.Drawing.Size(76, 20)
		Me.Label45.TabIndex = 78
		Me.Label45.Text = "Mfg. By"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.White
		Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(444, 72)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(170, 20)
		Me.Label17.TabIndex = 79
		Me.Label17.Text = ""
		'
		'Label46
		'
		Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label46.Location = New System.Drawing.Point(200, 96)
		Me.Label46.Name = "Label46"
		Me.Label46.Size = New System.Drawing.Size(70, 20)
		Me.Label46.TabIndex = 80
		Me.Label46.Text = "Supplier"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.White
		Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.Location = New System.Drawing.Point(274, 96)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(340, 20)
		Me.Label18.TabIndex = 81
		Me.Label18.Text = ""
		'
		'Frame3
		'
		Me.Frame3.Controls.Add(Me.Label47)
		Me.Frame3.Controls.Add(Me.Text4)
		Me.Frame3.Controls.Add(Me.Label48)
		Me.Frame3.Controls.Add(Me.Text9)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.Location = New System.Drawing.Point(8, 232)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(624, 56)
		Me.Frame3.TabIndex = 82
		Me.Frame3.Text = " Release "
		'
		'Label47
		'
		Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label47.Location = New System.Drawing.Point(10, 22)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(86, 20)
		Me.Label47.TabIndex = 83
		Me.Label47.Text = "Standard"
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text4.Location = New System.Drawing.Point(100, 21)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(300, 22)
		Me.Text4.TabIndex = 5
		'
		'Label48
		'
		Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label48.Location = New System.Drawing.Point(416, 22)
		Me.Label48.Name = "Label48"
		Me.Label48.Size = New System.Drawing.Size(76, 20)
		Me.Label48.TabIndex = 85
		Me.Label48.Text = "Release Qty"
		'
		'Text9
		'
		Me.Text9.AcceptsReturn = True
		Me.Text9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text9.Location = New System.Drawing.Point(496, 21)
		Me.Text9.Name = "Text9"
		Me.Text9.Size = New System.Drawing.Size(118, 22)
		Me.Text9.TabIndex = 6
		'
		'Frame4
		'
		Me.Frame4.Controls.Add(Me.Command2)
		Me.Frame4.Controls.Add(Me.Command1)
		Me.Frame4.Controls.Add(Me.Command4)
		Me.Frame4.Controls.Add(Me.Command3)
		Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(214, Byte), Integer))
		Me.Frame4.Location = New System.Drawing.Point(150, 292)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(350, 42)
		Me.Frame4.TabIndex = 87
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.Lime
		Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.Location = New System.Drawing.Point(10, 8)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(79, 25)
		Me.Command2.TabIndex = 20
		Me.Command2.Text = "&Accept"
		Me.Command2.UseVisualStyleBackColor = False
		Me.ToolTip1.SetToolTip(Me.Command2, "Press Alt+A/M To Accept/Modify.")
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.Lime
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.Location = New System.Drawing.Point(94, 8)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(79, 25)
		Me.Command1.TabIndex = 21
		Me.Command1.Text = "Dele&te"
		Me.Command1.UseVisualStyleBackColor = False
		Me.ToolTip1.SetToolTip(Me.Command1, "Press Alt+T To Delete.")
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.Color.Lime
		Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.Location = New System.Drawing.Point(178, 8)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(79, 25)
		Me.Command4.TabIndex = 22
		Me.Command4.Text = "&Preview"
		Me.Command4.UseVisualStyleBackColor = False
		Me.ToolTip1.SetToolTip(Me.Command4, "Press Alt+P To Preview.")
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.Color.Lime
		Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.Location = New System.Drawing.Point(262, 8)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(79, 25)
		Me.Command3.TabIndex = 23
		Me.Command3.Text = "&Close"
		Me.Command3.UseVisualStyleBackColor = False
		Me.ToolTip1.SetToolTip(Me.Command3, "Press Alt+C To Close.")
		'
		'Check1
		'
		Me.Check1.Location = New System.Drawing.Point(10, 302)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(17, 13)
		Me.Check1.TabIndex = 92
		Me.Check1.Text = "Check1"
		Me.Check1.TabStop = False
		Me.Check1.Visible = False
		'
		'Check3
		'
		Me.Check3.Location = New System.Drawing.Point(30, 302)
		Me.Check3.Name = "Check3"
		Me.Check3.Size = New System.Drawing.Size(17, 13)
		Me.Check3.TabIndex = 93
		Me.Check3.Text = "Check3"
		Me.Check3.TabStop = False
		Me.Check3.Visible = False
		'
		'Check4
		'
		Me.Check4.Location = New System.Drawing.Point(50, 302)
		Me.Check4.Name = "Check4"
		Me.Check4.Size = New System.Drawing.Size(17, 13)
		Me.Check4.TabIndex = 94
		Me.Check4.Text = "Check4"
		Me.Check4.TabStop = False
		Me.Check4.Visible = False
		'
		'Text7
		'
		Me.Text7.AcceptsReturn = True
		Me.Text7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text7.Location = New System.Drawing.Point(520, 302)
		Me.Text7.Name = "Text7"
		Me.Text7.Size = New System.Drawing.Size(12, 22)
		Me.Text7.TabIndex = 95
		Me.Text7.TabStop = False
		Me.Text7.Visible = False
		'
		'Text8
		'
		Me.Text8.AcceptsReturn = True
		Me.Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text8.Location = New System.Drawing.Point(534, 302)
		Me.Text8.Name = "Text8"
		Me.Text8.Size = New System.Drawing.Size(12, 22)
		Me.Text8.TabIndex = 96
		Me.Text8.TabStop = False
		Me.Text8.Visible = False
		'
		'Text12
		'
		Me.Text12.AcceptsReturn = True
		Me.Text12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text12.Location = New System.Drawing.Point(548, 302)
		Me.Text12.Name = "Text12"
		Me.Text12.Size = New System.Drawing.Size(12, 22)
		Me.Text12.TabIndex = 97
		Me.Text12.TabStop = False
		Me.Text12.Visible = False
		'
		'Text13
		'
		Me.Text13.AcceptsReturn = True
		Me.Text13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text13.Location = New System.Drawing.Point(562, 302)
		Me.Text13.Name = "Text13"
		Me.Text13.Size = New System.Drawing.Size(12, 22)
		Me.Text13.TabIndex = 98
		Me.Text13.Text = "1"
		Me.Text13.TabStop = False
		Me.Text13.Visible = False
		'
		'Text14
		'
		Me.Text14.AcceptsReturn = True
		Me.Text14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text14.Location = New System.Drawing.Point(576, 302)
		Me.Text14.Name = "Text14"
		Me.Text14.Size = New System.Drawing.Size(12, 22)
		Me.Text14.TabIndex = 99
		Me.Text14.TabStop = False
		Me.Text14.Visible = False
		'
		'Text18
		'
		Me.Text18.AcceptsReturn = True
		Me.Text18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text18.Location = New System.Drawing.Point(590, 302)
		Me.Text18.Name = "Text18"
		Me.Text18.Size = New System.Drawing.Size(12, 22)
		Me.Text18.TabIndex = 100
		Me.Text18.TabStop = False
		Me.Text18.Visible = False
		'
		'Text21
		'
		Me.Text21.AcceptsReturn = True
		Me.Text21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text21.Location = New System.Drawing.Point(604, 302)
		Me.Text21.Name = "Text21"
		Me.Text21.Size = New System.Drawing.Size(12, 22)
		Me.Text21.TabIndex = 101
		Me.Text21.TabStop = False
		Me.Text21.Visible = False
		'
		'SK_FrmRorder
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(640, 340)
		Me.Controls.Add(Me.Text21)
		Me.Controls.Add(Me.Text18)
		Me.Controls.Add(Me.Text14)
		Me.Controls.Add(Me.Text13)
		Me.Controls.Add(Me.Text12)
		Me.Controls.Add(Me.Text8)
		Me.Controls.Add(Me.Text7)
		Me.Controls.Add(Me.Check4)
		Me.Controls.Add(Me.Check3)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.Name = "SK_FrmRorder"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "  Release Order"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
