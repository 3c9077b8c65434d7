Partial Class pmsFrmTargetEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtno = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkPartyWise = New System.Windows.Forms.CheckBox()
        Me.txtmsrno = New System.Windows.Forms.TextBox()
        Me.txtheadqtrNo = New System.Windows.Forms.TextBox()
        Me.Maskedtxttargetmonth = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtprevno = New System.Windows.Forms.TextBox()
        Me.txtmsrname = New System.Windows.Forms.TextBox()
        Me.txtheadqtr = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Txtgroup = New System.Windows.Forms.TextBox()
        Me.txtcindexparticular = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtnoofitemparticular = New System.Windows.Forms.TextBox()
        Me.txtpno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttotalamount = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.txttotalquntity = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.txtnoofiteam = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.btnok = New System.Windows.Forms.Button()
        Me.txtamount = New System.Windows.Forms.TextBox()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.txtquantity = New System.Windows.Forms.TextBox()
        Me.txtparticulars = New System.Windows.Forms.TextBox()
        Me.dgproduct = New System.Windows.Forms.DataGridView()
        Me.Group = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Particulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtSalesMan = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtno1 = New System.Windows.Forms.TextBox()
        Me.MaskTargetDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnaccept = New System.Windows.Forms.Button()
        Me.btnacceptprint = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnreject = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMSHSearch = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgproduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtno
        '
        Me.txtno.Location = New System.Drawing.Point(49, 19)
        Me.txtno.MaxLength = 20
        Me.txtno.Name = "txtno"
        Me.txtno.Size = New System.Drawing.Size(74, 22)
        Me.txtno.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtno, "1.'Insert' For New Record Entry." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.'F2'For View List Of Prev. Records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.'Page Up' For Pre" & _
                "v. 10th Records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4.'Page Down' For Next 10th Recor" & _
                "ds.")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChkPartyWise)
        Me.GroupBox2.Controls.Add(Me.txtmsrno)
        Me.GroupBox2.Controls.Add(Me.txtheadqtrNo)
        Me.GroupBox2.Controls.Add(Me.Maskedtxttargetmonth)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtprevno)
        Me.GroupBox2.Controls.Add(Me.txtmsrname)
        Me.GroupBox2.Controls.Add(Me.txtheadqtr)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(684, 71)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MSR Information"
        '
        'ChkPartyWise
        '
        Me.ChkPartyWise.AutoSize = True
        Me.ChkPartyWise.Location = New System.Drawing.Point(277, 15)
        Me.ChkPartyWise.Name = "ChkPartyWise"
        Me.ChkPartyWise.Size = New System.Drawing.Size(92, 20)
        Me.ChkPartyWise.TabIndex = 2
        Me.ChkPartyWise.Text = "Party &Wise"
        Me.ToolTip1.SetToolTip(Me.ChkPartyWise, "Click/Press Space To Checked Party Wise.")
        Me.ChkPartyWise.UseVisualStyleBackColor = True
        '
        'txtmsrno
        '
        Me.txtmsrno.Location = New System.Drawing.Point(645, 11)
        Me.txtmsrno.Name = "txtmsrno"
        Me.txtmsrno.Size = New System.Drawing.Size(32, 22)
        Me.txtmsrno.TabIndex = 10
        Me.txtmsrno.TabStop = False
        Me.txtmsrno.Visible = False
        '
        'txtheadqtrNo
        '
        Me.txtheadqtrNo.Location = New System.Drawing.Point(243, 24)
        Me.txtheadqtrNo.Name = "txtheadqtrNo"
        Me.txtheadqtrNo.Size = New System.Drawing.Size(32, 22)
        Me.txtheadqtrNo.TabIndex = 9
        Me.txtheadqtrNo.TabStop = False
        Me.txtheadqtrNo.Visible = False
        '
        'Maskedtxttargetmonth
        '
        Me.Maskedtxttargetmonth.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Maskedtxttargetmonth.Location = New System.Drawing.Point(93, 15)
        Me.Maskedtxttargetmonth.Mask = "##/####"
        Me.Maskedtxttargetmonth.Name = "Maskedtxttargetmonth"
        Me.Maskedtxttargetmonth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.Maskedtxttargetmonth.Size = New System.Drawing.Size(67, 22)
        Me.Maskedtxttargetmonth.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Maskedtxttargetmonth, "Enter Target Month")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(400, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Previous No."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Head Qtr."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(400, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "MSR Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Target Month"
        '
        'txtprevno
        '
        Me.txtprevno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtprevno.Location = New System.Drawing.Point(491, 42)
        Me.txtprevno.MaxLength = 20
        Me.txtprevno.Name = "txtprevno"
        Me.txtprevno.Size = New System.Drawing.Size(183, 22)
        Me.txtprevno.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtprevno, "1. Press F2 to Show Previous Records. ")
        '
        'txtmsrname
        '
        Me.txtmsrname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtmsrname.Location = New System.Drawing.Point(491, 12)
        Me.txtmsrname.MaxLength = 20
        Me.txtmsrname.Name = "txtmsrname"
        Me.txtmsrname.Size = New System.Drawing.Size(183, 22)
        Me.txtmsrname.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtmsrname, "Please Enter The MSR Name.")
        '
        'txtheadqtr
        '
        Me.txtheadqtr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtheadqtr.Location = New System.Drawing.Point(92, 43)
        Me.txtheadqtr.MaxLength = 20
        Me.txtheadqtr.Name = "txtheadqtr"
        Me.txtheadqtr.Size = New System.Drawing.Size(183, 22)
        Me.txtheadqtr.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtheadqtr, "Please Enter The Hqtr.Name.")
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Txtgroup)
        Me.GroupBox3.Controls.Add(Me.txtcindexparticular)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtnoofitemparticular)
        Me.GroupBox3.Controls.Add(Me.txtpno)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txttotalamount)
        Me.GroupBox3.Controls.Add(Me.TextBox17)
        Me.GroupBox3.Controls.Add(Me.txttotalquntity)
        Me.GroupBox3.Controls.Add(Me.TextBox18)
        Me.GroupBox3.Controls.Add(Me.txtnoofiteam)
        Me.GroupBox3.Controls.Add(Me.TextBox16)
        Me.GroupBox3.Controls.Add(Me.btnok)
        Me.GroupBox3.Controls.Add(Me.txtamount)
        Me.GroupBox3.Controls.Add(Me.txtrate)
        Me.GroupBox3.Controls.Add(Me.txtquantity)
        Me.GroupBox3.Controls.Add(Me.txtparticulars)
        Me.GroupBox3.Controls.Add(Me.dgproduct)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(9, 123)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(684, 265)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Product Information"
        '
        'Txtgroup
        '
        Me.Txtgroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txtgroup.Location = New System.Drawing.Point(9, 39)
        Me.Txtgroup.Name = "Txtgroup"
        Me.Txtgroup.Size = New System.Drawing.Size(112, 22)
        Me.Txtgroup.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Txtgroup, "Press Enter/Double Click To select Group.")
        '
        'txtcindexparticular
        '
        Me.txtcindexparticular.Location = New System.Drawing.Point(699, 63)
        Me.txtcindexparticular.Name = "txtcindexparticular"
        Me.txtcindexparticular.Size = New System.Drawing.Size(32, 22)
        Me.txtcindexparticular.TabIndex = 18
        Me.txtcindexparticular.TabStop = False
        Me.txtcindexparticular.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Group"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(79, 244)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "0"
        '
        'txtnoofitemparticular
        '
        Me.txtnoofitemparticular.Location = New System.Drawing.Point(699, 106)
        Me.txtnoofitemparticular.Name = "txtnoofitemparticular"
        Me.txtnoofitemparticular.Size = New System.Drawing.Size(32, 22)
        Me.txtnoofitemparticular.TabIndex = 18
        Me.txtnoofitemparticular.TabStop = False
        Me.txtnoofitemparticular.Visible = False
        '
        'txtpno
        '
        Me.txtpno.Location = New System.Drawing.Point(231, 15)
        Me.txtpno.Name = "txtpno"
        Me.txtpno.Size = New System.Drawing.Size(56, 22)
        Me.txtpno.TabIndex = 14
        Me.txtpno.TabStop = False
        Me.txtpno.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(551, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Amount"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(465, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Rate"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(390, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Quantity"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(453, 244)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(174, 16)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "00.00"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(339, 244)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 16)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "00.00"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(386, 244)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "00.00"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 244)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Items: "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(126, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Particulars           "
        '
        'txttotalamount
        '
        Me.txttotalamount.Location = New System.Drawing.Point(417, 308)
        Me.txttotalamount.Name = "txttotalamount"
        Me.txttotalamount.Size = New System.Drawing.Size(100, 22)
        Me.txttotalamount.TabIndex = 13
        Me.txttotalamount.TabStop = False
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TextBox17.Location = New System.Drawing.Point(348, 308)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(61, 22)
        Me.TextBox17.TabIndex = 15
        Me.TextBox17.TabStop = False
        Me.TextBox17.Text = "Total"
        '
        'txttotalquntity
        '
        Me.txttotalquntity.Location = New System.Drawing.Point(242, 308)
        Me.txttotalquntity.Name = "txttotalquntity"
        Me.txttotalquntity.Size = New System.Drawing.Size(100, 22)
        Me.txttotalquntity.TabIndex = 12
        Me.txttotalquntity.TabStop = False
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TextBox18.Location = New System.Drawing.Point(175, 308)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(61, 22)
        Me.TextBox18.TabIndex = 11
        Me.TextBox18.TabStop = False
        Me.TextBox18.Text = "Total"
        '
        'txtnoofiteam
        '
        Me.txtnoofiteam.Location = New System.Drawing.Point(105, 308)
        Me.txtnoofiteam.Name = "txtnoofiteam"
        Me.txtnoofiteam.Size = New System.Drawing.Size(61, 22)
        Me.txtnoofiteam.TabIndex = 10
        Me.txtnoofiteam.TabStop = False
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TextBox16.Location = New System.Drawing.Point(10, 308)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(88, 22)
        Me.TextBox16.TabIndex = 9
        Me.TextBox16.TabStop = False
        Me.TextBox16.Text = "No. Of Iteams"
        '
        'btnok
        '
        Me.btnok.BackColor = System.Drawing.Color.Lime
        Me.btnok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnok.Location = New System.Drawing.Point(647, 38)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(34, 24)
        Me.btnok.TabIndex = 11
        Me.btnok.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.btnok, "Press Enter/Click To Add Product In Grid")
        Me.btnok.UseVisualStyleBackColor = False
        '
        'txtamount
        '
        Me.txtamount.Location = New System.Drawing.Point(550, 39)
        Me.txtamount.MaxLength = 13
        Me.txtamount.Name = "txtamount"
        Me.txtamount.ReadOnly = True
        Me.txtamount.Size = New System.Drawing.Size(95, 22)
        Me.txtamount.TabIndex = 9
        Me.txtamount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtamount, "Press Enter Amt.")
        '
        'txtrate
        '
        Me.txtrate.Location = New System.Drawing.Point(465, 39)
        Me.txtrate.MaxLength = 13
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(82, 22)
        Me.txtrate.TabIndex = 7
        Me.txtrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtrate, "Press Enter Rate")
        '
        'txtquantity
        '
        Me.txtquantity.Location = New System.Drawing.Point(391, 39)
        Me.txtquantity.MaxLength = 8
        Me.txtquantity.Name = "txtquantity"
        Me.txtquantity.Size = New System.Drawing.Size(71, 22)
        Me.txtquantity.TabIndex = 5
        Me.txtquantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtquantity, "Press Enter Qty")
        '
        'txtparticulars
        '
        Me.txtparticulars.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtparticulars.Location = New System.Drawing.Point(125, 39)
        Me.txtparticulars.MaxLength = 60
        Me.txtparticulars.Name = "txtparticulars"
        Me.txtparticulars.Size = New System.Drawing.Size(263, 22)
        Me.txtparticulars.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtparticulars, "Press Enter/Double Click To Select The Product Name.")
        '
        'dgproduct
        '
        Me.dgproduct.AllowUserToAddRows = False
        Me.dgproduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgproduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Group, Me.Particulars, Me.quantity, Me.Rate, Me.Amount, Me.Column1})
        Me.dgproduct.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgproduct.Location = New System.Drawing.Point(8, 63)
        Me.dgproduct.Name = "dgproduct"
        Me.dgproduct.RowHeadersVisible = False
        Me.dgproduct.Size = New System.Drawing.Size(673, 176)
        Me.dgproduct.TabIndex = 15
        '
        'Group
        '
        Me.Group.HeaderText = "Group"
        Me.Group.Name = "Group"
        Me.Group.Width = 115
        '
        'Particulars
        '
        Me.Particulars.FillWeight = 150.0!
        Me.Particulars.HeaderText = "Particulars"
        Me.Particulars.Name = "Particulars"
        Me.Particulars.Width = 265
        '
        'quantity
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.quantity.DefaultCellStyle = DataGridViewCellStyle1
        Me.quantity.HeaderText = "Quantity"
        Me.quantity.Name = "quantity"
        Me.quantity.Width = 75
        '
        'Rate
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Rate.DefaultCellStyle = DataGridViewCellStyle2
        Me.Rate.HeaderText = "Rate"
        Me.Rate.Name = "Rate"
        Me.Rate.Width = 82
        '
        'Amount
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle3
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        '
        'Column1
        '
        Me.Column1.HeaderText = "PCode"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.TxtSalesMan)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.txtno1)
        Me.GroupBox1.Controls.Add(Me.MaskTargetDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtno)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(684, 49)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Target Information"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(606, 14)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(65, 22)
        Me.TextBox1.TabIndex = 10
        Me.TextBox1.TabStop = False
        Me.TextBox1.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(402, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 16)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Sales Man"
        '
        'TxtSalesMan
        '
        Me.TxtSalesMan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSalesMan.Location = New System.Drawing.Point(491, 15)
        Me.TxtSalesMan.MaxLength = 20
        Me.TxtSalesMan.Name = "TxtSalesMan"
        Me.TxtSalesMan.Size = New System.Drawing.Size(183, 22)
        Me.TxtSalesMan.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TxtSalesMan, "Please Enter The Hqtr.Name.")
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(330, 10)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'txtno1
        '
        Me.txtno1.Location = New System.Drawing.Point(124, 0)
        Me.txtno1.Name = "txtno1"
        Me.txtno1.Size = New System.Drawing.Size(56, 22)
        Me.txtno1.TabIndex = 4
        Me.txtno1.TabStop = False
        Me.txtno1.Visible = False
        '
        'MaskTargetDate
        '
        Me.MaskTargetDate.BackColor = System.Drawing.Color.White
        Me.MaskTargetDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskTargetDate.Location = New System.Drawing.Point(180, 19)
        Me.MaskTargetDate.Mask = "##/##/####"
        Me.MaskTargetDate.Name = "MaskTargetDate"
        Me.MaskTargetDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskTargetDate.Size = New System.Drawing.Size(85, 22)
        Me.MaskTargetDate.TabIndex = 3
        Me.MaskTargetDate.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.MaskTargetDate, "Enter date ")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(137, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No."
        '
        'btnaccept
        '
        Me.btnaccept.BackColor = System.Drawing.Color.Lime
        Me.btnaccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnaccept.Location = New System.Drawing.Point(25, 394)
        Me.btnaccept.Name = "btnaccept"
        Me.btnaccept.Size = New System.Drawing.Size(104, 30)
        Me.btnaccept.TabIndex = 3
        Me.btnaccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.btnaccept, "1.Press Alt+A/M To Accept/ Modify Target  No." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnaccept.UseVisualStyleBackColor = False
        '
        'btnacceptprint
        '
        Me.btnacceptprint.BackColor = System.Drawing.Color.Lime
        Me.btnacceptprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnacceptprint.Location = New System.Drawing.Point(193, 393)
        Me.btnacceptprint.Name = "btnacceptprint"
        Me.btnacceptprint.Size = New System.Drawing.Size(104, 30)
        Me.btnacceptprint.TabIndex = 4
        Me.btnacceptprint.Text = "Accept &Print"
        Me.ToolTip1.SetToolTip(Me.btnacceptprint, "Press Alt+PTo Accept/Modify Print Of Target No." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnacceptprint.UseVisualStyleBackColor = False
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.Lime
        Me.btndelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btndelete.Location = New System.Drawing.Point(374, 392)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(104, 30)
        Me.btndelete.TabIndex = 5
        Me.btndelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btndelete, "Press Alt+D To Delete Target No.")
        Me.btndelete.UseVisualStyleBackColor = False
        '
        'btnreject
        '
        Me.btnreject.BackColor = System.Drawing.Color.Lime
        Me.btnreject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnreject.Location = New System.Drawing.Point(559, 394)
        Me.btnreject.Name = "btnreject"
        Me.btnreject.Size = New System.Drawing.Size(104, 30)
        Me.btnreject.TabIndex = 6
        Me.btnreject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnreject, "Press Alt+C/R To Close.")
        Me.btnreject.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Target Pms"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 420)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(910, 22)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'lblMSHSearch
        '
        Me.lblMSHSearch.Location = New System.Drawing.Point(25, 426)
        Me.lblMSHSearch.Name = "lblMSHSearch"
        Me.lblMSHSearch.Size = New System.Drawing.Size(103, 16)
        Me.lblMSHSearch.TabIndex = 23
        '
        'pmsFrmTargetEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(693, 442)
        Me.Controls.Add(Me.lblMSHSearch)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnreject)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.btnacceptprint)
        Me.Controls.Add(Me.btnaccept)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pmsFrmTargetEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Target Entry"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgproduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
