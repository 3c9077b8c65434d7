Partial Class as_frmbankcopy
    Inherits System.Windows.Forms.Form

    Public WithEvents txtDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtAdd3 As System.Windows.Forms.TextBox
    Public WithEvents txtAdd2 As System.Windows.Forms.TextBox
    Public WithEvents txtAdd1 As System.Windows.Forms.TextBox
    Public WithEvents txtPartyBank As System.Windows.Forms.TextBox
    Public WithEvents txtLRNo As System.Windows.Forms.TextBox
    Public WithEvents txtTransport As System.Windows.Forms.TextBox
    Public WithEvents txtPartyName As System.Windows.Forms.TextBox
    Public WithEvents txtLRDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtBankName As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtPartyTag As System.Windows.Forms.TextBox
    Public WithEvents txtBankTag As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmdReject As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtInvPartyName As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents txtItems As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.MaskedTextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbType = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbTypeTag = New System.Windows.Forms.TextBox
        Me.txtno1 = New System.Windows.Forms.TextBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBankName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPartyName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAdd1 = New System.Windows.Forms.TextBox
        Me.txtAdd2 = New System.Windows.Forms.TextBox
        Me.txtAdd3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPartyBank = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTransport = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtLRNo = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtLRDate = New System.Windows.Forms.MaskedTextBox
        Me.txtBankTag = New System.Windows.Forms.TextBox
        Me.txtPartyTag = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtInvNo = New System.Windows.Forms.TextBox
        Me.txtInvDate = New System.Windows.Forms.MaskedTextBox
        Me.txtInvPartyName = New System.Windows.Forms.TextBox
        Me.txtInvLRNo = New System.Windows.Forms.TextBox
        Me.txtInvLRDate = New System.Windows.Forms.MaskedTextBox
        Me.txtGross = New System.Windows.Forms.TextBox
        Me.txtCase = New System.Windows.Forms.TextBox
        Me.txtItems = New System.Windows.Forms.TextBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.Line1 = New System.Windows.Forms.Label
        Me.txtc = New System.Windows.Forms.TextBox
        Me.Txtgridindex = New System.Windows.Forms.TextBox
        Me.lblTotalrow = New System.Windows.Forms.Label
        Me.lbltotalbills = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtTotalItems = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtTotalCases = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtTotalGross = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdReject = New System.Windows.Forms.Button
        Me.msItem = New System.Windows.Forms.DataGridView
        Me.invno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invdate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invpartyname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invlrno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invlrdate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invvgross = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invcases = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invitems = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.invpcode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.msItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.txtNo)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.txtDate)
        Me.Frame1.Controls.Add(Me.Label23)
        Me.Frame1.Controls.Add(Me.cmbType)
        Me.Frame1.Controls.Add(Me.Label24)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.cmbTypeTag)
        Me.Frame1.Controls.Add(Me.txtno1)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.CheckBox1)
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(8, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(832, 46)
        Me.Frame1.TabIndex = 0
        Me.Frame1.Text = ""
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.txtBankName)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.txtPartyName)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.txtAdd1)
        Me.Frame2.Controls.Add(Me.txtAdd2)
        Me.Frame2.Controls.Add(Me.txtAdd3)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.txtPartyBank)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.txtTransport)
        Me.Frame2.Controls.Add(Me.Label21)
        Me.Frame2.Controls.Add(Me.txtLRNo)
        Me.Frame2.Controls.Add(Me.Label22)
        Me.Frame2.Controls.Add(Me.txtLRDate)
        Me.Frame2.Controls.Add(Me.txtBankTag)
        Me.Frame2.Controls.Add(Me.txtPartyTag)
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(8, 50)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(832, 128)
        Me.Frame2.TabIndex = 1
        Me.Frame2.Text = "Bank / Party"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Controls.Add(Me.txtInvNo)
        Me.Frame3.Controls.Add(Me.txtInvDate)
        Me.Frame3.Controls.Add(Me.txtInvPartyName)
        Me.Frame3.Controls.Add(Me.txtInvLRNo)
        Me.Frame3.Controls.Add(Me.txtInvLRDate)
        Me.Frame3.Controls.Add(Me.txtGross)
        Me.Frame3.Controls.Add(Me.txtCase)
        Me.Frame3.Controls.Add(Me.txtItems)
        Me.Frame3.Controls.Add(Me.Command1)
        Me.Frame3.Controls.Add(Me.Line1)
        Me.Frame3.Controls.Add(Me.txtc)
        Me.Frame3.Controls.Add(Me.Txtgridindex)
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(8, 180)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(832, 70)
        Me.Frame3.TabIndex = 2
        Me.Frame3.Text = "Invoice"
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.lblTotalrow)
        Me.Frame4.Controls.Add(Me.lbltotalbills)
        Me.Frame4.Controls.Add(Me.Label17)
        Me.Frame4.Controls.Add(Me.txtTotalItems)
        Me.Frame4.Controls.Add(Me.Label18)
        Me.Frame4.Controls.Add(Me.txtTotalCases)
        Me.Frame4.Controls.Add(Me.Label19)
        Me.Frame4.Controls.Add(Me.txtTotalGross)
        Me.Frame4.Controls.Add(Me.Label20)
        Me.Frame4.Controls.Add(Me.txtRemarks)
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(8, 482)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(832, 72)
        Me.Frame4.TabIndex = 4
        Me.Frame4.Text = ""
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.cmdAccept)
        Me.Frame5.Controls.Add(Me.cmdPrint)
        Me.Frame5.Controls.Add(Me.cmdDelete)
        Me.Frame5.Controls.Add(Me.cmdReject)
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(8, 556)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(832, 50)
        Me.Frame5.TabIndex = 5
        Me.Frame5.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.Text = "No."
        '
        'txtNo
        '
        Me.txtNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.MaxLength = 8
        Me.txtNo.Location = New System.Drawing.Point(50, 15)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(82, 22)
        Me.txtNo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNo, "Entry number. Escape reloads it.")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(150, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.Text = "Date"
        '
        'txtDate
        '
        Me.txtDate.AllowPromptAsInput = False
        Me.txtDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDate.Location = New System.Drawing.Point(192, 15)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(91, 22)
        Me.txtDate.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(300, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 16)
        Me.Label23.Text = "Type"
        '
        'cmbType
        '
        Me.cmbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbType.Location = New System.Drawing.Point(342, 15)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(70, 22)
        Me.cmbType.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbType, "Sale or Tout. Double-click or Enter for the list.")
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(418, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 16)
        Me.Label24.Text = "(Sale / Tout)"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(620, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(200, 20)
        Me.Label16.Text = "BANK COPY"
        '
        'cmbTypeTag
        '
        Me.cmbTypeTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTypeTag.Location = New System.Drawing.Point(520, 15)
        Me.cmbTypeTag.Name = "cmbTypeTag"
        Me.cmbTypeTag.Size = New System.Drawing.Size(30, 22)
        Me.cmbTypeTag.TabStop = False
        Me.cmbTypeTag.Visible = False
        '
        'txtno1
        '
        Me.txtno1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtno1.Location = New System.Drawing.Point(552, 15)
        Me.txtno1.Name = "txtno1"
        Me.txtno1.Size = New System.Drawing.Size(30, 22)
        Me.txtno1.TabStop = False
        Me.txtno1.Visible = False
        '
        'Check1
        '
        Me.Check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.Location = New System.Drawing.Point(584, 18)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(15, 15)
        Me.Check1.TabStop = False
        Me.Check1.Visible = False
        '
        'Check2
        '
        Me.Check2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.Location = New System.Drawing.Point(600, 18)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(15, 15)
        Me.Check2.TabStop = False
        Me.Check2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(134, 18)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 15)
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.Text = "Bank Name"
        '
        'txtBankName
        '
        Me.txtBankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName.MaxLength = 50
        Me.txtBankName.Location = New System.Drawing.Point(100, 18)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(270, 22)
        Me.txtBankName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtBankName, "Bank, as named in the party master.")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(390, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.Text = "Party Name"
        '
        'txtPartyName
        '
        Me.txtPartyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyName.MaxLength = 50
        Me.txtPartyName.Location = New System.Drawing.Point(480, 18)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.Size = New System.Drawing.Size(340, 22)
        Me.txtPartyName.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtPartyName, "Party, as named in the party master.")
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.Text = "Address"
        '
        'txtAdd1
        '
        Me.txtAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd1.MaxLength = 50
        Me.txtAdd1.Location = New System.Drawing.Point(100, 44)
        Me.txtAdd1.Name = "txtAdd1"
        Me.txtAdd1.Size = New System.Drawing.Size(270, 22)
        Me.txtAdd1.TabIndex = 2
        '
        'txtAdd2
        '
        Me.txtAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd2.MaxLength = 50
        Me.txtAdd2.Location = New System.Drawing.Point(100, 70)
        Me.txtAdd2.Name = "txtAdd2"
        Me.txtAdd2.Size = New System.Drawing.Size(270, 22)
        Me.txtAdd2.TabIndex = 3
        '
        'txtAdd3
        '
        Me.txtAdd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd3.MaxLength = 50
        Me.txtAdd3.Location = New System.Drawing.Point(100, 96)
        Me.txtAdd3.Name = "txtAdd3"
        Me.txtAdd3.Size = New System.Drawing.Size(270, 22)
        Me.txtAdd3.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(390, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.Text = "Party Bank"
        '
        'txtPartyBank
        '
        Me.txtPartyBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyBank.MaxLength = 50
        Me.txtPartyBank.Location = New System.Drawing.Point(480, 44)
        Me.txtPartyBank.Name = "txtPartyBank"
        Me.txtPartyBank.Size = New System.Drawing.Size(340, 22)
        Me.txtPartyBank.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(390, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.Text = "Transport"
        '
        'txtTransport
        '
        Me.txtTransport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransport.MaxLength = 50
        Me.txtTransport.Location = New System.Drawing.Point(480, 70)
        Me.txtTransport.Name = "txtTransport"
        Me.txtTransport.Size = New System.Drawing.Size(340, 22)
        Me.txtTransport.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(390, 99)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 16)
        Me.Label21.Text = "L.R. No."
        '
        'txtLRNo
        '
        Me.txtLRNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRNo.MaxLength = 20
        Me.txtLRNo.Location = New System.Drawing.Point(480, 96)
        Me.txtLRNo.Name = "txtLRNo"
        Me.txtLRNo.Size = New System.Drawing.Size(120, 22)
        Me.txtLRNo.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(640, 99)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.Text = "L.R. Date"
        '
        'txtLRDate
        '
        Me.txtLRDate.AllowPromptAsInput = False
        Me.txtLRDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLRDate.Mask = "##/##/####"
        Me.txtLRDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtLRDate.Location = New System.Drawing.Point(729, 96)
        Me.txtLRDate.Name = "txtLRDate"
        Me.txtLRDate.Size = New System.Drawing.Size(91, 22)
        Me.txtLRDate.TabIndex = 8
        '
        'txtBankTag
        '
        Me.txtBankTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankTag.Location = New System.Drawing.Point(372, 18)
        Me.txtBankTag.Name = "txtBankTag"
        Me.txtBankTag.Size = New System.Drawing.Size(16, 22)
        Me.txtBankTag.TabStop = False
        Me.txtBankTag.Visible = False
        '
        'txtPartyTag
        '
        Me.txtPartyTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyTag.Location = New System.Drawing.Point(372, 44)
        Me.txtPartyTag.Name = "txtPartyTag"
        Me.txtPartyTag.Size = New System.Drawing.Size(16, 22)
        Me.txtPartyTag.TabStop = False
        Me.txtPartyTag.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 16)
        Me.Label8.Text = "Inv. No."
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(100, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 16)
        Me.Label9.Text = "Inv. Date"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(197, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 16)
        Me.Label10.Text = "Party Name"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(403, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.Text = "L.R. No."
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(489, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 16)
        Me.Label12.Text = "L.R. Date"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(586, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.Text = "Gross"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(672, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 16)
        Me.Label14.Text = "Cases"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(728, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 16)
        Me.Label15.Text = "Items"
        '
        'txtInvNo
        '
        Me.txtInvNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvNo.MaxLength = 20
        Me.txtInvNo.Location = New System.Drawing.Point(8, 36)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Size = New System.Drawing.Size(86, 22)
        Me.txtInvNo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtInvNo, "Invoice number; a stored invoice fills the rest.")
        '
        'txtInvDate
        '
        Me.txtInvDate.AllowPromptAsInput = False
        Me.txtInvDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvDate.Mask = "##/##/####"
        Me.txtInvDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtInvDate.Location = New System.Drawing.Point(100, 36)
        Me.txtInvDate.Name = "txtInvDate"
        Me.txtInvDate.Size = New System.Drawing.Size(91, 22)
        Me.txtInvDate.TabIndex = 1
        '
        'txtInvPartyName
        '
        Me.txtInvPartyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvPartyName.MaxLength = 50
        Me.txtInvPartyName.Location = New System.Drawing.Point(197, 36)
        Me.txtInvPartyName.Name = "txtInvPartyName"
        Me.txtInvPartyName.Size = New System.Drawing.Size(200, 22)
        Me.txtInvPartyName.TabIndex = 2
        '
        'txtInvLRNo
        '
        Me.txtInvLRNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvLRNo.MaxLength = 20
        Me.txtInvLRNo.Location = New System.Drawing.Point(403, 36)
        Me.txtInvLRNo.Name = "txtInvLRNo"
        Me.txtInvLRNo.Size = New System.Drawing.Size(80, 22)
        Me.txtInvLRNo.TabIndex = 3
        '
        'txtInvLRDate
        '
        Me.txtInvLRDate.AllowPromptAsInput = False
        Me.txtInvLRDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvLRDate.Mask = "##/##/####"
        Me.txtInvLRDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtInvLRDate.Location = New System.Drawing.Point(489, 36)
        Me.txtInvLRDate.Name = "txtInvLRDate"
        Me.txtInvLRDate.Size = New System.Drawing.Size(91, 22)
        Me.txtInvLRDate.TabIndex = 4
        '
        'txtGross
        '
        Me.txtGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGross.MaxLength = 12
        Me.txtGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGross.Location = New System.Drawing.Point(586, 36)
        Me.txtGross.Name = "txtGross"
        Me.txtGross.Size = New System.Drawing.Size(80, 22)
        Me.txtGross.TabIndex = 5
        '
        'txtCase
        '
        Me.txtCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCase.MaxLength = 6
        Me.txtCase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCase.Location = New System.Drawing.Point(672, 36)
        Me.txtCase.Name = "txtCase"
        Me.txtCase.Size = New System.Drawing.Size(50, 22)
        Me.txtCase.TabIndex = 6
        '
        'txtItems
        '
        Me.txtItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItems.MaxLength = 6
        Me.txtItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtItems.Location = New System.Drawing.Point(728, 36)
        Me.txtItems.Name = "txtItems"
        Me.txtItems.Size = New System.Drawing.Size(50, 22)
        Me.txtItems.TabIndex = 7
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.Lime
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.Location = New System.Drawing.Point(784, 35)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(42, 24)
        Me.Command1.TabIndex = 8
        Me.Command1.Text = "&Add"
        Me.Command1.UseVisualStyleBackColor = False
        Me.ToolTip1.SetToolTip(Me.Command1, "Adds the invoice to the list.")
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Line1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Line1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line1.Location = New System.Drawing.Point(8, 63)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(818, 2)
        '
        'txtc
        '
        Me.txtc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc.Location = New System.Drawing.Point(8, 63)
        Me.txtc.Name = "txtc"
        Me.txtc.Size = New System.Drawing.Size(20, 22)
        Me.txtc.TabStop = False
        Me.txtc.Visible = False
        '
        'Txtgridindex
        '
        Me.Txtgridindex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtgridindex.Location = New System.Drawing.Point(30, 63)
        Me.Txtgridindex.Name = "Txtgridindex"
        Me.Txtgridindex.Size = New System.Drawing.Size(20, 22)
        Me.Txtgridindex.TabStop = False
        Me.Txtgridindex.Visible = False
        '
        'lblTotalrow
        '
        Me.lblTotalrow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalrow.Location = New System.Drawing.Point(8, 19)
        Me.lblTotalrow.Name = "lblTotalrow"
        Me.lblTotalrow.Size = New System.Drawing.Size(80, 16)
        Me.lblTotalrow.Text = "Total Bills"
        '
        'lbltotalbills
        '
        Me.lbltotalbills.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltotalbills.BackColor = System.Drawing.SystemColors.Window
        Me.lbltotalbills.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotalbills.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalbills.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalbills.Location = New System.Drawing.Point(90, 16)
        Me.lbltotalbills.Name = "lbltotalbills"
        Me.lbltotalbills.Size = New System.Drawing.Size(50, 22)
        Me.lbltotalbills.Text = "0"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(160, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.Text = "Total Items"
        '
        'txtTotalItems
        '
        Me.txtTotalItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalItems.ReadOnly = True
        Me.txtTotalItems.TabStop = False
        Me.txtTotalItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalItems.Location = New System.Drawing.Point(242, 16)
        Me.txtTotalItems.Name = "txtTotalItems"
        Me.txtTotalItems.Size = New System.Drawing.Size(60, 22)
        Me.txtTotalItems.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(320, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.Text = "Total Cases"
        '
        'txtTotalCases
        '
        Me.txtTotalCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCases.ReadOnly = True
        Me.txtTotalCases.TabStop = False
        Me.txtTotalCases.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalCases.Location = New System.Drawing.Point(402, 16)
        Me.txtTotalCases.Name = "txtTotalCases"
        Me.txtTotalCases.Size = New System.Drawing.Size(60, 22)
        Me.txtTotalCases.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(480, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.Text = "Total Gross"
        '
        'txtTotalGross
        '
        Me.txtTotalGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGross.ReadOnly = True
        Me.txtTotalGross.TabStop = False
        Me.txtTotalGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalGross.Location = New System.Drawing.Point(562, 16)
        Me.txtTotalGross.Name = "txtTotalGross"
        Me.txtTotalGross.Size = New System.Drawing.Size(100, 22)
        Me.txtTotalGross.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.txtRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.MaxLength = 80
        Me.txtRemarks.Location = New System.Drawing.Point(90, 42)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(572, 22)
        Me.txtRemarks.TabIndex = 0
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.Color.Lime
        Me.cmdAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.Location = New System.Drawing.Point(220, 14)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(90, 28)
        Me.cmdAccept.TabIndex = 0
        Me.cmdAccept.Text = "&Accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.Lime
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(320, 14)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(90, 28)
        Me.cmdPrint.TabIndex = 1
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.Lime
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(420, 14)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 28)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdReject
        '
        Me.cmdReject.BackColor = System.Drawing.Color.Lime
        Me.cmdReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdReject.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReject.CausesValidation = False
        Me.cmdReject.Location = New System.Drawing.Point(520, 14)
        Me.cmdReject.Name = "cmdReject"
        Me.cmdReject.Size = New System.Drawing.Size(90, 28)
        Me.cmdReject.TabIndex = 3
        Me.cmdReject.Text = "&Reject"
        Me.cmdReject.UseVisualStyleBackColor = False
        '
        'msItem
        '
        Me.msItem.AllowUserToAddRows = False
        Me.msItem.AllowUserToDeleteRows = False
        Me.msItem.BackgroundColor = System.Drawing.SystemColors.Window
        Me.msItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.msItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.invno, Me.invdate, Me.invpartyname, Me.invlrno, Me.invlrdate, Me.invvgross, Me.invcases, Me.invitems, Me.invpcode})
        Me.msItem.Location = New System.Drawing.Point(8, 254)
        Me.msItem.MultiSelect = False
        Me.msItem.Name = "msItem"
        Me.msItem.ReadOnly = True
        Me.msItem.RowHeadersVisible = False
        Me.msItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.msItem.Size = New System.Drawing.Size(832, 226)
        Me.msItem.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.msItem, "Enter or double-click takes the invoice back into the boxes above.")
        '
        'invno
        '
        Me.invno.HeaderText = "Inv. No."
        Me.invno.Name = "invno"
        Me.invno.ReadOnly = True
        Me.invno.Width = 90
        '
        'invdate
        '
        Me.invdate.HeaderText = "Inv. Date"
        Me.invdate.Name = "invdate"
        Me.invdate.ReadOnly = True
        Me.invdate.Width = 90
        '
        'invpartyname
        '
        Me.invpartyname.HeaderText = "Party Name"
        Me.invpartyname.Name = "invpartyname"
        Me.invpartyname.ReadOnly = True
        Me.invpartyname.Width = 240
        '
        'invlrno
        '
        Me.invlrno.HeaderText = "L.R. No."
        Me.invlrno.Name = "invlrno"
        Me.invlrno.ReadOnly = True
        Me.invlrno.Width = 90
        '
        'invlrdate
        '
        Me.invlrdate.HeaderText = "L.R. Date"
        Me.invlrdate.Name = "invlrdate"
        Me.invlrdate.ReadOnly = True
        Me.invlrdate.Width = 90
        '
        'invvgross
        '
        Me.invvgross.HeaderText = "Gross"
        Me.invvgross.Name = "invvgross"
        Me.invvgross.ReadOnly = True
        Me.invvgross.Width = 90
        Me.invvgross.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'invcases
        '
        Me.invcases.HeaderText = "Cases"
        Me.invcases.Name = "invcases"
        Me.invcases.ReadOnly = True
        Me.invcases.Width = 60
        Me.invcases.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'invitems
        '
        Me.invitems.HeaderText = "Items"
        Me.invitems.Name = "invitems"
        Me.invitems.ReadOnly = True
        Me.invitems.Width = 60
        Me.invitems.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'invpcode
        '
        Me.invpcode.HeaderText = "Pcode"
        Me.invpcode.Name = "invpcode"
        Me.invpcode.ReadOnly = True
        Me.invpcode.Width = 40
        Me.invpcode.Visible = False
        '
        'as_frmbankcopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(848, 612)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.msItem)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "as_frmbankcopy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bank Copy"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.msItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
