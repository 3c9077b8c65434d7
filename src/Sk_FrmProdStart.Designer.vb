<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sk_FrmProdStart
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
	Public WithEvents MSHFlexGrid3 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents CommandCreateProtocol As System.Windows.Forms.Button
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents MaskEdBox1 As System.Windows.Forms.MaskedTextBox
	Public WithEvents MaskEdBox2 As System.Windows.Forms.MaskedTextBox
	Public WithEvents MaskEdBox3 As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents MaskEdBox4 As System.Windows.Forms.MaskedTextBox
	Public WithEvents MaskEdBox5 As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Frame7 As System.Windows.Forms.Panel
	Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents dgReg As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents dglist1 As System.Windows.Forms.DataGridView
    Public WithEvents dglist2 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents dgReport As System.Windows.Forms.DataGridView
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sk_FrmProdStart))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.MaskEdBox1 = New System.Windows.Forms.MaskedTextBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.MaskEdBox4 = New System.Windows.Forms.MaskedTextBox()
		Me.MaskEdBox5 = New System.Windows.Forms.MaskedTextBox()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.dglist1 = New System.Windows.Forms.DataGridView()
		Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dglist2 = New System.Windows.Forms.DataGridView()
		Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgReport = New System.Windows.Forms.DataGridView()
		Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgReg = New System.Windows.Forms.DataGridView()
		Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Text9 = New System.Windows.Forms.TextBox()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Text8 = New System.Windows.Forms.TextBox()
		Me.Text7 = New System.Windows.Forms.TextBox()
		Me.CommandCreateProtocol = New System.Windows.Forms.Button()
		Me.MaskEdBox2 = New System.Windows.Forms.MaskedTextBox()
		Me.MaskEdBox3 = New System.Windows.Forms.MaskedTextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me.Frame7 = New System.Windows.Forms.Panel()
		Me.Text6 = New System.Windows.Forms.TextBox()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.MSHFlexGrid3 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid()
		CType(Me.dglist1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dglist2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgReport, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgReg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame6.SuspendLayout()
		CType(Me.MSHFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
		Me.ToolTip1.ToolTipTitle = "Production Start"
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
		Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(84, 46)
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(220, 22)
		Me.Text2.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.Text2, "Press 'Enter' OR 'Double Click'  To Open List For Selection Of Protocol.")
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(84, 18)
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(90, 22)
		Me.Text1.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.Text1, "Serial No.(Numerical only) Press F2." & vbCrLf & "Existing Records, Insert: New Record." & vbCrLf & "Down Arrow Key: Next Record." & vbCrLf & "Up Arrow Key: Previous Record.")
		'
		'MaskEdBox1
		'
		Me.MaskEdBox1.AllowPromptAsInput = False
		Me.MaskEdBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MaskEdBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaskEdBox1.Location = New System.Drawing.Point(260, 15)
		Me.MaskEdBox1.Mask = "##/##/####"
		Me.MaskEdBox1.Name = "MaskEdBox1"
		Me.MaskEdBox1.PromptChar = " "c
		Me.MaskEdBox1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		Me.MaskEdBox1.Size = New System.Drawing.Size(93, 22)
		Me.MaskEdBox1.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.MaskEdBox1, "Enter Date[DD/MM/YYYY Format]")
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.SystemColors.Window
		Me.Text5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text5.Location = New System.Drawing.Point(353, 15)
		Me.Text5.Name = "Text5"
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(237, 20)
		Me.Text5.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.Text5, "Enter Batch Size.")
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.SystemColors.Window
		Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.Location = New System.Drawing.Point(79, 46)
		Me.Text4.Name = "Text4"
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(190, 20)
		Me.Text4.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.Text4, "Enter Batch No.")
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(79, 18)
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(190, 20)
		Me.Text3.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.Text3, "Enter BMR No.")
		'
		'MaskEdBox4
		'
		Me.MaskEdBox4.AllowPromptAsInput = False
		Me.MaskEdBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MaskEdBox4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaskEdBox4.Location = New System.Drawing.Point(353, 44)
		Me.MaskEdBox4.Mask = "##/####"
		Me.MaskEdBox4.Name = "MaskEdBox4"
		Me.MaskEdBox4.PromptChar = " "c
		Me.MaskEdBox4.Size = New System.Drawing.Size(77, 22)
		Me.MaskEdBox4.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.MaskEdBox4, "Enter Mfg Date[MM/YYYY Format]")
		'
		'MaskEdBox5
		'
		Me.MaskEdBox5.AllowPromptAsInput = False
		Me.MaskEdBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MaskEdBox5.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaskEdBox5.Location = New System.Drawing.Point(510, 44)
		Me.MaskEdBox5.Mask = "##/####"
		Me.MaskEdBox5.Name = "MaskEdBox5"
		Me.MaskEdBox5.PromptChar = " "c
		Me.MaskEdBox5.Size = New System.Drawing.Size(81, 22)
		Me.MaskEdBox5.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.MaskEdBox5, "Enter Expire Data [MM/YYYY Format]")
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.Color.Lime
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Location = New System.Drawing.Point(372, 4)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(97, 25)
		Me.Command5.TabIndex = 4
		Me.Command5.Text = "Previe&w All"
		Me.ToolTip1.SetToolTip(Me.Command5, "Press Alt+W To All Print Preview.")
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.Color.Lime
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(252, 4)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(97, 25)
		Me.Command4.TabIndex = 3
		Me.Command4.Text = "&Preview"
		Me.ToolTip1.SetToolTip(Me.Command4, "Press Alt+P To Preview.")
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.Lime
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(8, 4)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(97, 25)
		Me.Command2.TabIndex = 0
		Me.Command2.Text = "&Accept"
		Me.ToolTip1.SetToolTip(Me.Command2, "Press Alt+A/M To Accept/Modify.")
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.Lime
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(128, 4)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(97, 25)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "&Delete"
		Me.ToolTip1.SetToolTip(Me.Command1, "Press Alt+D To Delete.")
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.Color.Lime
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(495, 4)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(97, 25)
		Me.Command3.TabIndex = 1
		Me.Command3.Text = "&Close"
		Me.ToolTip1.SetToolTip(Me.Command3, "Press Alt+C To Close.")
		Me.Command3.UseVisualStyleBackColor = False
		'
		'dglist1
		'
		Me.dglist1.AllowUserToAddRows = False
		Me.dglist1.AllowUserToDeleteRows = False
		Me.dglist1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.dglist1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7})
		Me.dglist1.Location = New System.Drawing.Point(5, 20)
		Me.dglist1.Name = "dglist1"
		Me.dglist1.ReadOnly = True
		Me.dglist1.RowHeadersVisible = False
		Me.dglist1.Size = New System.Drawing.Size(289, 81)
		Me.dglist1.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.dglist1, "Show Product Name After Selection Of Protocol.")
		'
		'Column6
		'
		Me.Column6.HeaderText = "Pno"
		Me.Column6.Name = "Column6"
		Me.Column6.ReadOnly = True
		Me.Column6.Visible = False
		Me.Column6.Width = 85
		'
		'Column7
		'
		Me.Column7.HeaderText = "Product Name"
		Me.Column7.Name = "Column7"
		Me.Column7.ReadOnly = True
		Me.Column7.Width = 180
		'
		'dglist2
		'
		Me.dglist2.AllowUserToAddRows = False
		Me.dglist2.AllowUserToDeleteRows = False
		Me.dglist2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.dglist2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9})
		Me.dglist2.Location = New System.Drawing.Point(5, 18)
		Me.dglist2.Name = "dglist2"
		Me.dglist2.ReadOnly = True
		Me.dglist2.RowHeadersVisible = False
		Me.dglist2.Size = New System.Drawing.Size(289, 83)
		Me.dglist2.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.dglist2, "Show Product Composition Comes After Selection Of Protocol.")
		'
		'Column8
		'
		Me.Column8.HeaderText = "Pno"
		Me.Column8.Name = "Column8"
		Me.Column8.ReadOnly = True
		Me.Column8.Visible = False
		Me.Column8.Width = 85
		'
		'Column9
		'
		Me.Column9.HeaderText = " Product Composition  "
		Me.Column9.Name = "Column9"
		Me.Column9.ReadOnly = True
		Me.Column9.Width = 180
		'
		'dgReport
		'
		Me.dgReport.AllowUserToAddRows = True
		Me.dgReport.AllowUserToDeleteRows = True
		Me.dgReport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgReport.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5})
		Me.dgReport.Location = New System.Drawing.Point(7, 16)
		Me.dgReport.Name = "dgReport"
		Me.dgReport.ReadOnly = False
		Me.dgReport.RowHeadersVisible = False
		Me.dgReport.Size = New System.Drawing.Size(308, 104)
		Me.dgReport.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.dgReport, "Show Report Details.")
		'
		'Column3
		'
		Me.Column3.HeaderText = "Report Name"
		Me.Column3.Name = "Column3"
		Me.Column3.ReadOnly = False
		Me.Column3.Width = 150
		'
		'Column4
		'
		Me.Column4.HeaderText = "Status"
		Me.Column4.Name = "Column4"
		Me.Column4.ReadOnly = False
		'
		'Column5
		'
		Me.Column5.HeaderText = "No. & Date"
		Me.Column5.Name = "Column5"
		Me.Column5.ReadOnly = False
		'
		'dgReg
		'
		Me.dgReg.AllowUserToAddRows = True
		Me.dgReg.AllowUserToDeleteRows = True
		Me.dgReg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.dgReg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
		Me.dgReg.Location = New System.Drawing.Point(5, 15)
		Me.dgReg.Name = "dgReg"
		Me.dgReg.ReadOnly = False
		Me.dgReg.RowHeadersVisible = False
		Me.dgReg.Size = New System.Drawing.Size(269, 104)
		Me.dgReg.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.dgReg, "Show Req Details.")
		'
		'Column1
		'
		Me.Column1.HeaderText = "Req. Type"
		Me.Column1.Name = "Column1"
		Me.Column1.ReadOnly = False
		Me.Column1.Width = 160
		'
		'Column2
		'
		Me.Column2.HeaderText = "Req No"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = False
		'
		'Frame9
		'
		Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame9.Location = New System.Drawing.Point(176, 492)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(53, 41)
		Me.Frame9.TabIndex = 51
		Me.Frame9.TabStop = False
		Me.Frame9.Visible = False
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(8, 424)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(389, 13)
		Me.Label23.TabIndex = 53
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.Text9)
		Me.Frame1.Controls.Add(Me.Check2)
		Me.Frame1.Controls.Add(Me.Check1)
		Me.Frame1.Controls.Add(Me.Text8)
		Me.Frame1.Controls.Add(Me.Text7)
		Me.Frame1.Controls.Add(Me.CommandCreateProtocol)
		Me.Frame1.Controls.Add(Me.Text2)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.MaskEdBox1)
		Me.Frame1.Controls.Add(Me.MaskEdBox2)
		Me.Frame1.Controls.Add(Me.MaskEdBox3)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(4, -4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(601, 77)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'Text9
		'
		Me.Text9.AcceptsReturn = True
		Me.Text9.BackColor = System.Drawing.SystemColors.Window
		Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text9.Location = New System.Drawing.Point(180, 108)
		Me.Text9.Name = "Text9"
		Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text9.Size = New System.Drawing.Size(25, 20)
		Me.Text9.TabIndex = 57
		Me.Text9.TabStop = False
		Me.Text9.Visible = False
		'
		'Check2
		'
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(88, 84)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(17, 17)
		Me.Check2.TabIndex = 56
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
		Me.Check1.Location = New System.Drawing.Point(68, 84)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(17, 17)
		Me.Check1.TabIndex = 55
		Me.Check1.TabStop = False
		Me.Check1.Text = "Check1"
		Me.Check1.UseVisualStyleBackColor = False
		Me.Check1.Visible = False
		'
		'Text8
		'
		Me.Text8.AcceptsReturn = True
		Me.Text8.BackColor = System.Drawing.SystemColors.Window
		Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.Location = New System.Drawing.Point(36, 80)
		Me.Text8.Name = "Text8"
		Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text8.Size = New System.Drawing.Size(25, 20)
		Me.Text8.TabIndex = 54
		Me.Text8.TabStop = False
		Me.Text8.Visible = False
		'
		'Text7
		'
		Me.Text7.AcceptsReturn = True
		Me.Text7.BackColor = System.Drawing.SystemColors.Window
		Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.Location = New System.Drawing.Point(12, 80)
		Me.Text7.Name = "Text7"
		Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text7.Size = New System.Drawing.Size(21, 20)
		Me.Text7.TabIndex = 50
		'
		'CommandCreateProtocol
		'
		Me.CommandCreateProtocol.BackColor = System.Drawing.Color.Lime
		Me.CommandCreateProtocol.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommandCreateProtocol.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CommandCreateProtocol.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CommandCreateProtocol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommandCreateProtocol.Location = New System.Drawing.Point(308, 46)
		Me.CommandCreateProtocol.Name = "CommandCreateProtocol"
		Me.CommandCreateProtocol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandCreateProtocol.Size = New System.Drawing.Size(64, 22)
		Me.CommandCreateProtocol.TabIndex = 58
		Me.CommandCreateProtocol.Text = "Create"
		Me.ToolTip1.SetToolTip(Me.CommandCreateProtocol, "Open Protocol master.")
		Me.CommandCreateProtocol.UseVisualStyleBackColor = False
		'
		'MaskEdBox2
		'
		Me.MaskEdBox2.AllowPromptAsInput = False
		Me.MaskEdBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MaskEdBox2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaskEdBox2.Location = New System.Drawing.Point(500, 16)
		Me.MaskEdBox2.Mask = "##/##/####"
		Me.MaskEdBox2.Name = "MaskEdBox2"
		Me.MaskEdBox2.PromptChar = " "c
		Me.MaskEdBox2.Size = New System.Drawing.Size(93, 22)
		Me.MaskEdBox2.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.MaskEdBox2, "Enter Commence Date[DD/MM/YYYY Format]")
		'
		'MaskEdBox3
		'
		Me.MaskEdBox3.AllowPromptAsInput = False
		Me.MaskEdBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MaskEdBox3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaskEdBox3.Location = New System.Drawing.Point(500, 44)
		Me.MaskEdBox3.Mask = "##/##/####"
		Me.MaskEdBox3.Name = "MaskEdBox3"
		Me.MaskEdBox3.PromptChar = " "c
		Me.MaskEdBox3.Size = New System.Drawing.Size(93, 22)
		Me.MaskEdBox3.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.MaskEdBox3, "Enter Completion Date[DD/MM/YYYY Format]")
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(375, 45)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(121, 20)
		Me.Label5.TabIndex = 20
		Me.Label5.Text = "Date of Completion"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(376, 17)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(121, 20)
		Me.Label4.TabIndex = 19
		Me.Label4.Text = "Commence Date"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(12, 48)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(69, 19)
		Me.Label3.TabIndex = 18
		Me.Label3.Text = "Protocol"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(212, 18)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(45, 19)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "Date"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 19)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(69, 19)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "Serial No."
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
		Me.Frame2.Controls.Add(Me.dglist1)
		Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Frame2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(4, 75)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(300, 105)
		Me.Frame2.TabIndex = 21
		Me.Frame2.TabStop = False
		Me.Frame2.Text = " Product Name  "
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
		Me.Frame3.Controls.Add(Me.dglist2)
		Me.Frame3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Frame3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(308, 75)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(297, 105)
		Me.Frame3.TabIndex = 22
		Me.Frame3.TabStop = False
		Me.Frame3.Text = " Product Composition  "
		'
		'Frame4
		'
		Me.Frame4.Controls.Add(Me.Label17)
		Me.Frame4.Controls.Add(Me.Label16)
		Me.Frame4.Controls.Add(Me.Label15)
		Me.Frame4.Controls.Add(Me.Label14)
		Me.Frame4.Controls.Add(Me.Label13)
		Me.Frame4.Controls.Add(Me.Label12)
		Me.Frame4.Controls.Add(Me.Label11)
		Me.Frame4.Controls.Add(Me.Label10)
		Me.Frame4.Controls.Add(Me.Label9)
		Me.Frame4.Controls.Add(Me.Label8)
		Me.Frame4.Controls.Add(Me.Label7)
		Me.Frame4.Controls.Add(Me.Label6)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(4, 178)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(601, 81)
		Me.Frame4.TabIndex = 25
		Me.Frame4.TabStop = False
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(124, 60)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(465, 14)
		Me.Label17.TabIndex = 37
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(8, 60)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(111, 17)
		Me.Label16.TabIndex = 36
		Me.Label16.Text = "Warning"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(124, 44)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(465, 14)
		Me.Label15.TabIndex = 35
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(8, 44)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(111, 17)
		Me.Label14.TabIndex = 34
		Me.Label14.Text = "Storage Condition"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(124, 28)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(233, 14)
		Me.Label13.TabIndex = 33
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(8, 28)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(111, 17)
		Me.Label12.TabIndex = 32
		Me.Label12.Text = "Shelf Life"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(444, 28)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(145, 14)
		Me.Label11.TabIndex = 31
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(364, 28)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(77, 17)
		Me.Label10.TabIndex = 30
		Me.Label10.Text = "Valid Up To"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(444, 12)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(145, 14)
		Me.Label9.TabIndex = 29
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(364, 12)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(78, 17)
		Me.Label8.TabIndex = 28
		Me.Label8.Text = "Mfg Lic. No."
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(124, 12)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(233, 14)
		Me.Label7.TabIndex = 27
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 11)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(111, 17)
		Me.Label6.TabIndex = 26
		Me.Label6.Text = "Generic Name"
		'
		'Frame5
		'
		Me.Frame5.Controls.Add(Me.Text5)
		Me.Frame5.Controls.Add(Me.Text4)
		Me.Frame5.Controls.Add(Me.Text3)
		Me.Frame5.Controls.Add(Me.MaskEdBox4)
		Me.Frame5.Controls.Add(Me.MaskEdBox5)
		Me.Frame5.Controls.Add(Me.Label22)
		Me.Frame5.Controls.Add(Me.Label21)
		Me.Frame5.Controls.Add(Me.Label20)
		Me.Frame5.Controls.Add(Me.Label19)
		Me.Frame5.Controls.Add(Me.Label18)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(4, 254)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(601, 77)
		Me.Frame5.TabIndex = 38
		Me.Frame5.TabStop = False
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(438, 46)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(66, 19)
		Me.Label22.TabIndex = 43
		Me.Label22.Text = "Exp. Date"
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(276, 46)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(69, 19)
		Me.Label21.TabIndex = 42
		Me.Label21.Text = "Mfg. Date"
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(8, 48)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(66, 17)
		Me.Label20.TabIndex = 41
		Me.Label20.Text = "Batch No."
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(276, 16)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(72, 19)
		Me.Label19.TabIndex = 40
		Me.Label19.Text = "Batch Size"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(8, 20)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(65, 17)
		Me.Label18.TabIndex = 39
		Me.Label18.Text = "BMR No."
		'
		'Frame8
		'
		Me.Frame8.Controls.Add(Me.dgReport)
		Me.Frame8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Frame8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(287, 329)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame8.Size = New System.Drawing.Size(320, 122)
		Me.Frame8.TabIndex = 48
		Me.Frame8.TabStop = False
		Me.Frame8.Text = " Reports Detail "
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.Color.FromArgb(27, 190, 214)
		Me.Frame7.Controls.Add(Me.Command5)
		Me.Frame7.Controls.Add(Me.Command4)
		Me.Frame7.Controls.Add(Me.Text6)
		Me.Frame7.Controls.Add(Me.Command2)
		Me.Frame7.Controls.Add(Me.Command1)
		Me.Frame7.Controls.Add(Me.Command3)
		Me.Frame7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(4, 454)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(601, 33)
		Me.Frame7.TabIndex = 46
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BackColor = System.Drawing.SystemColors.Window
		Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6.Location = New System.Drawing.Point(200, 80)
		Me.Text6.Name = "Text6"
		Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text6.Size = New System.Drawing.Size(65, 20)
		Me.Text6.TabIndex = 47
		Me.Text6.TabStop = False
		Me.Text6.Text = "Text3"
		Me.Text6.Visible = False
		'
		'Frame6
		'
		Me.Frame6.Controls.Add(Me.dgReg)
		Me.Frame6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Frame6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(4, 330)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(279, 122)
		Me.Frame6.TabIndex = 44
		Me.Frame6.TabStop = False
		Me.Frame6.Text = " Req Detail "
		'
		'MSHFlexGrid3
		'
		Me.MSHFlexGrid3.DataSource = Nothing
		Me.MSHFlexGrid3.Location = New System.Drawing.Point(4, 12)
		Me.MSHFlexGrid3.Name = "MSHFlexGrid3"
		Me.MSHFlexGrid3.OcxState = CType(resources.GetObject("MSHFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
		Me.MSHFlexGrid3.Size = New System.Drawing.Size(393, 413)
		Me.MSHFlexGrid3.TabIndex = 52
		'
		'Sk_FrmProdStart
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
		Me.ClientSize = New System.Drawing.Size(606, 486)
		Me.Controls.Add(Me.Frame9)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.Frame8)
		Me.Controls.Add(Me.Frame7)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 21)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Sk_FrmProdStart"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Production Start"
		CType(Me.dglist1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dglist2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgReport, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgReg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame8.ResumeLayout(False)
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		CType(Me.MSHFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
