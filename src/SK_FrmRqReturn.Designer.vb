<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class SK_FrmRqReturn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Text21 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text20 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Text17 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    Public WithEvents Text18 As System.Windows.Forms.TextBox
    Public WithEvents Text19 As System.Windows.Forms.TextBox
    Public WithEvents Text23 As System.Windows.Forms.TextBox
    Public WithEvents Text24 As System.Windows.Forms.TextBox
    Public WithEvents Text25 As System.Windows.Forms.TextBox
    Public WithEvents Text26 As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents MaskEdBox1 As System.Windows.Forms.MaskedTextBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Pno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Particulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReturnQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RejQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UsedQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Remarks As System.Windows.Forms.DataGridViewTextBoxColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Text21 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Text6 = New System.Windows.Forms.TextBox
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Text20 = New System.Windows.Forms.TextBox
        Me.Text7 = New System.Windows.Forms.TextBox
        Me.Text5 = New System.Windows.Forms.TextBox
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.Text10 = New System.Windows.Forms.TextBox
        Me.Text17 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text11 = New System.Windows.Forms.TextBox
        Me.Text12 = New System.Windows.Forms.TextBox
        Me.Text13 = New System.Windows.Forms.TextBox
        Me.Text14 = New System.Windows.Forms.TextBox
        Me.Text18 = New System.Windows.Forms.TextBox
        Me.Text19 = New System.Windows.Forms.TextBox
        Me.Text23 = New System.Windows.Forms.TextBox
        Me.Text24 = New System.Windows.Forms.TextBox
        Me.Text25 = New System.Windows.Forms.TextBox
        Me.Text26 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.MaskEdBox1 = New System.Windows.Forms.MaskedTextBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Command5 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.dg = New System.Windows.Forms.DataGridView
        Me.Pno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Particulars = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BatchNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ReturnQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RejQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UsedQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Remarks = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 20)
        Me.Label1.Text = "Return Type"
        '
        'Text21
        '
        Me.Text21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text21.Location = New System.Drawing.Point(110, 20)
        Me.Text21.Name = "Text21"
        Me.Text21.Size = New System.Drawing.Size(200, 20)
        Me.Text21.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(300, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 20)
        Me.Label2.Text = "Ref No"
        '
        'Text1
        '
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Location = New System.Drawing.Point(400, 20)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(130, 20)
        Me.Text1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(510, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 20)
        Me.Label3.Text = "Date"
        '
        'MaskEdBox1
        '
        Me.MaskEdBox1.AllowPromptAsInput = False
        Me.MaskEdBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MaskEdBox1.Mask = "##/##/####"
        Me.MaskEdBox1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskEdBox1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.MaskEdBox1.Location = New System.Drawing.Point(610, 20)
        Me.MaskEdBox1.Name = "MaskEdBox1"
        Me.MaskEdBox1.Size = New System.Drawing.Size(96, 20)
        Me.MaskEdBox1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 20)
        Me.Label4.Text = "Prod Start No"
        '
        'Text6
        '
        Me.Text6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text6.Location = New System.Drawing.Point(110, 50)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(100, 20)
        Me.Text6.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(10, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(95, 20)
        Me.Label16.Text = "Protocol"
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(110, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(300, 20)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(400, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 20)
        Me.Label18.Text = "Product"
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Location = New System.Drawing.Point(500, 80)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(300, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 20)
        Me.Label19.Text = "Batch No"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(110, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(230, 110)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 20)
        Me.Label20.Text = "Batch Size"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(330, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(450, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 20)
        Me.Label21.Text = "Mfg Date"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(550, 110)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(620, 110)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 20)
        Me.Label23.Text = "Exp Date"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(720, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 278)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(250, 20)
        Me.Label6.Text = "Particulars"
        '
        'Text4
        '
        Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text4.Location = New System.Drawing.Point(10, 300)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(250, 20)
        Me.Text4.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(265, 278)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Text = "Batch No"
        '
        'Text20
        '
        Me.Text20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text20.Location = New System.Drawing.Point(265, 300)
        Me.Text20.Name = "Text20"
        Me.Text20.Size = New System.Drawing.Size(110, 20)
        Me.Text20.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(380, 278)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 20)
        Me.Label9.Text = "Return Qty"
        '
        'Text7
        '
        Me.Text7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text7.Location = New System.Drawing.Point(380, 300)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(80, 20)
        Me.Text7.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(465, 278)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.Text = "Quantity"
        '
        'Text5
        '
        Me.Text5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text5.Location = New System.Drawing.Point(465, 300)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(80, 20)
        Me.Text5.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(550, 278)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 20)
        Me.Label11.Text = "Rej Qty"
        '
        'Text8
        '
        Me.Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text8.Location = New System.Drawing.Point(550, 300)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(70, 20)
        Me.Text8.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(625, 278)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 20)
        Me.Label13.Text = "Used Qty"
        '
        'Text9
        '
        Me.Text9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text9.Location = New System.Drawing.Point(625, 300)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(70, 20)
        Me.Text9.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(700, 278)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Text = "Remarks"
        '
        'Text10
        '
        Me.Text10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text10.Location = New System.Drawing.Point(700, 300)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(150, 20)
        Me.Text10.TabIndex = 11
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(860, 298)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(60, 24)
        Me.Command5.TabIndex = 12
        Me.Command5.Text = "A&dd"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Pno, Me.Particulars, Me.BatchNo, Me.ReturnQty, Me.Quantity, Me.RejQty, Me.UsedQty, Me.Remarks})
        Me.dg.MultiSelect = False
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.StandardTab = True
        Me.dg.Location = New System.Drawing.Point(10, 330)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(910, 150)
        Me.dg.TabIndex = 13
        '
        'Pno
        '
        Me.Pno.HeaderText = "Pno"
        Me.Pno.Name = "Pno"
        Me.Pno.ReadOnly = True
        Me.Pno.Width = 60
        Me.Pno.Visible = False
        '
        'Particulars
        '
        Me.Particulars.HeaderText = "Particulars"
        Me.Particulars.Name = "Particulars"
        Me.Particulars.ReadOnly = True
        Me.Particulars.Width = 250
        '
        'BatchNo
        '
        Me.BatchNo.HeaderText = "Batch No"
        Me.BatchNo.Name = "BatchNo"
        Me.BatchNo.ReadOnly = True
        Me.BatchNo.Width = 110
        '
        'ReturnQty
        '
        Me.ReturnQty.HeaderText = "Return Qty"
        Me.ReturnQty.Name = "ReturnQty"
        Me.ReturnQty.ReadOnly = True
        Me.ReturnQty.Width = 90
        '
        'Quantity
        '
        Me.Quantity.HeaderText = "Quantity"
        Me.Quantity.Name = "Quantity"
        Me.Quantity.ReadOnly = True
        Me.Quantity.Width = 90
        '
        'RejQty
        '
        Me.RejQty.HeaderText = "Rej Qty"
        Me.RejQty.Name = "RejQty"
        Me.RejQty.ReadOnly = True
        Me.RejQty.Width = 80
        '
        'UsedQty
        '
        Me.UsedQty.HeaderText = "Used Qty"
        Me.UsedQty.Name = "UsedQty"
        Me.UsedQty.ReadOnly = True
        Me.UsedQty.Width = 80
        '
        'Remarks
        '
        Me.Remarks.HeaderText = "Remarks"
        Me.Remarks.Name = "Remarks"
        Me.Remarks.ReadOnly = True
        Me.Remarks.Width = 150
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 492)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 20)
        Me.Label24.Text = "Remarks"
        '
        'Text17
        '
        Me.Text17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text17.Location = New System.Drawing.Point(110, 490)
        Me.Text17.Name = "Text17"
        Me.Text17.Size = New System.Drawing.Size(810, 20)
        Me.Text17.TabIndex = 14
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(480, 520)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(90, 28)
        Me.Command2.TabIndex = 15
        Me.Command2.Text = "&Accept"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(580, 520)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(90, 28)
        Me.Command1.TabIndex = 16
        Me.Command1.Text = "&Delete"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(680, 520)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(90, 28)
        Me.Command3.TabIndex = 17
        Me.Command3.Text = "&Close"
        '
        'Text2
        '
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Location = New System.Drawing.Point(0, 0)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(40, 20)
        Me.Text2.TabStop = False
        Me.Text2.Visible = False
        '
        'Text11
        '
        Me.Text11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text11.Location = New System.Drawing.Point(0, 0)
        Me.Text11.Name = "Text11"
        Me.Text11.Size = New System.Drawing.Size(40, 20)
        Me.Text11.TabStop = False
        Me.Text11.Visible = False
        '
        'Text12
        '
        Me.Text12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text12.Location = New System.Drawing.Point(0, 0)
        Me.Text12.Name = "Text12"
        Me.Text12.Size = New System.Drawing.Size(40, 20)
        Me.Text12.TabStop = False
        Me.Text12.Visible = False
        '
        'Text13
        '
        Me.Text13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text13.Location = New System.Drawing.Point(0, 0)
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(40, 20)
        Me.Text13.TabStop = False
        Me.Text13.Visible = False
        '
        'Text14
        '
        Me.Text14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text14.Location = New System.Drawing.Point(0, 0)
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(40, 20)
        Me.Text14.TabStop = False
        Me.Text14.Visible = False
        '
        'Text18
        '
        Me.Text18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text18.Location = New System.Drawing.Point(0, 0)
        Me.Text18.Name = "Text18"
        Me.Text18.Size = New System.Drawing.Size(40, 20)
        Me.Text18.TabStop = False
        Me.Text18.Visible = False
        '
        'Text19
        '
        Me.Text19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text19.Location = New System.Drawing.Point(0, 0)
        Me.Text19.Name = "Text19"
        Me.Text19.Size = New System.Drawing.Size(40, 20)
        Me.Text19.TabStop = False
        Me.Text19.Visible = False
        '
        'Text23
        '
        Me.Text23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text23.Location = New System.Drawing.Point(0, 0)
        Me.Text23.Name = "Text23"
        Me.Text23.Size = New System.Drawing.Size(40, 20)
        Me.Text23.TabStop = False
        Me.Text23.Visible = False
        '
        'Text24
        '
        Me.Text24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text24.Location = New System.Drawing.Point(0, 0)
        Me.Text24.Name = "Text24"
        Me.Text24.Size = New System.Drawing.Size(40, 20)
        Me.Text24.TabStop = False
        Me.Text24.Visible = False
        '
        'Text25
        '
        Me.Text25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text25.Location = New System.Drawing.Point(0, 0)
        Me.Text25.Name = "Text25"
        Me.Text25.Size = New System.Drawing.Size(40, 20)
        Me.Text25.TabStop = False
        Me.Text25.Visible = False
        '
        'Text26
        '
        Me.Text26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text26.Location = New System.Drawing.Point(0, 0)
        Me.Text26.Name = "Text26"
        Me.Text26.Size = New System.Drawing.Size(40, 20)
        Me.Text26.TabStop = False
        Me.Text26.Visible = False
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(0, 0)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(20, 20)
        Me.Check1.TabStop = False
        Me.Check1.Visible = False
        '
        'SK_FrmRqReturn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 560)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Text21)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.MaskEdBox1)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Text20)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Text10)
        Me.Controls.Add(Me.Command5)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Text17)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text11)
        Me.Controls.Add(Me.Text12)
        Me.Controls.Add(Me.Text13)
        Me.Controls.Add(Me.Text14)
        Me.Controls.Add(Me.Text18)
        Me.Controls.Add(Me.Text19)
        Me.Controls.Add(Me.Text23)
        Me.Controls.Add(Me.Text24)
        Me.Controls.Add(Me.Text25)
        Me.Controls.Add(Me.Text26)
        Me.Controls.Add(Me.Check1)
        Me.KeyPreview = True
        Me.Name = "SK_FrmRqReturn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Requisition Slip Return"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
