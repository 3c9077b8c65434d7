<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Sk_FrmMfgStock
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
	Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents MaskEdBox1 As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents MaskEdBox2 As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskEdBox3 As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Text16 As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sk_FrmMfgStock))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.Text1 = New System.Windows.Forms.TextBox
Me.MaskEdBox1 = New System.Windows.Forms.MaskedTextBox
Me.Text2 = New System.Windows.Forms.TextBox
Me.Text5 = New System.Windows.Forms.TextBox
Me.Text7 = New System.Windows.Forms.TextBox
Me.Text8 = New System.Windows.Forms.TextBox
Me.Text9 = New System.Windows.Forms.TextBox
Me.Text11 = New System.Windows.Forms.TextBox
Me.Text13 = New System.Windows.Forms.TextBox
Me.Command4 = New System.Windows.Forms.Button
Me.MaskEdBox2 = New System.Windows.Forms.MaskedTextBox
Me.MaskEdBox3 = New System.Windows.Forms.MaskedTextBox
Me.Command3 = New System.Windows.Forms.Button
Me.Command1 = New System.Windows.Forms.Button
Me.Command2 = New System.Windows.Forms.Button
Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
Me.Frame1 = New System.Windows.Forms.GroupBox
Me.Check4 = New System.Windows.Forms.CheckBox
Me.Check2 = New System.Windows.Forms.CheckBox
Me.Check1 = New System.Windows.Forms.CheckBox
Me.Text4 = New System.Windows.Forms.TextBox
Me.Label1 = New System.Windows.Forms.Label
Me.Label4 = New System.Windows.Forms.Label
Me.Frame2 = New System.Windows.Forms.GroupBox
Me.Text3 = New System.Windows.Forms.TextBox
Me.Text6 = New System.Windows.Forms.TextBox
Me.Label10 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.Label5 = New System.Windows.Forms.Label
Me.Label6 = New System.Windows.Forms.Label
Me.Label7 = New System.Windows.Forms.Label
Me.Label8 = New System.Windows.Forms.Label
Me.Label9 = New System.Windows.Forms.Label
Me.Label12 = New System.Windows.Forms.Label
Me.Frame3 = New System.Windows.Forms.Panel
Me.Text16 = New System.Windows.Forms.TextBox
Me.dg = New System.Windows.Forms.DataGridView
Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.dgf2 = New System.Windows.Forms.DataGridView
Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn
CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
Me.Frame1.SuspendLayout()
Me.Frame2.SuspendLayout()
Me.Frame3.SuspendLayout()
CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.dgf2, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'ToolTip1
'
Me.ToolTip1.IsBalloon = True
Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
Me.ToolTip1.ToolTipTitle = "Production Ledger Entry"
'
'Text1
'
Me.Text1.AcceptsReturn = True
Me.Text1.BackColor = System.Drawing.SystemColors.Window
Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text1.CausesValidation = False
Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text1.Location = New System.Drawing.Point(92, 16)
Me.Text1.Name = "Text1"
Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text1.Size = New System.Drawing.Size(98, 20)
Me.Text1.TabIndex = 0
Me.ToolTip1.SetToolTip(Me.Text1, "Serial No.(Numerical only) Press - F2: Existing Records, Insert: New Record, Pg D" & _
        "own: Next Record, Pg Up: Previous Record.")
'
'MaskEdBox1
'
Me.MaskEdBox1.AllowPromptAsInput = False
Me.MaskEdBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.MaskEdBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.MaskEdBox1.Location = New System.Drawing.Point(275, 16)
Me.MaskEdBox1.Mask = "##/##/####"
Me.MaskEdBox1.Name = "MaskEdBox1"
Me.MaskEdBox1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
Me.MaskEdBox1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
Me.MaskEdBox1.Size = New System.Drawing.Size(89, 22)
Me.MaskEdBox1.TabIndex = 1
Me.ToolTip1.SetToolTip(Me.MaskEdBox1, "Enter Date [DD/MM/YYYY Format]")
'
'Text2
'
Me.Text2.AcceptsReturn = True
Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text2.Location = New System.Drawing.Point(327, 32)
Me.Text2.Name = "Text2"
Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text2.Size = New System.Drawing.Size(82, 20)
Me.Text2.TabIndex = 5
Me.ToolTip1.SetToolTip(Me.Text2, "Press 'Enter' OR 'Double Click'  To Open List For Selection")
'
'Text5
'
Me.Text5.AcceptsReturn = True
Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Text5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text5.Location = New System.Drawing.Point(47, 31)
Me.Text5.Name = "Text5"
Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text5.Size = New System.Drawing.Size(185, 20)
Me.Text5.TabIndex = 3
Me.ToolTip1.SetToolTip(Me.Text5, "Press 'Enter' OR 'Double Click'  To Open List For Selection Or Press F9 Or Ctrl+A" & _
        " To Move Up Or Down")
'
'Text7
'
Me.Text7.AcceptsReturn = True
Me.Text7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Text7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text7.Location = New System.Drawing.Point(467, 32)
Me.Text7.Name = "Text7"
Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text7.Size = New System.Drawing.Size(73, 20)
Me.Text7.TabIndex = 7
Me.ToolTip1.SetToolTip(Me.Text7, "Press 'Enter' OR 'Double Click'  To Open List For Selection")
'
'Text8
'
Me.Text8.AcceptsReturn = True
Me.Text8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text8.Location = New System.Drawing.Point(4, 31)
Me.Text8.Name = "Text8"
Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text8.Size = New System.Drawing.Size(41, 20)
Me.Text8.TabIndex = 2
Me.ToolTip1.SetToolTip(Me.Text8, "Press 'Enter' OR 'Double Click'  To Open List For Selection.")
'
'Text9
'
Me.Text9.AcceptsReturn = True
Me.Text9.BackColor = System.Drawing.SystemColors.Window
Me.Text9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text9.Location = New System.Drawing.Point(412, 32)
Me.Text9.Name = "Text9"
Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text9.Size = New System.Drawing.Size(53, 20)
Me.Text9.TabIndex = 6
Me.Text9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.Text9, "Enter Qty (Numerical Only)")
'
'Text11
'
Me.Text11.AcceptsReturn = True
Me.Text11.BackColor = System.Drawing.SystemColors.Window
Me.Text11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text11.Location = New System.Drawing.Point(612, 32)
Me.Text11.Name = "Text11"
Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text11.Size = New System.Drawing.Size(61, 20)
Me.Text11.TabIndex = 9
Me.Text11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.Text11, "Enter/Auto Rate Comes")
'
'Text13
'
Me.Text13.AcceptsReturn = True
Me.Text13.BackColor = System.Drawing.SystemColors.Window
Me.Text13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text13.Location = New System.Drawing.Point(675, 32)
Me.Text13.Name = "Text13"
Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text13.Size = New System.Drawing.Size(73, 20)
Me.Text13.TabIndex = 10
Me.Text13.TabStop = False
Me.Text13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.Text13, "Gross Value(Rate x Qty).")
'
'Command4
'
Me.Command4.BackColor = System.Drawing.Color.Lime
Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Command4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command4.Location = New System.Drawing.Point(750, 24)
Me.Command4.Name = "Command4"
Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command4.Size = New System.Drawing.Size(35, 29)
Me.Command4.TabIndex = 11
Me.Command4.Text = "&OK"
Me.ToolTip1.SetToolTip(Me.Command4, "Press Alt+O To Save Selected Data.")
Me.Command4.UseVisualStyleBackColor = False
'
'MaskEdBox2
'
Me.MaskEdBox2.AllowPromptAsInput = False
Me.MaskEdBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.MaskEdBox2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.MaskEdBox2.Location = New System.Drawing.Point(236, 31)
Me.MaskEdBox2.Mask = "##/##/####"
Me.MaskEdBox2.Name = "MaskEdBox2"
Me.MaskEdBox2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
Me.MaskEdBox2.Size = New System.Drawing.Size(89, 22)
Me.MaskEdBox2.TabIndex = 4
Me.ToolTip1.SetToolTip(Me.MaskEdBox2, "Enter Date [DD/MM/YYYY Format]")
'
'MaskEdBox3
'
Me.MaskEdBox3.AllowPromptAsInput = False
Me.MaskEdBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.MaskEdBox3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.MaskEdBox3.Location = New System.Drawing.Point(544, 31)
Me.MaskEdBox3.Mask = "##/####"
Me.MaskEdBox3.Name = "MaskEdBox3"
Me.MaskEdBox3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
Me.MaskEdBox3.Size = New System.Drawing.Size(65, 22)
Me.MaskEdBox3.TabIndex = 8
Me.ToolTip1.SetToolTip(Me.MaskEdBox3, "Enter Expire Date [MM/YYYY Format]")
'
'Command3
'
Me.Command3.BackColor = System.Drawing.Color.Lime
Me.Command3.CausesValidation = False
Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Command3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command3.Location = New System.Drawing.Point(217, 6)
Me.Command3.Name = "Command3"
Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command3.Size = New System.Drawing.Size(98, 25)
Me.Command3.TabIndex = 15
Me.Command3.Text = "&Close"
Me.ToolTip1.SetToolTip(Me.Command3, "Press Alt+C To Close.")
Me.Command3.UseVisualStyleBackColor = False
'
'Command1
'
Me.Command1.BackColor = System.Drawing.Color.Lime
Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Command1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command1.Location = New System.Drawing.Point(114, 6)
Me.Command1.Name = "Command1"
Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command1.Size = New System.Drawing.Size(98, 25)
Me.Command1.TabIndex = 14
Me.Command1.Text = "&Delete"
Me.ToolTip1.SetToolTip(Me.Command1, "Press Alt+D To Delete.")
Me.Command1.UseVisualStyleBackColor = False
'
'Command2
'
Me.Command2.BackColor = System.Drawing.Color.Lime
Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Command2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command2.Location = New System.Drawing.Point(11, 6)
Me.Command2.Name = "Command2"
Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command2.Size = New System.Drawing.Size(98, 25)
Me.Command2.TabIndex = 13
Me.Command2.Text = "&Accept"
Me.ToolTip1.SetToolTip(Me.Command2, "Press Alt+A/M To Accept/Modify.")
Me.Command2.UseVisualStyleBackColor = False
'
'MSHFlexGrid2
'
Me.MSHFlexGrid2.DataSource = Nothing
Me.MSHFlexGrid2.Location = New System.Drawing.Point(4, 16)
Me.MSHFlexGrid2.Name = "MSHFlexGrid2"
Me.MSHFlexGrid2.OcxState = CType(resources.GetObject("MSHFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
Me.MSHFlexGrid2.Size = New System.Drawing.Size(289, 353)
Me.MSHFlexGrid2.TabIndex = 39
'
'Frame1
'
Me.Frame1.CausesValidation = False
Me.Frame1.Controls.Add(Me.Check4)
Me.Frame1.Controls.Add(Me.Check2)
Me.Frame1.Controls.Add(Me.Check1)
Me.Frame1.Controls.Add(Me.Text1)
Me.Frame1.Controls.Add(Me.Text4)
Me.Frame1.Controls.Add(Me.MaskEdBox1)
Me.Frame1.Controls.Add(Me.Label1)
Me.Frame1.Controls.Add(Me.Label4)
Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(4, 0)
Me.Frame1.Name = "Frame1"
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(789, 49)
Me.Frame1.TabIndex = 16
Me.Frame1.TabStop = False
'
'Check4
'
Me.Check4.BackColor = System.Drawing.SystemColors.Control
Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
Me.Check4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Check4.Location = New System.Drawing.Point(508, 60)
Me.Check4.Name = "Check4"
Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Check4.Size = New System.Drawing.Size(65, 17)
Me.Check4.TabIndex = 35
Me.Check4.TabStop = False
Me.Check4.Text = "Check4"
Me.Check4.UseVisualStyleBackColor = False
'
'Check2
'
Me.Check2.BackColor = System.Drawing.SystemColors.Control
Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
Me.Check2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Check2.Location = New System.Drawing.Point(112, 68)
Me.Check2.Name = "Check2"
Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Check2.Size = New System.Drawing.Size(73, 17)
Me.Check2.TabIndex = 34
Me.Check2.TabStop = False
Me.Check2.Text = "Check2"
Me.Check2.UseVisualStyleBackColor = False
Me.Check2.Visible = False
'
'Check1
'
Me.Check1.BackColor = System.Drawing.SystemColors.Control
Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
Me.Check1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Check1.Location = New System.Drawing.Point(44, 68)
Me.Check1.Name = "Check1"
Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Check1.Size = New System.Drawing.Size(65, 17)
Me.Check1.TabIndex = 33
Me.Check1.TabStop = False
Me.Check1.Text = "Check1"
Me.Check1.UseVisualStyleBackColor = False
Me.Check1.Visible = False
'
'Text4
'
Me.Text4.AcceptsReturn = True
Me.Text4.BackColor = System.Drawing.SystemColors.Window
Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text4.Location = New System.Drawing.Point(256, 52)
Me.Text4.Name = "Text4"
Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text4.Size = New System.Drawing.Size(57, 20)
Me.Text4.TabIndex = 17
Me.Text4.TabStop = False
Me.Text4.Visible = False
'
'Label1
'
Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(6, 16)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(81, 19)
Me.Label1.TabIndex = 19
Me.Label1.Text = "SERIAL NO"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
Me.Label4.Location = New System.Drawing.Point(203, 16)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(66, 21)
Me.Label4.TabIndex = 18
Me.Label4.Text = "DATE"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Frame2
'
Me.Frame2.Controls.Add(Me.Text3)
Me.Frame2.Controls.Add(Me.Text2)
Me.Frame2.Controls.Add(Me.Text5)
Me.Frame2.Controls.Add(Me.Text6)
Me.Frame2.Controls.Add(Me.Text7)
Me.Frame2.Controls.Add(Me.Text8)
Me.Frame2.Controls.Add(Me.Text9)
Me.Frame2.Controls.Add(Me.Text11)
Me.Frame2.Controls.Add(Me.Text13)
Me.Frame2.Controls.Add(Me.Command4)
Me.Frame2.Controls.Add(Me.MaskEdBox2)
Me.Frame2.Controls.Add(Me.MaskEdBox3)
Me.Frame2.Controls.Add(Me.Label10)
Me.Frame2.Controls.Add(Me.Label2)
Me.Frame2.Controls.Add(Me.Label3)
Me.Frame2.Controls.Add(Me.Label5)
Me.Frame2.Controls.Add(Me.Label6)
Me.Frame2.Controls.Add(Me.Label7)
Me.Frame2.Controls.Add(Me.Label8)
Me.Frame2.Controls.Add(Me.Label9)
Me.Frame2.Controls.Add(Me.Label12)
Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(4, 44)
Me.Frame2.Name = "Frame2"
Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame2.Size = New System.Drawing.Size(789, 57)
Me.Frame2.TabIndex = 20
Me.Frame2.TabStop = False
'
'Text3
'
Me.Text3.AcceptsReturn = True
Me.Text3.BackColor = System.Drawing.SystemColors.Window
Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text3.Location = New System.Drawing.Point(340, 72)
Me.Text3.Name = "Text3"
Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text3.Size = New System.Drawing.Size(53, 20)
Me.Text3.TabIndex = 36
Me.Text3.TabStop = False
'
'Text6
'
Me.Text6.AcceptsReturn = True
Me.Text6.BackColor = System.Drawing.SystemColors.Window
Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text6.Location = New System.Drawing.Point(8, 60)
Me.Text6.Name = "Text6"
Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text6.Size = New System.Drawing.Size(29, 20)
Me.Text6.TabIndex = 21
Me.Text6.TabStop = False
'
'Label10
'
Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label10.Location = New System.Drawing.Point(544, 12)
Me.Label10.Name = "Label10"
Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label10.Size = New System.Drawing.Size(64, 17)
Me.Label10.TabIndex = 37
Me.Label10.Text = "EXP DATE"
Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label2
'
Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(328, 12)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(81, 17)
Me.Label2.TabIndex = 29
Me.Label2.Text = "PROTOCOL"
Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label3
'
Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(48, 12)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(183, 17)
Me.Label3.TabIndex = 28
Me.Label3.Text = "PRODUCT NAME"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label5
'
Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(467, 12)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(73, 17)
Me.Label5.TabIndex = 27
Me.Label5.Text = "BATCH NO"
Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label6
'
Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label6.Location = New System.Drawing.Point(4, 12)
Me.Label6.Name = "Label6"
Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label6.Size = New System.Drawing.Size(40, 17)
Me.Label6.TabIndex = 26
Me.Label6.Text = "TYPE"
Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label7
'
Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(236, 12)
Me.Label7.Name = "Label7"
Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label7.Size = New System.Drawing.Size(89, 17)
Me.Label7.TabIndex = 25
Me.Label7.Text = "DATE"
Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label8
'
Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label8.Location = New System.Drawing.Point(412, 12)
Me.Label8.Name = "Label8"
Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label8.Size = New System.Drawing.Size(52, 17)
Me.Label8.TabIndex = 24
Me.Label8.Text = "QTY"
Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label9
'
Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label9.Location = New System.Drawing.Point(612, 12)
Me.Label9.Name = "Label9"
Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label9.Size = New System.Drawing.Size(58, 17)
Me.Label9.TabIndex = 23
Me.Label9.Text = "RATE"
Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Label12
'
Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label12.Location = New System.Drawing.Point(675, 12)
Me.Label12.Name = "Label12"
Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label12.Size = New System.Drawing.Size(73, 17)
Me.Label12.TabIndex = 22
Me.Label12.Text = "AMOUNT"
Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'Frame3
'
Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(214, Byte), Integer))
Me.Frame3.Controls.Add(Me.Command3)
Me.Frame3.Controls.Add(Me.Command1)
Me.Frame3.Controls.Add(Me.Command2)
Me.Frame3.Controls.Add(Me.Text16)
Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame3.Location = New System.Drawing.Point(467, 384)
Me.Frame3.Name = "Frame3"
Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame3.Size = New System.Drawing.Size(328, 39)
Me.Frame3.TabIndex = 31
'
'Text16
'
Me.Text16.AcceptsReturn = True
Me.Text16.BackColor = System.Drawing.SystemColors.Window
Me.Text16.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text16.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text16.Location = New System.Drawing.Point(200, 80)
Me.Text16.Name = "Text16"
Me.Text16.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text16.Size = New System.Drawing.Size(65, 20)
Me.Text16.TabIndex = 32
Me.Text16.TabStop = False
Me.Text16.Text = "Text3"
Me.Text16.Visible = False
'
'dg
'
Me.dg.AllowUserToAddRows = False
Me.dg.AllowUserToDeleteRows = False
Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12})
Me.dg.Location = New System.Drawing.Point(4, 107)
Me.dg.Name = "dg"
Me.dg.ReadOnly = True
Me.dg.RowHeadersVisible = False
Me.dg.Size = New System.Drawing.Size(791, 271)
Me.dg.TabIndex = 39
Me.dg.TabStop = False
'
'Column1
'
Me.Column1.HeaderText = "TYPE"
Me.Column1.Name = "Column1"
Me.Column1.ReadOnly = True
'
'Column2
'
Me.Column2.HeaderText = "PARTICULARS"
Me.Column2.Name = "Column2"
Me.Column2.ReadOnly = True
Me.Column2.Width = 180
'
'Column3
'
Me.Column3.HeaderText = "DATE"
Me.Column3.Name = "Column3"
Me.Column3.ReadOnly = True
'
'Column4
'
Me.Column4.HeaderText = "PROTOCOL"
Me.Column4.Name = "Column4"
Me.Column4.ReadOnly = True
Me.Column4.Width = 180
'
'Column5
'
Me.Column5.HeaderText = "QTY"
Me.Column5.Name = "Column5"
Me.Column5.ReadOnly = True
'
'Column6
'
Me.Column6.HeaderText = "BATCH NO"
Me.Column6.Name = "Column6"
Me.Column6.ReadOnly = True
'
'Column7
'
Me.Column7.HeaderText = "EXP.DATE"
Me.Column7.Name = "Column7"
Me.Column7.ReadOnly = True
'
'Column8
'
Me.Column8.HeaderText = "RATE"
Me.Column8.Name = "Column8"
Me.Column8.ReadOnly = True
'
'Column9
'
Me.Column9.HeaderText = "AMOUNT"
Me.Column9.Name = "Column9"
Me.Column9.ReadOnly = True
'
'Column10
'
Me.Column10.HeaderText = "Pno1"
Me.Column10.Name = "Column10"
Me.Column10.ReadOnly = True
'
'Column11
'
Me.Column11.HeaderText = "ProtocolSno"
Me.Column11.Name = "Column11"
Me.Column11.ReadOnly = True
'
'Column12
'
Me.Column12.HeaderText = "ConvQty"
Me.Column12.Name = "Column12"
Me.Column12.ReadOnly = True
'
'dgf2
'
Me.dgf2.AllowUserToAddRows = False
Me.dgf2.AllowUserToDeleteRows = False
Me.dgf2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.dgf2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.dgf2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.Column14, Me.Column15})
Me.dgf2.Location = New System.Drawing.Point(26, 142)
Me.dgf2.Name = "dgf2"
Me.dgf2.ReadOnly = True
Me.dgf2.RowHeadersVisible = False
Me.dgf2.Size = New System.Drawing.Size(324, 323)
Me.dgf2.TabIndex = 40
Me.dgf2.Visible = False
'
'Column13
'
Me.Column13.HeaderText = "No"
Me.Column13.Name = "Column13"
Me.Column13.ReadOnly = True
'
'Column14
'
Me.Column14.HeaderText = "Date"
Me.Column14.Name = "Column14"
Me.Column14.ReadOnly = True
'
'Column15
'
Me.Column15.HeaderText = "N.Items"
Me.Column15.Name = "Column15"
Me.Column15.ReadOnly = True
'
'Sk_FrmMfgStock
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
Me.ClientSize = New System.Drawing.Size(797, 425)
Me.Controls.Add(Me.dgf2)
Me.Controls.Add(Me.dg)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Frame2)
Me.Controls.Add(Me.Frame3)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(3, 21)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "Sk_FrmMfgStock"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Production Ledger Entry"
CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
Me.Frame1.ResumeLayout(False)
Me.Frame1.PerformLayout()
Me.Frame2.ResumeLayout(False)
Me.Frame2.PerformLayout()
Me.Frame3.ResumeLayout(False)
Me.Frame3.PerformLayout()
CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.dgf2, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents dgf2 As System.Windows.Forms.DataGridView
    Public WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region 
End Class
