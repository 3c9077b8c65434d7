Partial Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_FrmProductionEntryJK))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.Panel
        Me.RadNetRate = New System.Windows.Forms.RadioButton
        Me.RadPurRate = New System.Windows.Forms.RadioButton
        Me.TxtWmanager = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.MTxtmfgdate = New System.Windows.Forms.MaskedTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.MTxtexpdate = New System.Windows.Forms.MaskedTextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Txtproduct = New System.Windows.Forms.TextBox
        Me.Txtsno = New System.Windows.Forms.TextBox
        Me.TxtQty = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.MTxtdate = New System.Windows.Forms.MaskedTextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtProductPno1 = New System.Windows.Forms.TextBox
        Me.TxtMainSno = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TxtWmanagerno = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.Panel
        Me.txtTotQty = New System.Windows.Forms.TextBox
        Me.txtRatePerUnit = New System.Windows.Forms.TextBox
        Me.TxtOtherCost = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Txtqtytag = New System.Windows.Forms.TextBox
        Me.lblMSHSearch = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TxtIngodown = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtOutgodown = New System.Windows.Forms.TextBox
        Me.TxtInQtyxxx = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TxtOutproduct = New System.Windows.Forms.TextBox
        Me.TxtInProduct = New System.Windows.Forms.TextBox
        Me.TxtInProRate = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabOutProItem = New System.Windows.Forms.Label
        Me.LabInProItem = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Btnok = New System.Windows.Forms.Button
        Me.TxtInProBatchNo = New System.Windows.Forms.TextBox
        Me.TxtOtherCharge = New System.Windows.Forms.TextBox
        Me.BtnOutProdOk = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtNetRate = New System.Windows.Forms.TextBox
        Me.BtnINProcOk = New System.Windows.Forms.Button
        Me.TxtProductLoss = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtOutPno1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TxtOutQty = New System.Windows.Forms.TextBox
        Me.TxtInQty = New System.Windows.Forms.TextBox
        Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.MSHFlexGrid1 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.Label
        Me.TxtInPNo1 = New System.Windows.Forms.TextBox
        Me.TxtOutProBatchNo = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TxtOutproRate = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.Panel
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.BtnReject = New System.Windows.Forms.Button
        Me.BtnDelete = New System.Windows.Forms.Button
        Me.BtnAccept = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.pno1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.inproduct = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.inqty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtjournalno = New System.Windows.Forms.TextBox
        Me.txtPrdChargeJrlAc = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblJRLNo = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtPrdChargeJrlAcNo = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox1.Controls.Add(Me.RadNetRate)
        Me.GroupBox1.Controls.Add(Me.RadPurRate)
        Me.GroupBox1.Controls.Add(Me.TxtWmanager)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.TextBox8)
        Me.GroupBox1.Controls.Add(Me.TextBox9)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.MTxtmfgdate)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.MTxtexpdate)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Txtproduct)
        Me.GroupBox1.Controls.Add(Me.Txtsno)
        Me.GroupBox1.Controls.Add(Me.TxtQty)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.MTxtdate)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtProductPno1)
        Me.GroupBox1.Controls.Add(Me.TxtMainSno)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TxtWmanagerno)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(706, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Production Entry Detail"
        '
        'RadNetRate
        '
        Me.RadNetRate.AutoSize = True
        Me.RadNetRate.Checked = True
        Me.RadNetRate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadNetRate.Location = New System.Drawing.Point(105, 52)
        Me.RadNetRate.Name = "RadNetRate"
        Me.RadNetRate.Size = New System.Drawing.Size(76, 20)
        Me.RadNetRate.TabIndex = 4
        Me.RadNetRate.TabStop = True
        Me.RadNetRate.Text = "Net Rate"
        Me.RadNetRate.UseVisualStyleBackColor = True
        '
        'RadPurRate
        '
        Me.RadPurRate.AutoSize = True
        Me.RadPurRate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadPurRate.Location = New System.Drawing.Point(187, 52)
        Me.RadPurRate.Name = "RadPurRate"
        Me.RadPurRate.Size = New System.Drawing.Size(111, 20)
        Me.RadPurRate.TabIndex = 5
        Me.RadPurRate.Text = "Purchase Rate"
        Me.RadPurRate.UseVisualStyleBackColor = True
        '
        'TxtWmanager
        '
        Me.TxtWmanager.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWmanager.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtWmanager.Location = New System.Drawing.Point(402, 5)
        Me.TxtWmanager.MaxLength = 9
        Me.TxtWmanager.Name = "TxtWmanager"
        Me.TxtWmanager.Size = New System.Drawing.Size(298, 22)
        Me.TxtWmanager.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TxtWmanager, "Enter After Fill Any Text or " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-Click : List of Product For Selection.")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(303, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 16)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "Work Manager"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Location = New System.Drawing.Point(402, 28)
        Me.TextBox8.MaxLength = 9
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(215, 22)
        Me.TextBox8.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TextBox8, "Enter or Double-Click : List of Out Product For Selection.")
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(417, 30)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(34, 22)
        Me.TextBox9.TabIndex = 35
        Me.TextBox9.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(302, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 16)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Godown"
        '
        'MTxtmfgdate
        '
        Me.MTxtmfgdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTxtmfgdate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTxtmfgdate.Location = New System.Drawing.Point(402, 52)
        Me.MTxtmfgdate.Mask = "##/##/####"
        Me.MTxtmfgdate.Name = "MTxtmfgdate"
        Me.MTxtmfgdate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MTxtmfgdate.Size = New System.Drawing.Size(100, 22)
        Me.MTxtmfgdate.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.MTxtmfgdate, "Enter Date")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(303, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 16)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Mfg Date"
        '
        'MTxtexpdate
        '
        Me.MTxtexpdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTxtexpdate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTxtexpdate.Location = New System.Drawing.Point(601, 53)
        Me.MTxtexpdate.Mask = "##/##/####"
        Me.MTxtexpdate.Name = "MTxtexpdate"
        Me.MTxtexpdate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MTxtexpdate.Size = New System.Drawing.Size(100, 22)
        Me.MTxtexpdate.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.MTxtexpdate, "Enter Date")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(533, 54)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 16)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Exp Date"
        '
        'Txtproduct
        '
        Me.Txtproduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txtproduct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtproduct.Location = New System.Drawing.Point(66, 30)
        Me.Txtproduct.MaxLength = 60
        Me.Txtproduct.Name = "Txtproduct"
        Me.Txtproduct.Size = New System.Drawing.Size(230, 22)
        Me.Txtproduct.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Txtproduct, "Enter or Double-Click : List of Product For Selection.")
        '
        'Txtsno
        '
        Me.Txtsno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtsno.Location = New System.Drawing.Point(66, 7)
        Me.Txtsno.MaxLength = 9
        Me.Txtsno.Name = "Txtsno"
        Me.Txtsno.Size = New System.Drawing.Size(69, 22)
        Me.Txtsno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Txtsno, "PageUp : Go To Prev. Product Conversion No" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PageDown : Go To Next Pr" & _
                "oduct Conversion No" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Insert : New Product Conversion Entry No" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F2 : Vi" & _
                "ew List of Prev. Product Conversion Entry." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "")
        '
        'TxtQty
        '
        Me.TxtQty.BackColor = System.Drawing.Color.LemonChiffon
        Me.TxtQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtQty.Location = New System.Drawing.Point(645, 28)
        Me.TxtQty.MaxLength = 9
        Me.TxtQty.Name = "TxtQty"
        Me.TxtQty.Size = New System.Drawing.Size(56, 22)
        Me.TxtQty.TabIndex = 7
        Me.TxtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxtQty, "Enter Quaintity." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press <F11> To Fetch Ingrediant From Conversion Master" & _
                "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "And The Given Qty Wll Be Distribute According To Given Qty In Convrsion Ma" & _
                "ster Ingrediants detail.")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(615, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 16)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Qty"
        '
        'MTxtdate
        '
        Me.MTxtdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTxtdate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTxtdate.Location = New System.Drawing.Point(196, 7)
        Me.MTxtdate.Mask = "##/##/####"
        Me.MTxtdate.Name = "MTxtdate"
        Me.MTxtdate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MTxtdate.Size = New System.Drawing.Size(100, 22)
        Me.MTxtdate.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.MTxtdate, "Enter Date")
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 55)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(93, 16)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "Calculation On"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Product"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(146, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Sno"
        '
        'TxtProductPno1
        '
        Me.TxtProductPno1.Location = New System.Drawing.Point(74, 7)
        Me.TxtProductPno1.Name = "TxtProductPno1"
        Me.TxtProductPno1.Size = New System.Drawing.Size(52, 22)
        Me.TxtProductPno1.TabIndex = 14
        Me.TxtProductPno1.Visible = False
        '
        'TxtMainSno
        '
        Me.TxtMainSno.Location = New System.Drawing.Point(80, 7)
        Me.TxtMainSno.Name = "TxtMainSno"
        Me.TxtMainSno.Size = New System.Drawing.Size(46, 22)
        Me.TxtMainSno.TabIndex = 6
        Me.TxtMainSno.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(83, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 22)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.TabStop = False
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(268, 30)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(13, 22)
        Me.TextBox2.TabIndex = 6
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'TxtWmanagerno
        '
        Me.TxtWmanagerno.Location = New System.Drawing.Point(436, 7)
        Me.TxtWmanagerno.Name = "TxtWmanagerno"
        Me.TxtWmanagerno.Size = New System.Drawing.Size(34, 22)
        Me.TxtWmanagerno.TabIndex = 38
        Me.TxtWmanagerno.TabStop = False
        Me.TxtWmanagerno.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox7.Controls.Add(Me.txtTotQty)
        Me.GroupBox7.Controls.Add(Me.txtRatePerUnit)
        Me.GroupBox7.Controls.Add(Me.TxtOtherCost)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Location = New System.Drawing.Point(708, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(166, 114)
        Me.GroupBox7.TabIndex = 3
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotQty.Enabled = False
        Me.txtTotQty.Location = New System.Drawing.Point(71, 21)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.Size = New System.Drawing.Size(85, 22)
        Me.txtTotQty.TabIndex = 39
        Me.txtTotQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRatePerUnit
        '
        Me.txtRatePerUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRatePerUnit.Enabled = False
        Me.txtRatePerUnit.Location = New System.Drawing.Point(71, 50)
        Me.txtRatePerUnit.Name = "txtRatePerUnit"
        Me.txtRatePerUnit.Size = New System.Drawing.Size(86, 22)
        Me.txtRatePerUnit.TabIndex = 39
        Me.txtRatePerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtOtherCost
        '
        Me.TxtOtherCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOtherCost.Enabled = False
        Me.TxtOtherCost.Location = New System.Drawing.Point(71, 80)
        Me.TxtOtherCost.Name = "TxtOtherCost"
        Me.TxtOtherCost.Size = New System.Drawing.Size(86, 22)
        Me.TxtOtherCost.TabIndex = 39
        Me.TxtOtherCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(4, 81)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(56, 16)
        Me.Label35.TabIndex = 38
        Me.Label35.Text = "Charges"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(0, -1)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(127, 16)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "Production Charge"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(4, 52)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(62, 16)
        Me.Label34.TabIndex = 38
        Me.Label34.Text = "Rate/Unit"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(4, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 16)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "Total Qty"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.TextBox10)
        Me.GroupBox3.Controls.Add(Me.Txtqtytag)
        Me.GroupBox3.Controls.Add(Me.lblMSHSearch)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.TxtIngodown)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TxtOutgodown)
        Me.GroupBox3.Controls.Add(Me.TxtInQtyxxx)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.TxtOutproduct)
        Me.GroupBox3.Controls.Add(Me.TxtInProduct)
        Me.GroupBox3.Controls.Add(Me.TxtInProRate)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.LabOutProItem)
        Me.GroupBox3.Controls.Add(Me.LabInProItem)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Btnok)
        Me.GroupBox3.Controls.Add(Me.TxtInProBatchNo)
        Me.GroupBox3.Controls.Add(Me.TxtOtherCharge)
        Me.GroupBox3.Controls.Add(Me.BtnOutProdOk)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.TxtNetRate)
        Me.GroupBox3.Controls.Add(Me.BtnINProcOk)
        Me.GroupBox3.Controls.Add(Me.TxtProductLoss)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.TxtOutPno1)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.TxtOutQty)
        Me.GroupBox3.Controls.Add(Me.TxtInQty)
        Me.GroupBox3.Controls.Add(Me.MSHFlexGrid2)
        Me.GroupBox3.Controls.Add(Me.MSHFlexGrid1)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.TxtInPNo1)
        Me.GroupBox3.Controls.Add(Me.TxtOutProBatchNo)
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.TextBox4)
        Me.GroupBox3.Controls.Add(Me.TxtOutproRate)
        Me.GroupBox3.Controls.Add(Me.TextBox6)
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Location = New System.Drawing.Point(1, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(873, 318)
        Me.GroupBox3.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(-7, 284)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(880, 1)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "GroupBox4"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(841, 361)
        Me.TextBox10.MaxLength = 20
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(13, 22)
        Me.TextBox10.TabIndex = 37
        Me.TextBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TextBox10, "Enter or Double-Click : List of Out Product Batch No. For Selection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Or Enter New Out Product Batc" & _
                "h No.")
        Me.TextBox10.Visible = False
        '
        'Txtqtytag
        '
        Me.Txtqtytag.Location = New System.Drawing.Point(826, 189)
        Me.Txtqtytag.MaxLength = 9
        Me.Txtqtytag.Name = "Txtqtytag"
        Me.Txtqtytag.Size = New System.Drawing.Size(44, 22)
        Me.Txtqtytag.TabIndex = 36
        Me.Txtqtytag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Txtqtytag, "Enter QTY Of Out Product")
        Me.Txtqtytag.Visible = False
        '
        'lblMSHSearch
        '
        Me.lblMSHSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMSHSearch.Location = New System.Drawing.Point(281, 266)
        Me.lblMSHSearch.Name = "lblMSHSearch"
        Me.lblMSHSearch.Size = New System.Drawing.Size(141, 14)
        Me.lblMSHSearch.TabIndex = 72
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(312, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 16)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Godown"
        '
        'TxtIngodown
        '
        Me.TxtIngodown.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtIngodown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIngodown.Location = New System.Drawing.Point(312, 22)
        Me.TxtIngodown.MaxLength = 9
        Me.TxtIngodown.Name = "TxtIngodown"
        Me.TxtIngodown.Size = New System.Drawing.Size(70, 22)
        Me.TxtIngodown.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TxtIngodown, "Enter or Double-Click : List of Out Product For Selection.")
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(846, 127)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(846, 168)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(751, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 16)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Godown"
        '
        'TxtOutgodown
        '
        Me.TxtOutgodown.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtOutgodown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOutgodown.Location = New System.Drawing.Point(751, 22)
        Me.TxtOutgodown.MaxLength = 9
        Me.TxtOutgodown.Name = "TxtOutgodown"
        Me.TxtOutgodown.Size = New System.Drawing.Size(70, 22)
        Me.TxtOutgodown.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.TxtOutgodown, "Enter or Double-Click : List of Out Product For Selection.")
        '
        'TxtInQtyxxx
        '
        Me.TxtInQtyxxx.Location = New System.Drawing.Point(256, 33)
        Me.TxtInQtyxxx.MaxLength = 9
        Me.TxtInQtyxxx.Name = "TxtInQtyxxx"
        Me.TxtInQtyxxx.Size = New System.Drawing.Size(77, 22)
        Me.TxtInQtyxxx.TabIndex = 4
        Me.TxtInQtyxxx.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TxtInQtyxxx, "Enter QTY Of In Product.")
        Me.TxtInQtyxxx.Visible = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(620, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 16)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Batch No"
        '
        'TxtOutproduct
        '
        Me.TxtOutproduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtOutproduct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOutproduct.Location = New System.Drawing.Point(444, 22)
        Me.TxtOutproduct.MaxLength = 60
        Me.TxtOutproduct.Name = "TxtOutproduct"
        Me.TxtOutproduct.Size = New System.Drawing.Size(176, 22)
        Me.TxtOutproduct.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.TxtOutproduct, "Enter or Double-Click : List of Out Product For Selection.")
        '
        'TxtInProduct
        '
        Me.TxtInProduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtInProduct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInProduct.Location = New System.Drawing.Point(6, 22)
        Me.TxtInProduct.MaxLength = 60
        Me.TxtInProduct.Name = "TxtInProduct"
        Me.TxtInProduct.Size = New System.Drawing.Size(175, 22)
        Me.TxtInProduct.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.TxtInProduct, "Enter or Double-Click : List of IN Product For Selection.")
        '
        'TxtInProRate
        '
        Me.TxtInProRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInProRate.Location = New System.Drawing.Point(265, 22)
        Me.TxtInProRate.MaxLength = 9
        Me.TxtInProRate.Name = "TxtInProRate"
        Me.TxtInProRate.Size = New System.Drawing.Size(44, 22)
        Me.TxtInProRate.TabIndex = 3
        Me.TxtInProRate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TxtInProRate, "Enter QTY Of In Product.")
        Me.TxtInProRate.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(184, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Batch No"
        '
        'LabOutProItem
        '
        Me.LabOutProItem.AutoSize = True
        Me.LabOutProItem.Location = New System.Drawing.Point(599, 267)
        Me.LabOutProItem.Name = "LabOutProItem"
        Me.LabOutProItem.Size = New System.Drawing.Size(15, 16)
        Me.LabOutProItem.TabIndex = 24
        Me.LabOutProItem.Text = "0"
        '
        'LabInProItem
        '
        Me.LabInProItem.AutoSize = True
        Me.LabInProItem.Location = New System.Drawing.Point(153, 266)
        Me.LabInProItem.Name = "LabInProItem"
        Me.LabInProItem.Size = New System.Drawing.Size(15, 16)
        Me.LabInProItem.TabIndex = 23
        Me.LabInProItem.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(447, 267)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 16)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "No. Of OutProduct Item :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 266)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "No. Of InProduct Item :"
        '
        'Btnok
        '
        Me.Btnok.BackColor = System.Drawing.Color.Lime
        Me.Btnok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btnok.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnok.Location = New System.Drawing.Point(823, 289)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(38, 23)
        Me.Btnok.TabIndex = 8
        Me.Btnok.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.Btnok, "Save ProcessOut Detail.")
        Me.Btnok.UseVisualStyleBackColor = False
        '
        'TxtInProBatchNo
        '
        Me.TxtInProBatchNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInProBatchNo.Location = New System.Drawing.Point(184, 22)
        Me.TxtInProBatchNo.MaxLength = 20
        Me.TxtInProBatchNo.Name = "TxtInProBatchNo"
        Me.TxtInProBatchNo.ReadOnly = True
        Me.TxtInProBatchNo.Size = New System.Drawing.Size(77, 22)
        Me.TxtInProBatchNo.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TxtInProBatchNo, "Enter or Double-Click : List of IN Product Batch For Selection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press <Delete> For Clear Batch No" & _
                ". From The Input Box.")
        '
        'TxtOtherCharge
        '
        Me.TxtOtherCharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOtherCharge.Location = New System.Drawing.Point(728, 289)
        Me.TxtOtherCharge.MaxLength = 9
        Me.TxtOtherCharge.Name = "TxtOtherCharge"
        Me.TxtOtherCharge.Size = New System.Drawing.Size(89, 22)
        Me.TxtOtherCharge.TabIndex = 7
        Me.TxtOtherCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxtOtherCharge, "Enter Other Charges.")
        '
        'BtnOutProdOk
        '
        Me.BtnOutProdOk.BackColor = System.Drawing.Color.Lime
        Me.BtnOutProdOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOutProdOk.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOutProdOk.Location = New System.Drawing.Point(831, 19)
        Me.BtnOutProdOk.Name = "BtnOutProdOk"
        Me.BtnOutProdOk.Size = New System.Drawing.Size(38, 25)
        Me.BtnOutProdOk.TabIndex = 13
        Me.BtnOutProdOk.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.BtnOutProdOk, "Save ProcessOut Detail.")
        Me.BtnOutProdOk.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(637, 292)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Other Charge"
        '
        'TxtNetRate
        '
        Me.TxtNetRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNetRate.Location = New System.Drawing.Point(540, 290)
        Me.TxtNetRate.Name = "TxtNetRate"
        Me.TxtNetRate.ReadOnly = True
        Me.TxtNetRate.Size = New System.Drawing.Size(91, 22)
        Me.TxtNetRate.TabIndex = 6
        Me.TxtNetRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnINProcOk
        '
        Me.BtnINProcOk.BackColor = System.Drawing.Color.Lime
        Me.BtnINProcOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnINProcOk.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnINProcOk.Location = New System.Drawing.Point(384, 21)
        Me.BtnINProcOk.Name = "BtnINProcOk"
        Me.BtnINProcOk.Size = New System.Drawing.Size(38, 23)
        Me.BtnINProcOk.TabIndex = 5
        Me.BtnINProcOk.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.BtnINProcOk, "Save ProcessIn Detail.")
        Me.BtnINProcOk.UseVisualStyleBackColor = False
        '
        'TxtProductLoss
        '
        Me.TxtProductLoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtProductLoss.Location = New System.Drawing.Point(417, 290)
        Me.TxtProductLoss.MaxLength = 6
        Me.TxtProductLoss.Name = "TxtProductLoss"
        Me.TxtProductLoss.Size = New System.Drawing.Size(61, 22)
        Me.TxtProductLoss.TabIndex = 5
        Me.TxtProductLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxtProductLoss, "Enter Production Loss IN %.")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(485, 291)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Net Amt"
        '
        'TxtOutPno1
        '
        Me.TxtOutPno1.Location = New System.Drawing.Point(444, 22)
        Me.TxtOutPno1.Name = "TxtOutPno1"
        Me.TxtOutPno1.Size = New System.Drawing.Size(100, 22)
        Me.TxtOutPno1.TabIndex = 14
        Me.TxtOutPno1.Visible = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(703, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 16)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Qty"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(296, 291)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Production Loss%"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(265, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 16)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Qty"
        '
        'TxtOutQty
        '
        Me.TxtOutQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOutQty.Location = New System.Drawing.Point(704, 22)
        Me.TxtOutQty.MaxLength = 9
        Me.TxtOutQty.Name = "TxtOutQty"
        Me.TxtOutQty.Size = New System.Drawing.Size(44, 22)
        Me.TxtOutQty.TabIndex = 11
        Me.TxtOutQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxtOutQty, "Enter QTY Of Out Product")
        '
        'TxtInQty
        '
        Me.TxtInQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInQty.Location = New System.Drawing.Point(265, 22)
        Me.TxtInQty.Name = "TxtInQty"
        Me.TxtInQty.Size = New System.Drawing.Size(41, 22)
        Me.TxtInQty.TabIndex = 3
        Me.TxtInQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MSHFlexGrid2
        '
        Me.MSHFlexGrid2.Location = New System.Drawing.Point(444, 51)
        Me.MSHFlexGrid2.Name = "MSHFlexGrid2"
        Me.MSHFlexGrid2.OcxState = CType(resources.GetObject("MSHFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid2.Size = New System.Drawing.Size(423, 212)
        Me.MSHFlexGrid2.TabIndex = 11
        Me.MSHFlexGrid2.TabStop = False
        '
        'MSHFlexGrid1
        '
        Me.MSHFlexGrid1.Location = New System.Drawing.Point(6, 51)
        Me.MSHFlexGrid1.Name = "MSHFlexGrid1"
        Me.MSHFlexGrid1.OcxState = CType(resources.GetObject("MSHFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid1.Size = New System.Drawing.Size(416, 212)
        Me.MSHFlexGrid1.TabIndex = 10
        Me.MSHFlexGrid1.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(441, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "OUT Product"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(174, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "IN Product"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(-4, 47)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(880, 1)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.Text = "GroupBox4"
        '
        'TxtInPNo1
        '
        Me.TxtInPNo1.Location = New System.Drawing.Point(81, 22)
        Me.TxtInPNo1.Name = "TxtInPNo1"
        Me.TxtInPNo1.Size = New System.Drawing.Size(100, 22)
        Me.TxtInPNo1.TabIndex = 13
        Me.TxtInPNo1.Visible = False
        '
        'TxtOutProBatchNo
        '
        Me.TxtOutProBatchNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOutProBatchNo.Location = New System.Drawing.Point(624, 22)
        Me.TxtOutProBatchNo.MaxLength = 20
        Me.TxtOutProBatchNo.Name = "TxtOutProBatchNo"
        Me.TxtOutProBatchNo.Size = New System.Drawing.Size(77, 22)
        Me.TxtOutProBatchNo.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.TxtOutProBatchNo, "Enter or Double-Click : List of Out Product Batch No. For Selection." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Or Enter New Out Product Batc" & _
                "h No.")
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(7, 22)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(35, 22)
        Me.TextBox3.TabIndex = 27
        Me.TextBox3.TabStop = False
        Me.TextBox3.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(444, 22)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(38, 22)
        Me.TextBox4.TabIndex = 28
        Me.TextBox4.TabStop = False
        Me.TextBox4.Visible = False
        '
        'TxtOutproRate
        '
        Me.TxtOutproRate.Location = New System.Drawing.Point(706, 22)
        Me.TxtOutproRate.Name = "TxtOutproRate"
        Me.TxtOutproRate.Size = New System.Drawing.Size(38, 22)
        Me.TxtOutproRate.TabIndex = 6
        Me.TxtOutproRate.TabStop = False
        Me.TxtOutproRate.Visible = False
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(320, 22)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(43, 22)
        Me.TextBox6.TabIndex = 34
        Me.TextBox6.Visible = False
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(759, 22)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(33, 22)
        Me.TextBox7.TabIndex = 35
        Me.TextBox7.TabStop = False
        Me.TextBox7.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox6.CausesValidation = False
        Me.GroupBox6.Controls.Add(Me.BtnPrint)
        Me.GroupBox6.Controls.Add(Me.BtnReject)
        Me.GroupBox6.Controls.Add(Me.BtnDelete)
        Me.GroupBox6.Controls.Add(Me.BtnAccept)
        Me.GroupBox6.Location = New System.Drawing.Point(1, 476)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(873, 39)
        Me.GroupBox6.TabIndex = 6
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.Lime
        Me.BtnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.Location = New System.Drawing.Point(235, 5)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(128, 28)
        Me.BtnPrint.TabIndex = 1
        Me.BtnPrint.Text = "&Print Preview"
        Me.ToolTip1.SetToolTip(Me.BtnPrint, "Prrint Product Conversion Entry No.")
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.Color.Lime
        Me.BtnReject.CausesValidation = False
        Me.BtnReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnReject.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReject.Location = New System.Drawing.Point(526, 5)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.Size = New System.Drawing.Size(128, 28)
        Me.BtnReject.TabIndex = 3
        Me.BtnReject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.BtnReject, "Close Product Conversion Entry Form.")
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Lime
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelete.Location = New System.Drawing.Point(379, 5)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(128, 28)
        Me.BtnDelete.TabIndex = 2
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Delete Product Conversion Entry No.")
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.Location = New System.Drawing.Point(85, 6)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(128, 28)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Save Product Conversion Entry No.")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "PMS"
        '
        'TextBox5
        '
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Location = New System.Drawing.Point(80, 4)
        Me.TextBox5.MaxLength = 100
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(780, 22)
        Me.TextBox5.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TextBox5, "(1) Alt+A : Edit Amt Column (ProcessOut Tab)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(2) Alt+Q : Edit Qty Colu" & _
                "mn (ProcessOut Tab)")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pno1, Me.inproduct, Me.inqty})
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(4, 59)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(351, 451)
        Me.DataGridView1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "To Make Raw Material Which Material Require ")
        '
        'pno1
        '
        Me.pno1.HeaderText = "Pno1"
        Me.pno1.Name = "pno1"
        Me.pno1.Width = 70
        '
        'inproduct
        '
        Me.inproduct.HeaderText = "InProduct"
        Me.inproduct.Name = "inproduct"
        Me.inproduct.Width = 180
        '
        'inqty
        '
        Me.inqty.HeaderText = "InQty"
        Me.inqty.Name = "inqty"
        Me.inqty.Width = 98
        '
        'txtjournalno
        '
        Me.txtjournalno.Location = New System.Drawing.Point(917, 493)
        Me.txtjournalno.MaxLength = 9
        Me.txtjournalno.Name = "txtjournalno"
        Me.txtjournalno.Size = New System.Drawing.Size(44, 22)
        Me.txtjournalno.TabIndex = 40
        Me.txtjournalno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtjournalno, "Enter QTY Of Out Product")
        Me.txtjournalno.Visible = False
        '
        'txtPrdChargeJrlAc
        '
        Me.txtPrdChargeJrlAc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPrdChargeJrlAc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrdChargeJrlAc.Location = New System.Drawing.Point(194, 2)
        Me.txtPrdChargeJrlAc.MaxLength = 9
        Me.txtPrdChargeJrlAc.Name = "txtPrdChargeJrlAc"
        Me.txtPrdChargeJrlAc.Size = New System.Drawing.Size(298, 22)
        Me.txtPrdChargeJrlAc.TabIndex = 18
        Me.txtPrdChargeJrlAc.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtPrdChargeJrlAc, "Enter After Fill Any Text or " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-Click : List of Product For Selection.")
        '
        'GroupBox9
        '
        Me.GroupBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.DataGridView1)
        Me.GroupBox9.Location = New System.Drawing.Point(877, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(360, 515)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.Text = "Stock Description"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(219, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(135, 16)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "( * )"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(8, 4)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(142, 18)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "Stock Descriptions"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(8, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(213, 16)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "List of Material to Make Product "
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(258, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 16)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Quantity"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(81, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 16)
        Me.Label24.TabIndex = 21
        Me.Label24.Text = "Product"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 41)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 16)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Pno1"
        '
        'GroupBox8
        '
        Me.GroupBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox8.Controls.Add(Me.TextBox5)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Location = New System.Drawing.Point(2, 439)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(872, 34)
        Me.GroupBox8.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Remarks"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(958, 545)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 16)
        Me.Label28.TabIndex = 226
        Me.Label28.Text = "Label28"
        Me.Label28.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(584, 4)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 16)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "Journal No:"
        '
        'lblJRLNo
        '
        Me.lblJRLNo.AutoSize = True
        Me.lblJRLNo.Location = New System.Drawing.Point(663, 4)
        Me.lblJRLNo.Name = "lblJRLNo"
        Me.lblJRLNo.Size = New System.Drawing.Size(15, 16)
        Me.lblJRLNo.TabIndex = 17
        Me.lblJRLNo.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtPrdChargeJrlAcNo)
        Me.Panel1.Controls.Add(Me.txtPrdChargeJrlAc)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.lblJRLNo)
        Me.Panel1.Location = New System.Drawing.Point(1, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(706, 27)
        Me.Panel1.TabIndex = 227
        '
        'txtPrdChargeJrlAcNo
        '
        Me.txtPrdChargeJrlAcNo.Location = New System.Drawing.Point(496, 2)
        Me.txtPrdChargeJrlAcNo.Name = "txtPrdChargeJrlAcNo"
        Me.txtPrdChargeJrlAcNo.Size = New System.Drawing.Size(45, 22)
        Me.txtPrdChargeJrlAcNo.TabIndex = 19
        Me.txtPrdChargeJrlAcNo.TabStop = False
        Me.txtPrdChargeJrlAcNo.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 3)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(179, 16)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "Production Charge Journal Ac"
        '
        'JK_FrmProductionEntryJK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1243, 519)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtjournalno)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox7)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "JK_FrmProductionEntryJK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Conversion"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
