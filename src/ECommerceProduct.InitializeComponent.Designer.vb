Partial Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnbrowser1 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.btnbrowser2 = New System.Windows.Forms.Button()
        Me.btnbrowser3 = New System.Windows.Forms.Button()
        Me.btnbrowser4 = New System.Windows.Forms.Button()
        Me.Ofiledailog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnColor = New System.Windows.Forms.Button()
        Me.BtnDescription = New System.Windows.Forms.Button()
        Me.BtnSutableFor = New System.Windows.Forms.Button()
        Me.txtsimilarproduct = New System.Windows.Forms.TextBox()
        Me.txtrelatedproduct = New System.Windows.Forms.TextBox()
        Me.txtsutablefor = New System.Windows.Forms.TextBox()
        Me.txtcolor = New System.Windows.Forms.TextBox()
        Me.txtdescription = New System.Windows.Forms.TextBox()
        Me.txtAvailablitydeliverystatus = New System.Windows.Forms.TextBox()
        Me.txtaddonproduct = New System.Windows.Forms.TextBox()
        Me.txtworktag = New System.Windows.Forms.TextBox()
        Me.txtsubgroupname = New System.Windows.Forms.TextBox()
        Me.txtnewArivalsName = New System.Windows.Forms.TextBox()
        Me.prdid = New System.Windows.Forms.TextBox()
        Me.txturl = New System.Windows.Forms.TextBox()
        Me.BtnUrlLink = New System.Windows.Forms.Button()
        Me.LblPorductimageshow = New System.Windows.Forms.Label()
        Me.lblDelImg1 = New System.Windows.Forms.Label()
        Me.lblDelImg2 = New System.Windows.Forms.Label()
        Me.lblDelImg3 = New System.Windows.Forms.Label()
        Me.lblDelImg4 = New System.Windows.Forms.Label()
        Me.lblFirst = New System.Windows.Forms.Label()
        Me.lblSecond = New System.Windows.Forms.Label()
        Me.lblThird = New System.Windows.Forms.Label()
        Me.lblFourth = New System.Windows.Forms.Label()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.btnAddOnOk = New System.Windows.Forms.Button()
        Me.btnRelatedOk = New System.Windows.Forms.Button()
        Me.btnSimilarOk = New System.Windows.Forms.Button()
        Me.txtDisplayUnit2 = New System.Windows.Forms.TextBox()
        Me.txtRemoveimage4 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblproductshow = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblMainImage = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtShortableId = New System.Windows.Forms.TextBox()
        Me.TxtColorId = New System.Windows.Forms.TextBox()
        Me.txtdecriptiobid = New System.Windows.Forms.TextBox()
        Me.TxtAddOnProductId = New System.Windows.Forms.TextBox()
        Me.LblMainProductShow = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TxtRemoveFileName = New System.Windows.Forms.TextBox()
        Me.txtImageId = New System.Windows.Forms.TextBox()
        Me.txtPImagepathMain = New System.Windows.Forms.TextBox()
        Me.txtPImagepath1 = New System.Windows.Forms.TextBox()
        Me.txtPImagepath2 = New System.Windows.Forms.TextBox()
        Me.txtPImagepath3 = New System.Windows.Forms.TextBox()
        Me.txtPImagepath4 = New System.Windows.Forms.TextBox()
        Me.txtPImagepath4Rmv = New System.Windows.Forms.TextBox()
        Me.txtPImagepath3Rmv = New System.Windows.Forms.TextBox()
        Me.txtPImagepath2Rmv = New System.Windows.Forms.TextBox()
        Me.txtPImagepath1Rmv = New System.Windows.Forms.TextBox()
        Me.txtPImagepathMainRmv = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtrelatedproductID = New System.Windows.Forms.TextBox()
        Me.txtsimilarproductID = New System.Windows.Forms.TextBox()
        Me.BtnImageOne = New System.Windows.Forms.Button()
        Me.BtnImageFour = New System.Windows.Forms.Button()
        Me.BtnImageThree = New System.Windows.Forms.Button()
        Me.BtnImageTwo = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.RdbtnFastImage = New System.Windows.Forms.RadioButton()
        Me.RdbtnFourImage = New System.Windows.Forms.RadioButton()
        Me.RdbtnThrdImage = New System.Windows.Forms.RadioButton()
        Me.RdbtnScdImage = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkshow = New System.Windows.Forms.CheckBox()
        Me.txtPImagepath1_M = New System.Windows.Forms.TextBox()
        Me.txtPImagepath2_M = New System.Windows.Forms.TextBox()
        Me.txtPImagepath3_M = New System.Windows.Forms.TextBox()
        Me.txtPImagepath4_M = New System.Windows.Forms.TextBox()
        Me.Btnbrowsermain = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbControlMisc = New System.Windows.Forms.TabControl()
        Me.tpRelated = New System.Windows.Forms.TabPage()
        Me.grdRelatedProduct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpAddOn = New System.Windows.Forms.TabPage()
        Me.grdAddOnProduct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpSimilar = New System.Windows.Forms.TabPage()
        Me.grdSimilarProduct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtRelatedProductSno = New System.Windows.Forms.TextBox()
        Me.txtRelatedProductAutoId = New System.Windows.Forms.TextBox()
        Me.txtAddonProductAutoId = New System.Windows.Forms.TextBox()
        Me.txtAddOnProductSno = New System.Windows.Forms.TextBox()
        Me.txtSimilarProductAutoId = New System.Windows.Forms.TextBox()
        Me.txtSimilarProductSno = New System.Windows.Forms.TextBox()
        Me.txtRelatedProductCurIndex = New System.Windows.Forms.TextBox()
        Me.txtAddOnProductCurIndex = New System.Windows.Forms.TextBox()
        Me.txtSimilarProductCurIndex = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtDisplayUnit2Id = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cbIsOffered = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Picture4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.PcBProductImageshow = New System.Windows.Forms.PictureBox()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.tbControlMisc.SuspendLayout()
        Me.tpRelated.SuspendLayout()
        CType(Me.grdRelatedProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAddOn.SuspendLayout()
        CType(Me.grdAddOnProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpSimilar.SuspendLayout()
        CType(Me.grdSimilarProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcBProductImageshow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnbrowser1
        '
        Me.btnbrowser1.BackColor = System.Drawing.Color.Lime
        Me.btnbrowser1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnbrowser1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnbrowser1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowser1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnbrowser1.Location = New System.Drawing.Point(127, 444)
        Me.btnbrowser1.Name = "btnbrowser1"
        Me.btnbrowser1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnbrowser1.Size = New System.Drawing.Size(94, 23)
        Me.btnbrowser1.TabIndex = 15
        Me.btnbrowser1.Text = "BROWSE"
        Me.ToolTip1.SetToolTip(Me.btnbrowser1, "Click on Broswer One")
        Me.btnbrowser1.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(5, 414)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 20)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Main Image "
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnAccept)
        Me.Panel1.Controls.Add(Me.BtnDelete)
        Me.Panel1.Controls.Add(Me.BtnClose)
        Me.Panel1.Location = New System.Drawing.Point(113, 588)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(399, 37)
        Me.Panel1.TabIndex = 42
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.ForeColor = System.Drawing.Color.Black
        Me.BtnAccept.Location = New System.Drawing.Point(6, 5)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnAccept.Size = New System.Drawing.Size(125, 28)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Accept Or Modify To ECommerce Product (Press ALT-A To Accept Or ALT-M To Modify)")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BtnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnDelete.Location = New System.Drawing.Point(136, 5)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnDelete.Size = New System.Drawing.Size(125, 28)
        Me.BtnDelete.TabIndex = 1
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Delete Selected ECommerce Product.(Press Alt+D)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnClose.Location = New System.Drawing.Point(267, 5)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnClose.Size = New System.Drawing.Size(125, 28)
        Me.BtnClose.TabIndex = 2
        Me.BtnClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.BtnClose, "Close To ECommerce Product (Press ALT-C)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'btnbrowser2
        '
        Me.btnbrowser2.BackColor = System.Drawing.Color.Lime
        Me.btnbrowser2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnbrowser2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnbrowser2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowser2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnbrowser2.Location = New System.Drawing.Point(127, 472)
        Me.btnbrowser2.Name = "btnbrowser2"
        Me.btnbrowser2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnbrowser2.Size = New System.Drawing.Size(94, 23)
        Me.btnbrowser2.TabIndex = 16
        Me.btnbrowser2.Text = "BROWSE"
        Me.ToolTip1.SetToolTip(Me.btnbrowser2, "Click on Broswer Two")
        Me.btnbrowser2.UseVisualStyleBackColor = False
        '
        'btnbrowser3
        '
        Me.btnbrowser3.BackColor = System.Drawing.Color.Lime
        Me.btnbrowser3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnbrowser3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnbrowser3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowser3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnbrowser3.Location = New System.Drawing.Point(127, 501)
        Me.btnbrowser3.Name = "btnbrowser3"
        Me.btnbrowser3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnbrowser3.Size = New System.Drawing.Size(94, 25)
        Me.btnbrowser3.TabIndex = 17
        Me.btnbrowser3.Text = "BROWSE"
        Me.ToolTip1.SetToolTip(Me.btnbrowser3, "Click on Broswer Three")
        Me.btnbrowser3.UseVisualStyleBackColor = False
        '
        'btnbrowser4
        '
        Me.btnbrowser4.BackColor = System.Drawing.Color.Lime
        Me.btnbrowser4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnbrowser4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnbrowser4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowser4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnbrowser4.Location = New System.Drawing.Point(126, 532)
        Me.btnbrowser4.Name = "btnbrowser4"
        Me.btnbrowser4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnbrowser4.Size = New System.Drawing.Size(93, 23)
        Me.btnbrowser4.TabIndex = 18
        Me.btnbrowser4.Text = "BROWSE"
        Me.ToolTip1.SetToolTip(Me.btnbrowser4, "Click on Broswer Four")
        Me.btnbrowser4.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolTip1.ForeColor = System.Drawing.Color.Black
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = " PMS Info ECommerce Product "
        '
        'BtnColor
        '
        Me.BtnColor.BackColor = System.Drawing.Color.Lime
        Me.BtnColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnColor.Font = New System.Drawing.Font("Webdings", 9.0!)
        Me.BtnColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnColor.Location = New System.Drawing.Point(367, 137)
        Me.BtnColor.Name = "BtnColor"
        Me.BtnColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnColor.Size = New System.Drawing.Size(21, 23)
        Me.BtnColor.TabIndex = 430
        Me.BtnColor.TabStop = False
        Me.BtnColor.Text = "2"
        Me.BtnColor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnColor, "Click Here To Create New Colour Name.")
        Me.BtnColor.UseVisualStyleBackColor = False
        '
        'BtnDescription
        '
        Me.BtnDescription.BackColor = System.Drawing.Color.Lime
        Me.BtnDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnDescription.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDescription.Font = New System.Drawing.Font("Webdings", 9.0!)
        Me.BtnDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnDescription.Location = New System.Drawing.Point(367, 165)
        Me.BtnDescription.Name = "BtnDescription"
        Me.BtnDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnDescription.Size = New System.Drawing.Size(21, 23)
        Me.BtnDescription.TabIndex = 431
        Me.BtnDescription.TabStop = False
        Me.BtnDescription.Text = "2"
        Me.BtnDescription.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnDescription, "Click Here To Create New Description ")
        Me.BtnDescription.UseVisualStyleBackColor = False
        '
        'BtnSutableFor
        '
        Me.BtnSutableFor.BackColor = System.Drawing.Color.Lime
        Me.BtnSutableFor.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnSutableFor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnSutableFor.Font = New System.Drawing.Font("Webdings", 9.0!)
        Me.BtnSutableFor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnSutableFor.Location = New System.Drawing.Point(367, 109)
        Me.BtnSutableFor.Name = "BtnSutableFor"
        Me.BtnSutableFor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnSutableFor.Size = New System.Drawing.Size(21, 23)
        Me.BtnSutableFor.TabIndex = 432
        Me.BtnSutableFor.TabStop = False
        Me.BtnSutableFor.Text = "2"
        Me.BtnSutableFor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnSutableFor, "Click Here To Create New Sutable For.")
        Me.BtnSutableFor.UseVisualStyleBackColor = False
        '
        'txtsimilarproduct
        '
        Me.txtsimilarproduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtsimilarproduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsimilarproduct.Location = New System.Drawing.Point(529, 166)
        Me.txtsimilarproduct.Name = "txtsimilarproduct"
        Me.txtsimilarproduct.Size = New System.Drawing.Size(226, 24)
        Me.txtsimilarproduct.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtsimilarproduct, "Please Select For Similar Product" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press 'Enter' Key Or 'Double Click' For Similar Product")
        '
        'txtrelatedproduct
        '
        Me.txtrelatedproduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtrelatedproduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrelatedproduct.Location = New System.Drawing.Point(529, 110)
        Me.txtrelatedproduct.Name = "txtrelatedproduct"
        Me.txtrelatedproduct.Size = New System.Drawing.Size(227, 24)
        Me.txtrelatedproduct.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtrelatedproduct, "Please Select For Related Product" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press 'Enter' Key Or 'Double Click' For Similar Product")
        '
        'txtsutablefor
        '
        Me.txtsutablefor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtsutablefor.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsutablefor.Location = New System.Drawing.Point(197, 108)
        Me.txtsutablefor.Name = "txtsutablefor"
        Me.txtsutablefor.Size = New System.Drawing.Size(191, 24)
        Me.txtsutablefor.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtsutablefor, "Please Select For Suitable For Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press 'Enter' Key Or 'Double Click' For Suitable For Name")
        '
        'txtcolor
        '
        Me.txtcolor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcolor.Location = New System.Drawing.Point(197, 136)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(191, 24)
        Me.txtcolor.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtcolor, "Please Select For Colour Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press 'Enter' Key Or 'Double Click' For Colour Name")
        '
        'txtdescription
        '
        Me.txtdescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtdescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescription.Location = New System.Drawing.Point(197, 164)
        Me.txtdescription.Name = "txtdescription"
        Me.txtdescription.Size = New System.Drawing.Size(191, 24)
        Me.txtdescription.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtdescription, "Please Select For Description Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press 'Enter' Key Or 'Double Click' For Description Name")
        '
        'txtAvailablitydeliverystatus
        '
        Me.txtAvailablitydeliverystatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAvailablitydeliverystatus.Location = New System.Drawing.Point(197, 192)
        Me.txtAvailablitydeliverystatus.Name = "txtAvailablitydeliverystatus"
        Me.txtAvailablitydeliverystatus.Size = New System.Drawing.Size(190, 24)
        Me.txtAvailablitydeliverystatus.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtAvailablitydeliverystatus, "Please Enter Your Availablity Delivery Status" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'txtaddonproduct
        '
        Me.txtaddonproduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtaddonproduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaddonproduct.Location = New System.Drawing.Point(529, 138)
        Me.txtaddonproduct.Name = "txtaddonproduct"
        Me.txtaddonproduct.Size = New System.Drawing.Size(227, 24)
        Me.txtaddonproduct.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtaddonproduct, "Please Select For Add On Product" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press 'Enter' Key Or 'Double Click' For Add On Product")
        '
        'txtworktag
        '
        Me.txtworktag.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtworktag.Location = New System.Drawing.Point(529, 193)
        Me.txtworktag.Name = "txtworktag"
        Me.txtworktag.Size = New System.Drawing.Size(226, 24)
        Me.txtworktag.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtworktag, "Please Enter Your Work Tag" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'txtsubgroupname
        '
        Me.txtsubgroupname.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsubgroupname.Location = New System.Drawing.Point(197, 80)
        Me.txtsubgroupname.Name = "txtsubgroupname"
        Me.txtsubgroupname.Size = New System.Drawing.Size(191, 24)
        Me.txtsubgroupname.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtsubgroupname, "Please Enter Your Sub Name")
        '
        'txtnewArivalsName
        '
        Me.txtnewArivalsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnewArivalsName.Location = New System.Drawing.Point(529, 81)
        Me.txtnewArivalsName.Name = "txtnewArivalsName"
        Me.txtnewArivalsName.Size = New System.Drawing.Size(226, 24)
        Me.txtnewArivalsName.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtnewArivalsName, "Please Enter Your New Arivals Name")
        '
        'prdid
        '
        Me.prdid.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prdid.Location = New System.Drawing.Point(197, 47)
        Me.prdid.MaxLength = 10
        Me.prdid.Name = "prdid"
        Me.prdid.Size = New System.Drawing.Size(111, 29)
        Me.prdid.TabIndex = 1
        Me.prdid.TabStop = False
        Me.ToolTip1.SetToolTip(Me.prdid, "Product No. Should Not Be Duplicate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[F2 For all Saved Data]." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Up & Down Arrow for Previuos " & _
                "& Next [Pg Up & Pg Dn for Skip 10]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'txturl
        '
        Me.txturl.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txturl.Location = New System.Drawing.Point(125, 561)
        Me.txturl.Name = "txturl"
        Me.txturl.Size = New System.Drawing.Size(230, 24)
        Me.txturl.TabIndex = 19
        Me.txturl.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txturl, "Please Enter Your Url Link")
        '
        'BtnUrlLink
        '
        Me.BtnUrlLink.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnUrlLink.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnUrlLink.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnUrlLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUrlLink.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnUrlLink.Location = New System.Drawing.Point(360, 562)
        Me.BtnUrlLink.Name = "BtnUrlLink"
        Me.BtnUrlLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnUrlLink.Size = New System.Drawing.Size(54, 23)
        Me.BtnUrlLink.TabIndex = 24
        Me.BtnUrlLink.Text = "Play"
        Me.ToolTip1.SetToolTip(Me.BtnUrlLink, "Click On Browser")
        Me.BtnUrlLink.UseVisualStyleBackColor = False
        '
        'LblPorductimageshow
        '
        Me.LblPorductimageshow.AutoSize = True
        Me.LblPorductimageshow.BackColor = System.Drawing.Color.White
        Me.LblPorductimageshow.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPorductimageshow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblPorductimageshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPorductimageshow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPorductimageshow.Location = New System.Drawing.Point(14, 392)
        Me.LblPorductimageshow.Name = "LblPorductimageshow"
        Me.LblPorductimageshow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPorductimageshow.Size = New System.Drawing.Size(7, 15)
        Me.LblPorductimageshow.TabIndex = 498
        Me.LblPorductimageshow.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LblPorductimageshow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblPorductimageshow, "Full Product Name Show")
        Me.LblPorductimageshow.Visible = False
        '
        'lblDelImg1
        '
        Me.lblDelImg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelImg1.ForeColor = System.Drawing.Color.Red
        Me.lblDelImg1.Location = New System.Drawing.Point(407, 447)
        Me.lblDelImg1.Name = "lblDelImg1"
        Me.lblDelImg1.Size = New System.Drawing.Size(20, 17)
        Me.lblDelImg1.TabIndex = 504
        Me.lblDelImg1.Text = "X"
        Me.ToolTip1.SetToolTip(Me.lblDelImg1, "Click Here To Remove First Image")
        Me.lblDelImg1.Visible = False
        '
        'lblDelImg2
        '
        Me.lblDelImg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelImg2.ForeColor = System.Drawing.Color.Red
        Me.lblDelImg2.Location = New System.Drawing.Point(407, 474)
        Me.lblDelImg2.Name = "lblDelImg2"
        Me.lblDelImg2.Size = New System.Drawing.Size(20, 17)
        Me.lblDelImg2.TabIndex = 505
        Me.lblDelImg2.Text = "X"
        Me.ToolTip1.SetToolTip(Me.lblDelImg2, "Click Here To Remove Second Image")
        Me.lblDelImg2.Visible = False
        '
        'lblDelImg3
        '
        Me.lblDelImg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelImg3.ForeColor = System.Drawing.Color.Red
        Me.lblDelImg3.Location = New System.Drawing.Point(407, 505)
        Me.lblDelImg3.Name = "lblDelImg3"
        Me.lblDelImg3.Size = New System.Drawing.Size(20, 17)
        Me.lblDelImg3.TabIndex = 506
        Me.lblDelImg3.Text = "X"
        Me.ToolTip1.SetToolTip(Me.lblDelImg3, "Click Here To Remove Third Image")
        Me.lblDelImg3.Visible = False
        '
        'lblDelImg4
        '
        Me.lblDelImg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelImg4.ForeColor = System.Drawing.Color.Red
        Me.lblDelImg4.Location = New System.Drawing.Point(407, 532)
        Me.lblDelImg4.Name = "lblDelImg4"
        Me.lblDelImg4.Size = New System.Drawing.Size(20, 17)
        Me.lblDelImg4.TabIndex = 507
        Me.lblDelImg4.Text = "X"
        Me.ToolTip1.SetToolTip(Me.lblDelImg4, "Click Here To Remove Fourth Image")
        Me.lblDelImg4.Visible = False
        '
        'lblFirst
        '
        Me.lblFirst.AutoSize = True
        Me.lblFirst.BackColor = System.Drawing.Color.White
        Me.lblFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirst.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblFirst.Location = New System.Drawing.Point(629, 410)
        Me.lblFirst.Name = "lblFirst"
        Me.lblFirst.Size = New System.Drawing.Size(31, 18)
        Me.lblFirst.TabIndex = 26
        Me.lblFirst.Text = "1st"
        Me.lblFirst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFirst, "Click Here To Show 1st Image")
        '
        'lblSecond
        '
        Me.lblSecond.AutoSize = True
        Me.lblSecond.BackColor = System.Drawing.Color.White
        Me.lblSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecond.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblSecond.Location = New System.Drawing.Point(660, 410)
        Me.lblSecond.Name = "lblSecond"
        Me.lblSecond.Size = New System.Drawing.Size(35, 18)
        Me.lblSecond.TabIndex = 27
        Me.lblSecond.Text = "2nd"
        Me.lblSecond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSecond, "Click Here To Show 2nd Image")
        '
        'lblThird
        '
        Me.lblThird.AutoSize = True
        Me.lblThird.BackColor = System.Drawing.Color.White
        Me.lblThird.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThird.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblThird.Location = New System.Drawing.Point(692, 411)
        Me.lblThird.Name = "lblThird"
        Me.lblThird.Size = New System.Drawing.Size(32, 18)
        Me.lblThird.TabIndex = 28
        Me.lblThird.Text = "3rd"
        Me.lblThird.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblThird, "Click Here To Show 3rd Image")
        '
        'lblFourth
        '
        Me.lblFourth.AutoSize = True
        Me.lblFourth.BackColor = System.Drawing.Color.White
        Me.lblFourth.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFourth.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblFourth.Location = New System.Drawing.Point(721, 411)
        Me.lblFourth.Name = "lblFourth"
        Me.lblFourth.Size = New System.Drawing.Size(31, 18)
        Me.lblFourth.TabIndex = 29
        Me.lblFourth.Text = "4th"
        Me.lblFourth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFourth, "Click Here To Show 4th Image")
        '
        'lblMain
        '
        Me.lblMain.AutoSize = True
        Me.lblMain.BackColor = System.Drawing.Color.White
        Me.lblMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblMain.Location = New System.Drawing.Point(587, 410)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(44, 18)
        Me.lblMain.TabIndex = 25
        Me.lblMain.Text = "Main"
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblMain, "Click Here To Show Main Image")
        '
        'btnAddOnOk
        '
        Me.btnAddOnOk.BackColor = System.Drawing.Color.Lime
        Me.btnAddOnOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAddOnOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddOnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddOnOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddOnOk.Location = New System.Drawing.Point(759, 139)
        Me.btnAddOnOk.Name = "btnAddOnOk"
        Me.btnAddOnOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAddOnOk.Size = New System.Drawing.Size(30, 23)
        Me.btnAddOnOk.TabIndex = 513
        Me.btnAddOnOk.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.btnAddOnOk, "Click Here To Add AddOn Product")
        Me.btnAddOnOk.UseVisualStyleBackColor = False
        '
        'btnRelatedOk
        '
        Me.btnRelatedOk.BackColor = System.Drawing.Color.Lime
        Me.btnRelatedOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRelatedOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRelatedOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRelatedOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRelatedOk.Location = New System.Drawing.Point(759, 110)
        Me.btnRelatedOk.Name = "btnRelatedOk"
        Me.btnRelatedOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRelatedOk.Size = New System.Drawing.Size(30, 23)
        Me.btnRelatedOk.TabIndex = 514
        Me.btnRelatedOk.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.btnRelatedOk, "Click Here To Add Related Product")
        Me.btnRelatedOk.UseVisualStyleBackColor = False
        '
        'btnSimilarOk
        '
        Me.btnSimilarOk.BackColor = System.Drawing.Color.Lime
        Me.btnSimilarOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSimilarOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSimilarOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSimilarOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSimilarOk.Location = New System.Drawing.Point(759, 166)
        Me.btnSimilarOk.Name = "btnSimilarOk"
        Me.btnSimilarOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSimilarOk.Size = New System.Drawing.Size(30, 23)
        Me.btnSimilarOk.TabIndex = 515
        Me.btnSimilarOk.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.btnSimilarOk, "Click Here To Add Similar Product")
        Me.btnSimilarOk.UseVisualStyleBackColor = False
        '
        'txtDisplayUnit2
        '
        Me.txtDisplayUnit2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDisplayUnit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayUnit2.Location = New System.Drawing.Point(196, 221)
        Me.txtDisplayUnit2.Name = "txtDisplayUnit2"
        Me.txtDisplayUnit2.Size = New System.Drawing.Size(191, 24)
        Me.txtDisplayUnit2.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtDisplayUnit2, "Please Select For Display Unit 2 Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Press 'Enter' Key Or 'Double Click' F" & _
                "or Display Unit 2")
        '
        'txtRemoveimage4
        '
        Me.txtRemoveimage4.Location = New System.Drawing.Point(1393, 213)
        Me.txtRemoveimage4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRemoveimage4.Name = "txtRemoveimage4"
        Me.txtRemoveimage4.Size = New System.Drawing.Size(26, 20)
        Me.txtRemoveimage4.TabIndex = 367
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 560)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 20)
        Me.Label28.TabIndex = 34
        Me.Label28.Text = "Video Link"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(393, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 18)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Related Product"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(393, 169)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 18)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Similar Product"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(2, 195)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(173, 18)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Availablity Delivery Status"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 109)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 18)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Suitable For"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 18)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Description"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 18)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Colour"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(394, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 18)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Add On Product"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblproductshow
        '
        Me.lblproductshow.AutoSize = True
        Me.lblproductshow.BackColor = System.Drawing.Color.White
        Me.lblproductshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproductshow.Location = New System.Drawing.Point(393, 85)
        Me.lblproductshow.Name = "lblproductshow"
        Me.lblproductshow.Size = New System.Drawing.Size(129, 18)
        Me.lblproductshow.TabIndex = 12
        Me.lblproductshow.Text = "New Arivals Name"
        Me.lblproductshow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sub Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(393, 195)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 18)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Work Tag"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Product  No"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 440)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 20)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "First Image"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 469)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 20)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Second Image"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 501)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 20)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Third Image"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Aquamarine
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(228, 207)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 20)
        Me.Label15.TabIndex = 409
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Aquamarine
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(574, 207)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(0, 20)
        Me.Label16.TabIndex = 410
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMainImage
        '
        Me.lblMainImage.AutoSize = True
        Me.lblMainImage.BackColor = System.Drawing.Color.White
        Me.lblMainImage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMainImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainImage.Location = New System.Drawing.Point(232, 178)
        Me.lblMainImage.Name = "lblMainImage"
        Me.lblMainImage.Size = New System.Drawing.Size(0, 20)
        Me.lblMainImage.TabIndex = 411
        Me.lblMainImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(4, 530)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 20)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "Fourth Image"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtShortableId
        '
        Me.txtShortableId.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortableId.Location = New System.Drawing.Point(223, 109)
        Me.txtShortableId.Name = "txtShortableId"
        Me.txtShortableId.Size = New System.Drawing.Size(28, 24)
        Me.txtShortableId.TabIndex = 8
        Me.txtShortableId.Visible = False
        '
        'TxtColorId
        '
        Me.TxtColorId.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtColorId.Location = New System.Drawing.Point(233, 136)
        Me.TxtColorId.Name = "TxtColorId"
        Me.TxtColorId.Size = New System.Drawing.Size(28, 24)
        Me.TxtColorId.TabIndex = 434
        Me.TxtColorId.Visible = False
        '
        'txtdecriptiobid
        '
        Me.txtdecriptiobid.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdecriptiobid.Location = New System.Drawing.Point(256, 162)
        Me.txtdecriptiobid.Name = "txtdecriptiobid"
        Me.txtdecriptiobid.Size = New System.Drawing.Size(28, 24)
        Me.txtdecriptiobid.TabIndex = 435
        Me.txtdecriptiobid.Visible = False
        '
        'TxtAddOnProductId
        '
        Me.TxtAddOnProductId.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddOnProductId.Location = New System.Drawing.Point(623, 137)
        Me.TxtAddOnProductId.Name = "TxtAddOnProductId"
        Me.TxtAddOnProductId.Size = New System.Drawing.Size(28, 24)
        Me.TxtAddOnProductId.TabIndex = 436
        Me.TxtAddOnProductId.Visible = False
        '
        'LblMainProductShow
        '
        Me.LblMainProductShow.AutoSize = True
        Me.LblMainProductShow.BackColor = System.Drawing.Color.White
        Me.LblMainProductShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMainProductShow.Location = New System.Drawing.Point(391, 46)
        Me.LblMainProductShow.Name = "LblMainProductShow"
        Me.LblMainProductShow.Size = New System.Drawing.Size(0, 20)
        Me.LblMainProductShow.TabIndex = 448
        Me.LblMainProductShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(312, 46)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(10, 29)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(94, 54)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'TxtRemoveFileName
        '
        Me.TxtRemoveFileName.AcceptsReturn = True
        Me.TxtRemoveFileName.Location = New System.Drawing.Point(568, 464)
        Me.TxtRemoveFileName.Name = "TxtRemoveFileName"
        Me.TxtRemoveFileName.Size = New System.Drawing.Size(10, 20)
        Me.TxtRemoveFileName.TabIndex = 452
        Me.TxtRemoveFileName.TabStop = False
        Me.TxtRemoveFileName.Visible = False
        '
        'txtImageId
        '
        Me.txtImageId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImageId.Location = New System.Drawing.Point(568, 443)
        Me.txtImageId.Name = "txtImageId"
        Me.txtImageId.Size = New System.Drawing.Size(10, 20)
        Me.txtImageId.TabIndex = 453
        Me.txtImageId.TabStop = False
        Me.txtImageId.Visible = False
        '
        'txtPImagepathMain
        '
        Me.txtPImagepathMain.Enabled = False
        Me.txtPImagepathMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepathMain.Location = New System.Drawing.Point(216, 418)
        Me.txtPImagepathMain.Name = "txtPImagepathMain"
        Me.txtPImagepathMain.Size = New System.Drawing.Size(10, 22)
        Me.txtPImagepathMain.TabIndex = 454
        Me.txtPImagepathMain.TabStop = False
        Me.txtPImagepathMain.Visible = False
        '
        'txtPImagepath1
        '
        Me.txtPImagepath1.Enabled = False
        Me.txtPImagepath1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath1.Location = New System.Drawing.Point(232, 446)
        Me.txtPImagepath1.Name = "txtPImagepath1"
        Me.txtPImagepath1.Size = New System.Drawing.Size(164, 22)
        Me.txtPImagepath1.TabIndex = 455
        Me.txtPImagepath1.TabStop = False
        '
        'txtPImagepath2
        '
        Me.txtPImagepath2.Enabled = False
        Me.txtPImagepath2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath2.Location = New System.Drawing.Point(232, 476)
        Me.txtPImagepath2.Name = "txtPImagepath2"
        Me.txtPImagepath2.Size = New System.Drawing.Size(165, 22)
        Me.txtPImagepath2.TabIndex = 456
        Me.txtPImagepath2.TabStop = False
        '
        'txtPImagepath3
        '
        Me.txtPImagepath3.Enabled = False
        Me.txtPImagepath3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath3.Location = New System.Drawing.Point(232, 505)
        Me.txtPImagepath3.Name = "txtPImagepath3"
        Me.txtPImagepath3.Size = New System.Drawing.Size(166, 22)
        Me.txtPImagepath3.TabIndex = 457
        Me.txtPImagepath3.TabStop = False
        '
        'txtPImagepath4
        '
        Me.txtPImagepath4.Enabled = False
        Me.txtPImagepath4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath4.Location = New System.Drawing.Point(232, 534)
        Me.txtPImagepath4.Name = "txtPImagepath4"
        Me.txtPImagepath4.Size = New System.Drawing.Size(166, 22)
        Me.txtPImagepath4.TabIndex = 458
        Me.txtPImagepath4.TabStop = False
        '
        'txtPImagepath4Rmv
        '
        Me.txtPImagepath4Rmv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath4Rmv.Location = New System.Drawing.Point(1127, 156)
        Me.txtPImagepath4Rmv.Name = "txtPImagepath4Rmv"
        Me.txtPImagepath4Rmv.Size = New System.Drawing.Size(26, 22)
        Me.txtPImagepath4Rmv.TabIndex = 465
        Me.txtPImagepath4Rmv.TabStop = False
        '
        'txtPImagepath3Rmv
        '
        Me.txtPImagepath3Rmv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath3Rmv.Location = New System.Drawing.Point(1127, 129)
        Me.txtPImagepath3Rmv.Name = "txtPImagepath3Rmv"
        Me.txtPImagepath3Rmv.Size = New System.Drawing.Size(26, 22)
        Me.txtPImagepath3Rmv.TabIndex = 464
        Me.txtPImagepath3Rmv.TabStop = False
        '
        'txtPImagepath2Rmv
        '
        Me.txtPImagepath2Rmv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath2Rmv.Location = New System.Drawing.Point(1127, 100)
        Me.txtPImagepath2Rmv.Name = "txtPImagepath2Rmv"
        Me.txtPImagepath2Rmv.Size = New System.Drawing.Size(26, 22)
        Me.txtPImagepath2Rmv.TabIndex = 463
        Me.txtPImagepath2Rmv.TabStop = False
        '
        'txtPImagepath1Rmv
        '
        Me.txtPImagepath1Rmv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath1Rmv.Location = New System.Drawing.Point(1127, 72)
        Me.txtPImagepath1Rmv.Name = "txtPImagepath1Rmv"
        Me.txtPImagepath1Rmv.Size = New System.Drawing.Size(26, 22)
        Me.txtPImagepath1Rmv.TabIndex = 462
        Me.txtPImagepath1Rmv.TabStop = False
        '
        'txtPImagepathMainRmv
        '
        Me.txtPImagepathMainRmv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepathMainRmv.Location = New System.Drawing.Point(1127, 41)
        Me.txtPImagepathMainRmv.Name = "txtPImagepathMainRmv"
        Me.txtPImagepathMainRmv.Size = New System.Drawing.Size(26, 22)
        Me.txtPImagepathMainRmv.TabIndex = 461
        Me.txtPImagepathMainRmv.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(612, 387)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 20)
        Me.Label4.TabIndex = 475
        Me.Label4.Text = "Product Image"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtrelatedproductID
        '
        Me.txtrelatedproductID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrelatedproductID.Location = New System.Drawing.Point(623, 111)
        Me.txtrelatedproductID.Name = "txtrelatedproductID"
        Me.txtrelatedproductID.Size = New System.Drawing.Size(28, 24)
        Me.txtrelatedproductID.TabIndex = 476
        Me.txtrelatedproductID.Visible = False
        '
        'txtsimilarproductID
        '
        Me.txtsimilarproductID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsimilarproductID.Location = New System.Drawing.Point(607, 165)
        Me.txtsimilarproductID.Name = "txtsimilarproductID"
        Me.txtsimilarproductID.Size = New System.Drawing.Size(28, 24)
        Me.txtsimilarproductID.TabIndex = 477
        Me.txtsimilarproductID.Visible = False
        '
        'BtnImageOne
        '
        Me.BtnImageOne.BackColor = System.Drawing.Color.White
        Me.BtnImageOne.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnImageOne.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnImageOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImageOne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnImageOne.Location = New System.Drawing.Point(1005, 8)
        Me.BtnImageOne.Name = "BtnImageOne"
        Me.BtnImageOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnImageOne.Size = New System.Drawing.Size(37, 25)
        Me.BtnImageOne.TabIndex = 478
        Me.BtnImageOne.UseVisualStyleBackColor = False
        Me.BtnImageOne.Visible = False
        '
        'BtnImageFour
        '
        Me.BtnImageFour.BackColor = System.Drawing.Color.White
        Me.BtnImageFour.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnImageFour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnImageFour.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImageFour.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnImageFour.Location = New System.Drawing.Point(1005, 66)
        Me.BtnImageFour.Name = "BtnImageFour"
        Me.BtnImageFour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnImageFour.Size = New System.Drawing.Size(51, 25)
        Me.BtnImageFour.TabIndex = 479
        Me.BtnImageFour.UseVisualStyleBackColor = False
        '
        'BtnImageThree
        '
        Me.BtnImageThree.BackColor = System.Drawing.Color.White
        Me.BtnImageThree.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnImageThree.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnImageThree.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImageThree.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnImageThree.Location = New System.Drawing.Point(1056, 78)
        Me.BtnImageThree.Name = "BtnImageThree"
        Me.BtnImageThree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnImageThree.Size = New System.Drawing.Size(51, 25)
        Me.BtnImageThree.TabIndex = 480
        Me.BtnImageThree.UseVisualStyleBackColor = False
        '
        'BtnImageTwo
        '
        Me.BtnImageTwo.BackColor = System.Drawing.Color.White
        Me.BtnImageTwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnImageTwo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnImageTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImageTwo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnImageTwo.Location = New System.Drawing.Point(1056, 47)
        Me.BtnImageTwo.Name = "BtnImageTwo"
        Me.BtnImageTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnImageTwo.Size = New System.Drawing.Size(51, 25)
        Me.BtnImageTwo.TabIndex = 481
        Me.BtnImageTwo.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(-5, 385)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(758, 1)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Label18"
        '
        'RdbtnFastImage
        '
        Me.RdbtnFastImage.BackColor = System.Drawing.Color.Silver
        Me.RdbtnFastImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbtnFastImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbtnFastImage.Location = New System.Drawing.Point(231, 445)
        Me.RdbtnFastImage.Name = "RdbtnFastImage"
        Me.RdbtnFastImage.Size = New System.Drawing.Size(170, 24)
        Me.RdbtnFastImage.TabIndex = 491
        Me.RdbtnFastImage.UseVisualStyleBackColor = False
        Me.RdbtnFastImage.Visible = False
        '
        'RdbtnFourImage
        '
        Me.RdbtnFourImage.BackColor = System.Drawing.Color.Silver
        Me.RdbtnFourImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbtnFourImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbtnFourImage.Location = New System.Drawing.Point(231, 533)
        Me.RdbtnFourImage.Name = "RdbtnFourImage"
        Me.RdbtnFourImage.Size = New System.Drawing.Size(170, 24)
        Me.RdbtnFourImage.TabIndex = 492
        Me.RdbtnFourImage.UseVisualStyleBackColor = False
        Me.RdbtnFourImage.Visible = False
        '
        'RdbtnThrdImage
        '
        Me.RdbtnThrdImage.BackColor = System.Drawing.Color.Silver
        Me.RdbtnThrdImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbtnThrdImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbtnThrdImage.Location = New System.Drawing.Point(231, 504)
        Me.RdbtnThrdImage.Name = "RdbtnThrdImage"
        Me.RdbtnThrdImage.Size = New System.Drawing.Size(170, 24)
        Me.RdbtnThrdImage.TabIndex = 493
        Me.RdbtnThrdImage.UseVisualStyleBackColor = False
        Me.RdbtnThrdImage.Visible = False
        '
        'RdbtnScdImage
        '
        Me.RdbtnScdImage.BackColor = System.Drawing.Color.Silver
        Me.RdbtnScdImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbtnScdImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbtnScdImage.Location = New System.Drawing.Point(231, 475)
        Me.RdbtnScdImage.Name = "RdbtnScdImage"
        Me.RdbtnScdImage.Size = New System.Drawing.Size(170, 24)
        Me.RdbtnScdImage.TabIndex = 494
        Me.RdbtnScdImage.UseVisualStyleBackColor = False
        Me.RdbtnScdImage.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Silver
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(232, 423)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(12, 12)
        Me.RadioButton1.TabIndex = 495
        Me.RadioButton1.UseVisualStyleBackColor = False
        Me.RadioButton1.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(230, 416)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(170, 24)
        Me.Button1.TabIndex = 496
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'chkshow
        '
        Me.chkshow.BackColor = System.Drawing.Color.Transparent
        Me.chkshow.Checked = True
        Me.chkshow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkshow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkshow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkshow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkshow.Location = New System.Drawing.Point(407, 416)
        Me.chkshow.Name = "chkshow"
        Me.chkshow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkshow.Size = New System.Drawing.Size(161, 25)
        Me.chkshow.TabIndex = 497
        Me.chkshow.Text = " Saved Image Path"
        Me.chkshow.UseVisualStyleBackColor = False
        Me.chkshow.Visible = False
        '
        'txtPImagepath1_M
        '
        Me.txtPImagepath1_M.Enabled = False
        Me.txtPImagepath1_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath1_M.Location = New System.Drawing.Point(433, 445)
        Me.txtPImagepath1_M.Name = "txtPImagepath1_M"
        Me.txtPImagepath1_M.Size = New System.Drawing.Size(79, 22)
        Me.txtPImagepath1_M.TabIndex = 20
        Me.txtPImagepath1_M.TabStop = False
        Me.txtPImagepath1_M.Visible = False
        '
        'txtPImagepath2_M
        '
        Me.txtPImagepath2_M.Enabled = False
        Me.txtPImagepath2_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath2_M.Location = New System.Drawing.Point(433, 474)
        Me.txtPImagepath2_M.Name = "txtPImagepath2_M"
        Me.txtPImagepath2_M.Size = New System.Drawing.Size(79, 22)
        Me.txtPImagepath2_M.TabIndex = 21
        Me.txtPImagepath2_M.TabStop = False
        Me.txtPImagepath2_M.Visible = False
        '
        'txtPImagepath3_M
        '
        Me.txtPImagepath3_M.Enabled = False
        Me.txtPImagepath3_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath3_M.Location = New System.Drawing.Point(433, 503)
        Me.txtPImagepath3_M.Name = "txtPImagepath3_M"
        Me.txtPImagepath3_M.Size = New System.Drawing.Size(79, 22)
        Me.txtPImagepath3_M.TabIndex = 22
        Me.txtPImagepath3_M.TabStop = False
        Me.txtPImagepath3_M.Visible = False
        '
        'txtPImagepath4_M
        '
        Me.txtPImagepath4_M.Enabled = False
        Me.txtPImagepath4_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath4_M.Location = New System.Drawing.Point(433, 531)
        Me.txtPImagepath4_M.Name = "txtPImagepath4_M"
        Me.txtPImagepath4_M.Size = New System.Drawing.Size(79, 22)
        Me.txtPImagepath4_M.TabIndex = 23
        Me.txtPImagepath4_M.TabStop = False
        Me.txtPImagepath4_M.Visible = False
        '
        'Btnbrowsermain
        '
        Me.Btnbrowsermain.BackColor = System.Drawing.Color.Lime
        Me.Btnbrowsermain.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btnbrowsermain.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btnbrowsermain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnbrowsermain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btnbrowsermain.Location = New System.Drawing.Point(127, 416)
        Me.Btnbrowsermain.Name = "Btnbrowsermain"
        Me.Btnbrowsermain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Btnbrowsermain.Size = New System.Drawing.Size(94, 23)
        Me.Btnbrowsermain.TabIndex = 14
        Me.Btnbrowsermain.Text = "BROWSE"
        Me.Btnbrowsermain.UseVisualStyleBackColor = False
        Me.Btnbrowsermain.Visible = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(2, 246)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(758, 1)
        Me.Label20.TabIndex = 512
        Me.Label20.Text = "Label20"
        '
        'tbControlMisc
        '
        Me.tbControlMisc.Controls.Add(Me.tpRelated)
        Me.tbControlMisc.Controls.Add(Me.tpAddOn)
        Me.tbControlMisc.Controls.Add(Me.tpSimilar)
        Me.tbControlMisc.Location = New System.Drawing.Point(7, 251)
        Me.tbControlMisc.Name = "tbControlMisc"
        Me.tbControlMisc.SelectedIndex = 0
        Me.tbControlMisc.Size = New System.Drawing.Size(756, 127)
        Me.tbControlMisc.TabIndex = 22
        '
        'tpRelated
        '
        Me.tpRelated.Controls.Add(Me.grdRelatedProduct)
        Me.tpRelated.Location = New System.Drawing.Point(4, 22)
        Me.tpRelated.Name = "tpRelated"
        Me.tpRelated.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRelated.Size = New System.Drawing.Size(748, 101)
        Me.tpRelated.TabIndex = 1
        Me.tpRelated.Text = "Related Product"
        Me.tpRelated.UseVisualStyleBackColor = True
        '
        'grdRelatedProduct
        '
        Me.grdRelatedProduct.AllowUserToAddRows = False
        Me.grdRelatedProduct.AllowUserToDeleteRows = False
        Me.grdRelatedProduct.AllowUserToOrderColumns = True
        Me.grdRelatedProduct.AllowUserToResizeColumns = False
        Me.grdRelatedProduct.BackgroundColor = System.Drawing.Color.White
        Me.grdRelatedProduct.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRelatedProduct.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdRelatedProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRelatedProduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRelatedProduct.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdRelatedProduct.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdRelatedProduct.EnableHeadersVisualStyles = False
        Me.grdRelatedProduct.GridColor = System.Drawing.Color.DimGray
        Me.grdRelatedProduct.Location = New System.Drawing.Point(8, 8)
        Me.grdRelatedProduct.Name = "grdRelatedProduct"
        Me.grdRelatedProduct.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRelatedProduct.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdRelatedProduct.RowHeadersVisible = False
        Me.grdRelatedProduct.RowHeadersWidth = 100
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        Me.grdRelatedProduct.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grdRelatedProduct.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.grdRelatedProduct.Size = New System.Drawing.Size(733, 84)
        Me.grdRelatedProduct.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "S No"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Pno1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Product Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 250
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Type1"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "AutoId1"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "MainPno1"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'tpAddOn
        '
        Me.tpAddOn.Controls.Add(Me.grdAddOnProduct)
        Me.tpAddOn.Location = New System.Drawing.Point(4, 22)
        Me.tpAddOn.Name = "tpAddOn"
        Me.tpAddOn.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAddOn.Size = New System.Drawing.Size(748, 101)
        Me.tpAddOn.TabIndex = 0
        Me.tpAddOn.Text = "Add On Product"
        Me.tpAddOn.UseVisualStyleBackColor = True
        '
        'grdAddOnProduct
        '
        Me.grdAddOnProduct.AllowUserToAddRows = False
        Me.grdAddOnProduct.AllowUserToDeleteRows = False
        Me.grdAddOnProduct.AllowUserToOrderColumns = True
        Me.grdAddOnProduct.AllowUserToResizeColumns = False
        Me.grdAddOnProduct.BackgroundColor = System.Drawing.Color.White
        Me.grdAddOnProduct.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAddOnProduct.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdAddOnProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAddOnProduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAddOnProduct.DefaultCellStyle = DataGridViewCellStyle6
        Me.grdAddOnProduct.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdAddOnProduct.EnableHeadersVisualStyles = False
        Me.grdAddOnProduct.GridColor = System.Drawing.Color.DimGray
        Me.grdAddOnProduct.Location = New System.Drawing.Point(8, 8)
        Me.grdAddOnProduct.Name = "grdAddOnProduct"
        Me.grdAddOnProduct.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAddOnProduct.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdAddOnProduct.RowHeadersVisible = False
        Me.grdAddOnProduct.RowHeadersWidth = 100
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        Me.grdAddOnProduct.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.grdAddOnProduct.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.grdAddOnProduct.Size = New System.Drawing.Size(733, 84)
        Me.grdAddOnProduct.TabIndex = 1
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "S No"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Pno1"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Product Name"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 250
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Type1"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "AutoId1"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "MainPno1"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'tpSimilar
        '
        Me.tpSimilar.Controls.Add(Me.grdSimilarProduct)
        Me.tpSimilar.Location = New System.Drawing.Point(4, 22)
        Me.tpSimilar.Name = "tpSimilar"
        Me.tpSimilar.Size = New System.Drawing.Size(748, 101)
        Me.tpSimilar.TabIndex = 2
        Me.tpSimilar.Text = "Similar Product"
        Me.tpSimilar.UseVisualStyleBackColor = True
        '
        'grdSimilarProduct
        '
        Me.grdSimilarProduct.AllowUserToAddRows = False
        Me.grdSimilarProduct.AllowUserToDeleteRows = False
        Me.grdSimilarProduct.AllowUserToOrderColumns = True
        Me.grdSimilarProduct.AllowUserToResizeColumns = False
        Me.grdSimilarProduct.BackgroundColor = System.Drawing.Color.White
        Me.grdSimilarProduct.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSimilarProduct.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdSimilarProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSimilarProduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSimilarProduct.DefaultCellStyle = DataGridViewCellStyle13
        Me.grdSimilarProduct.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSimilarProduct.EnableHeadersVisualStyles = False
        Me.grdSimilarProduct.GridColor = System.Drawing.Color.DimGray
        Me.grdSimilarProduct.Location = New System.Drawing.Point(8, 8)
        Me.grdSimilarProduct.Name = "grdSimilarProduct"
        Me.grdSimilarProduct.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSimilarProduct.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdSimilarProduct.RowHeadersVisible = False
        Me.grdSimilarProduct.RowHeadersWidth = 100
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        Me.grdSimilarProduct.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.grdSimilarProduct.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.grdSimilarProduct.Size = New System.Drawing.Size(737, 84)
        Me.grdSimilarProduct.TabIndex = 0
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "S No"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Pno1"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Product Name"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 300
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Type1"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "AutoId1"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "MainPno1"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'txtRelatedProductSno
        '
        Me.txtRelatedProductSno.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelatedProductSno.Location = New System.Drawing.Point(657, 110)
        Me.txtRelatedProductSno.Name = "txtRelatedProductSno"
        Me.txtRelatedProductSno.Size = New System.Drawing.Size(28, 24)
        Me.txtRelatedProductSno.TabIndex = 516
        Me.txtRelatedProductSno.Visible = False
        '
        'txtRelatedProductAutoId
        '
        Me.txtRelatedProductAutoId.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelatedProductAutoId.Location = New System.Drawing.Point(691, 110)
        Me.txtRelatedProductAutoId.Name = "txtRelatedProductAutoId"
        Me.txtRelatedProductAutoId.Size = New System.Drawing.Size(28, 24)
        Me.txtRelatedProductAutoId.TabIndex = 517
        Me.txtRelatedProductAutoId.Visible = False
        '
        'txtAddonProductAutoId
        '
        Me.txtAddonProductAutoId.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddonProductAutoId.Location = New System.Drawing.Point(691, 139)
        Me.txtAddonProductAutoId.Name = "txtAddonProductAutoId"
        Me.txtAddonProductAutoId.Size = New System.Drawing.Size(28, 24)
        Me.txtAddonProductAutoId.TabIndex = 519
        Me.txtAddonProductAutoId.Visible = False
        '
        'txtAddOnProductSno
        '
        Me.txtAddOnProductSno.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddOnProductSno.Location = New System.Drawing.Point(657, 139)
        Me.txtAddOnProductSno.Name = "txtAddOnProductSno"
        Me.txtAddOnProductSno.Size = New System.Drawing.Size(28, 24)
        Me.txtAddOnProductSno.TabIndex = 518
        Me.txtAddOnProductSno.Visible = False
        '
        'txtSimilarProductAutoId
        '
        Me.txtSimilarProductAutoId.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSimilarProductAutoId.Location = New System.Drawing.Point(691, 165)
        Me.txtSimilarProductAutoId.Name = "txtSimilarProductAutoId"
        Me.txtSimilarProductAutoId.Size = New System.Drawing.Size(28, 24)
        Me.txtSimilarProductAutoId.TabIndex = 521
        Me.txtSimilarProductAutoId.Visible = False
        '
        'txtSimilarProductSno
        '
        Me.txtSimilarProductSno.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSimilarProductSno.Location = New System.Drawing.Point(657, 165)
        Me.txtSimilarProductSno.Name = "txtSimilarProductSno"
        Me.txtSimilarProductSno.Size = New System.Drawing.Size(28, 24)
        Me.txtSimilarProductSno.TabIndex = 520
        Me.txtSimilarProductSno.Visible = False
        '
        'txtRelatedProductCurIndex
        '
        Me.txtRelatedProductCurIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelatedProductCurIndex.Location = New System.Drawing.Point(724, 111)
        Me.txtRelatedProductCurIndex.Name = "txtRelatedProductCurIndex"
        Me.txtRelatedProductCurIndex.Size = New System.Drawing.Size(28, 24)
        Me.txtRelatedProductCurIndex.TabIndex = 522
        Me.txtRelatedProductCurIndex.Visible = False
        '
        'txtAddOnProductCurIndex
        '
        Me.txtAddOnProductCurIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddOnProductCurIndex.Location = New System.Drawing.Point(724, 140)
        Me.txtAddOnProductCurIndex.Name = "txtAddOnProductCurIndex"
        Me.txtAddOnProductCurIndex.Size = New System.Drawing.Size(28, 24)
        Me.txtAddOnProductCurIndex.TabIndex = 523
        Me.txtAddOnProductCurIndex.Visible = False
        '
        'txtSimilarProductCurIndex
        '
        Me.txtSimilarProductCurIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSimilarProductCurIndex.Location = New System.Drawing.Point(724, 165)
        Me.txtSimilarProductCurIndex.Name = "txtSimilarProductCurIndex"
        Me.txtSimilarProductCurIndex.Size = New System.Drawing.Size(28, 24)
        Me.txtSimilarProductCurIndex.TabIndex = 524
        Me.txtSimilarProductCurIndex.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(1, 224)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(191, 18)
        Me.Label21.TabIndex = 526
        Me.Label21.Text = "Display Unit 2 Name (Case)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDisplayUnit2Id
        '
        Me.txtDisplayUnit2Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayUnit2Id.Location = New System.Drawing.Point(299, 221)
        Me.txtDisplayUnit2Id.Name = "txtDisplayUnit2Id"
        Me.txtDisplayUnit2Id.Size = New System.Drawing.Size(28, 24)
        Me.txtDisplayUnit2Id.TabIndex = 527
        Me.txtDisplayUnit2Id.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(394, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 18)
        Me.Label23.TabIndex = 528
        Me.Label23.Text = "Is Offered"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbIsOffered
        '
        Me.cbIsOffered.AutoSize = True
        Me.cbIsOffered.Location = New System.Drawing.Point(529, 227)
        Me.cbIsOffered.Name = "cbIsOffered"
        Me.cbIsOffered.Size = New System.Drawing.Size(15, 14)
        Me.cbIsOffered.TabIndex = 13
        Me.cbIsOffered.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.Panel2.BackgroundImage = My.Resources.Resources.smsHeadbg
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(798, 44)
        Me.Panel2.TabIndex = 488
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Wingdings 2", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(737, 13)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(19, 24)
        Me.btnExit.TabIndex = 18
        Me.btnExit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.btnExit, "It Will be Closed ")
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = My.Resources.Resources.logo
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(57, 44)
        Me.Panel3.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(104, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(585, 37)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Product  Information For ECommerce"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.Window
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(1048, 8)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(45, 10)
        Me.Picture4.TabIndex = 471
        Me.Picture4.TabStop = False
        Me.Picture4.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox2.Location = New System.Drawing.Point(1005, 49)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox2.Size = New System.Drawing.Size(45, 14)
        Me.PictureBox2.TabIndex = 469
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox1.Location = New System.Drawing.Point(944, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox1.Size = New System.Drawing.Size(55, 49)
        Me.PictureBox1.TabIndex = 467
        Me.PictureBox1.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(1048, 31)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(45, 10)
        Me.Picture1.TabIndex = 460
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'Image2
        '
        Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Location = New System.Drawing.Point(587, 434)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(169, 180)
        Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image2.TabIndex = 473
        Me.Image2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Image2, "Diplay Second Product Image.")
        Me.Image2.Visible = False
        '
        'Image3
        '
        Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Location = New System.Drawing.Point(587, 434)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(169, 180)
        Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image3.TabIndex = 471
        Me.Image3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Image3, "Diplay Thirth Product Image.")
        Me.Image3.Visible = False
        '
        'PcBProductImageshow
        '
        Me.PcBProductImageshow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PcBProductImageshow.Cursor = System.Windows.Forms.Cursors.Default
        Me.PcBProductImageshow.Location = New System.Drawing.Point(587, 434)
        Me.PcBProductImageshow.Name = "PcBProductImageshow"
        Me.PcBProductImageshow.Size = New System.Drawing.Size(169, 180)
        Me.PcBProductImageshow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PcBProductImageshow.TabIndex = 474
        Me.PcBProductImageshow.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PcBProductImageshow, "Diplay Product Image.")
        '
        'Image4
        '
        Me.Image4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Location = New System.Drawing.Point(587, 434)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(169, 180)
        Me.Image4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image4.TabIndex = 474
        Me.Image4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Image4, "Diplay Fourth Product Image.")
        Me.Image4.Visible = False
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Location = New System.Drawing.Point(587, 434)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(169, 180)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 472
        Me.Image1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Image1, "Diplay Fast Product Image.")
        Me.Image1.Visible = False
        '
        'ECommerceProduct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(798, 630)
        Me.Controls.Add(Me.cbIsOffered)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtDisplayUnit2Id)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtDisplayUnit2)
        Me.Controls.Add(Me.txtSimilarProductCurIndex)
        Me.Controls.Add(Me.txtAddOnProductCurIndex)
        Me.Controls.Add(Me.txtRelatedProductCurIndex)
        Me.Controls.Add(Me.txtSimilarProductAutoId)
        Me.Controls.Add(Me.txtSimilarProductSno)
        Me.Controls.Add(Me.txtAddonProductAutoId)
        Me.Controls.Add(Me.txtAddOnProductSno)
        Me.Controls.Add(Me.txtRelatedProductAutoId)
        Me.Controls.Add(Me.txtRelatedProductSno)
        Me.Controls.Add(Me.tbControlMisc)
        Me.Controls.Add(Me.btnSimilarOk)
        Me.Controls.Add(Me.btnRelatedOk)
        Me.Controls.Add(Me.btnAddOnOk)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Btnbrowsermain)
        Me.Controls.Add(Me.txtPImagepath4_M)
        Me.Controls.Add(Me.txtPImagepath3_M)
        Me.Controls.Add(Me.txtPImagepath2_M)
        Me.Controls.Add(Me.txtPImagepath1_M)
        Me.Controls.Add(Me.lblDelImg4)
        Me.Controls.Add(Me.lblDelImg3)
        Me.Controls.Add(Me.lblDelImg2)
        Me.Controls.Add(Me.lblDelImg1)
        Me.Controls.Add(Me.txtPImagepath4)
        Me.Controls.Add(Me.txtPImagepath3)
        Me.Controls.Add(Me.txtPImagepath2)
        Me.Controls.Add(Me.txtPImagepath1)
        Me.Controls.Add(Me.lblMain)
        Me.Controls.Add(Me.lblFourth)
        Me.Controls.Add(Me.lblThird)
        Me.Controls.Add(Me.lblSecond)
        Me.Controls.Add(Me.lblFirst)
        Me.Controls.Add(Me.LblPorductimageshow)
        Me.Controls.Add(Me.chkshow)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RdbtnScdImage)
        Me.Controls.Add(Me.RdbtnThrdImage)
        Me.Controls.Add(Me.RdbtnFourImage)
        Me.Controls.Add(Me.RdbtnFastImage)
        Me.Controls.Add(Me.BtnUrlLink)
        Me.Controls.Add(Me.txturl)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.BtnImageTwo)
        Me.Controls.Add(Me.BtnImageThree)
        Me.Controls.Add(Me.BtnImageFour)
        Me.Controls.Add(Me.BtnImageOne)
        Me.Controls.Add(Me.txtsimilarproductID)
        Me.Controls.Add(Me.txtrelatedproductID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Picture4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtPImagepath4Rmv)
        Me.Controls.Add(Me.txtPImagepath3Rmv)
        Me.Controls.Add(Me.txtPImagepath2Rmv)
        Me.Controls.Add(Me.txtPImagepath1Rmv)
        Me.Controls.Add(Me.txtPImagepathMainRmv)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txtPImagepathMain)
        Me.Controls.Add(Me.txtImageId)
        Me.Controls.Add(Me.TxtRemoveFileName)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.LblMainProductShow)
        Me.Controls.Add(Me.prdid)
        Me.Controls.Add(Me.TxtAddOnProductId)
        Me.Controls.Add(Me.txtdecriptiobid)
        Me.Controls.Add(Me.TxtColorId)
        Me.Controls.Add(Me.txtShortableId)
        Me.Controls.Add(Me.BtnSutableFor)
        Me.Controls.Add(Me.BtnDescription)
        Me.Controls.Add(Me.BtnColor)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lblMainImage)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.txtsimilarproduct)
        Me.Controls.Add(Me.txtrelatedproduct)
        Me.Controls.Add(Me.txtsutablefor)
        Me.Controls.Add(Me.txtcolor)
        Me.Controls.Add(Me.txtdescription)
        Me.Controls.Add(Me.txtAvailablitydeliverystatus)
        Me.Controls.Add(Me.txtaddonproduct)
        Me.Controls.Add(Me.txtworktag)
        Me.Controls.Add(Me.txtsubgroupname)
        Me.Controls.Add(Me.txtnewArivalsName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblproductshow)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnbrowser1)
        Me.Controls.Add(Me.btnbrowser4)
        Me.Controls.Add(Me.btnbrowser3)
        Me.Controls.Add(Me.btnbrowser2)
        Me.Controls.Add(Me.txtRemoveimage4)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me.PcBProductImageshow)
        Me.Controls.Add(Me.Image4)
        Me.Controls.Add(Me.Image1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ECommerceProduct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ECommerceProduct"
        Me.Panel1.ResumeLayout(False)
        Me.tbControlMisc.ResumeLayout(False)
        Me.tpRelated.ResumeLayout(False)
        CType(Me.grdRelatedProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAddOn.ResumeLayout(False)
        CType(Me.grdAddOnProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSimilar.ResumeLayout(False)
        CType(Me.grdSimilarProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcBProductImageshow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
