<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class as_FrmChequeIssueDetail_091011
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents txtPartyTag As System.Windows.Forms.TextBox
	Public WithEvents txtClearDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents txtc As System.Windows.Forms.TextBox
	Public WithEvents txtChDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents cmdReject As System.Windows.Forms.Button
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents cmdAccept As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents txtChNo As System.Windows.Forms.TextBox
	Public WithEvents txtPartyName As System.Windows.Forms.TextBox
	Public WithEvents txtAmount As System.Windows.Forms.TextBox
	Public WithEvents txtNo As System.Windows.Forms.TextBox
	Public WithEvents txtRemarks As System.Windows.Forms.TextBox
	Public WithEvents txtBankName As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtno1 As System.Windows.Forms.TextBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents txtBankTag As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtPartyTag = New System.Windows.Forms.TextBox
        Me.txtClearDate = New System.Windows.Forms.MaskedTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtc = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtChDate = New System.Windows.Forms.MaskedTextBox
        Me.txtDate = New System.Windows.Forms.MaskedTextBox
        Me.cmdReject = New System.Windows.Forms.Button
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.txtChNo = New System.Windows.Forms.TextBox
        Me.txtPartyName = New System.Windows.Forms.TextBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.txtNo = New System.Windows.Forms.TextBox
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.txtBankName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtno1 = New System.Windows.Forms.TextBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.txtBankTag = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPartyTag
        '
        Me.txtPartyTag.AcceptsReturn = True
        Me.txtPartyTag.BackColor = System.Drawing.SystemColors.Window
        Me.txtPartyTag.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartyTag.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyTag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartyTag.Location = New System.Drawing.Point(296, 282)
        Me.txtPartyTag.MaxLength = 0
        Me.txtPartyTag.Name = "txtPartyTag"
        Me.txtPartyTag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartyTag.Size = New System.Drawing.Size(46, 20)
        Me.txtPartyTag.TabIndex = 36
        Me.txtPartyTag.TabStop = False
        Me.txtPartyTag.Visible = False
        '
        'txtClearDate
        '
        Me.txtClearDate.AllowPromptAsInput = False
        Me.txtClearDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClearDate.Location = New System.Drawing.Point(84, 133)
        Me.txtClearDate.Mask = "##/##/####"
        Me.txtClearDate.Name = "txtClearDate"
        Me.txtClearDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtClearDate.Size = New System.Drawing.Size(91, 22)
        Me.txtClearDate.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtClearDate, "Issued cheque clear date.")
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(76, 16)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Clear Date"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(243, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Amount"
        '
        'txtc
        '
        Me.txtc.AcceptsReturn = True
        Me.txtc.BackColor = System.Drawing.SystemColors.Window
        Me.txtc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtc.Location = New System.Drawing.Point(194, 282)
        Me.txtc.MaxLength = 0
        Me.txtc.Name = "txtc"
        Me.txtc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtc.Size = New System.Drawing.Size(46, 20)
        Me.txtc.TabIndex = 35
        Me.txtc.TabStop = False
        Me.txtc.Visible = False
        '
        'txtChDate
        '
        Me.txtChDate.AllowPromptAsInput = False
        Me.txtChDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChDate.Location = New System.Drawing.Point(84, 103)
        Me.txtChDate.Mask = "##/##/####"
        Me.txtChDate.Name = "txtChDate"
        Me.txtChDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtChDate.Size = New System.Drawing.Size(91, 22)
        Me.txtChDate.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtChDate, "Issued Cheque Date.")
        '
        'txtDate
        '
        Me.txtDate.AllowPromptAsInput = False
        Me.txtDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(240, 16)
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDate.Size = New System.Drawing.Size(91, 22)
        Me.txtDate.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtDate, "Current Date.")
        '
        'cmdReject
        '
        Me.cmdReject.BackColor = System.Drawing.Color.Lime
        Me.cmdReject.CausesValidation = False
        Me.cmdReject.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdReject.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReject.Location = New System.Drawing.Point(285, 15)
        Me.cmdReject.Name = "cmdReject"
        Me.cmdReject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReject.Size = New System.Drawing.Size(91, 29)
        Me.cmdReject.TabIndex = 2
        Me.cmdReject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdReject, "Reject the operation.")
        Me.cmdReject.UseVisualStyleBackColor = False
        '
        'Check3
        '
        Me.Check3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(240, 136)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(153, 21)
        Me.Check3.TabIndex = 8
        Me.Check3.Text = "Posting In Account"
        Me.ToolTip1.SetToolTip(Me.Check3, "If True Then It Will Be Posted In Account Else No Posting In Account. ")
        Me.Check3.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.Color.Lime
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(27, 15)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(91, 29)
        Me.cmdAccept.TabIndex = 0
        Me.cmdAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.cmdAccept, "Accept/Modify the entry.")
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.Lime
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(149, 15)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(91, 29)
        Me.cmdDelete.TabIndex = 1
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete the entry.")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'txtChNo
        '
        Me.txtChNo.AcceptsReturn = True
        Me.txtChNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtChNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtChNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtChNo.Location = New System.Drawing.Point(300, 76)
        Me.txtChNo.MaxLength = 12
        Me.txtChNo.Name = "txtChNo"
        Me.txtChNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChNo.Size = New System.Drawing.Size(91, 22)
        Me.txtChNo.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtChNo, "Issued Cheque No.")
        '
        'txtPartyName
        '
        Me.txtPartyName.AcceptsReturn = True
        Me.txtPartyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPartyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartyName.Location = New System.Drawing.Point(84, 46)
        Me.txtPartyName.MaxLength = 60
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartyName.Size = New System.Drawing.Size(308, 22)
        Me.txtPartyName.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtPartyName, "Party List. Press enter or Dbl Click to show the Party List.")
        '
        'txtAmount
        '
        Me.txtAmount.AcceptsReturn = True
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.Location = New System.Drawing.Point(300, 106)
        Me.txtAmount.MaxLength = 12
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmount.Size = New System.Drawing.Size(91, 22)
        Me.txtAmount.TabIndex = 6
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAmount, "Issued cheque amount.")
        '
        'txtNo
        '
        Me.txtNo.AcceptsReturn = True
        Me.txtNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNo.Location = New System.Drawing.Point(84, 17)
        Me.txtNo.MaxLength = 8
        Me.txtNo.Name = "txtNo"
        Me.txtNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNo.Size = New System.Drawing.Size(82, 22)
        Me.txtNo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNo, "Press F2 To Show Previous Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Key up or Key Down To Show Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P" & _
                "ress Page Up or Page Down To Show Record.")
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemarks.Location = New System.Drawing.Point(84, 163)
        Me.txtRemarks.MaxLength = 80
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemarks.Size = New System.Drawing.Size(307, 22)
        Me.txtRemarks.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtRemarks, "Remarks for entry.")
        '
        'txtBankName
        '
        Me.txtBankName.AcceptsReturn = True
        Me.txtBankName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBankName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBankName.Location = New System.Drawing.Point(84, 76)
        Me.txtBankName.MaxLength = 60
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBankName.Size = New System.Drawing.Size(149, 22)
        Me.txtBankName.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtBankName, "Bank Name List. Press enter or Dbl Click to show the Bank List.")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(76, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "CH Date"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(243, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(52, 16)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "CH No"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Party Name"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Bank Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(180, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "S Date"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Sno"
        '
        'txtno1
        '
        Me.txtno1.AcceptsReturn = True
        Me.txtno1.BackColor = System.Drawing.SystemColors.Window
        Me.txtno1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtno1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtno1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtno1.Location = New System.Drawing.Point(142, 282)
        Me.txtno1.MaxLength = 0
        Me.txtno1.Name = "txtno1"
        Me.txtno1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtno1.Size = New System.Drawing.Size(46, 20)
        Me.txtno1.TabIndex = 34
        Me.txtno1.TabStop = False
        Me.txtno1.Visible = False
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(73, 286)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(56, 13)
        Me.Check2.TabIndex = 33
        Me.Check2.TabStop = False
        Me.Check2.UseVisualStyleBackColor = False
        Me.Check2.Visible = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(8, 286)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(56, 13)
        Me.Check1.TabIndex = 32
        Me.Check1.TabStop = False
        Me.Check1.UseVisualStyleBackColor = False
        Me.Check1.Visible = False
        '
        'txtBankTag
        '
        Me.txtBankTag.AcceptsReturn = True
        Me.txtBankTag.BackColor = System.Drawing.SystemColors.Window
        Me.txtBankTag.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBankTag.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankTag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBankTag.Location = New System.Drawing.Point(245, 282)
        Me.txtBankTag.MaxLength = 0
        Me.txtBankTag.Name = "txtBankTag"
        Me.txtBankTag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBankTag.Size = New System.Drawing.Size(46, 20)
        Me.txtBankTag.TabIndex = 31
        Me.txtBankTag.TabStop = False
        Me.txtBankTag.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame1.CausesValidation = False
        Me.Frame1.Controls.Add(Me.cmdAccept)
        Me.Frame1.Controls.Add(Me.cmdDelete)
        Me.Frame1.Controls.Add(Me.cmdReject)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 197)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(400, 51)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Controls.Add(Me.CheckBox1)
        Me.Frame2.Controls.Add(Me.Check3)
        Me.Frame2.Controls.Add(Me.txtChNo)
        Me.Frame2.Controls.Add(Me.txtPartyName)
        Me.Frame2.Controls.Add(Me.txtAmount)
        Me.Frame2.Controls.Add(Me.txtBankName)
        Me.Frame2.Controls.Add(Me.txtNo)
        Me.Frame2.Controls.Add(Me.txtRemarks)
        Me.Frame2.Controls.Add(Me.txtDate)
        Me.Frame2.Controls.Add(Me.txtChDate)
        Me.Frame2.Controls.Add(Me.txtClearDate)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(4, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(400, 194)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(351, 21)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 30
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Remarks"
        '
        'as_FrmChequeIssueDetail_091011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(405, 250)
        Me.Controls.Add(Me.txtPartyTag)
        Me.Controls.Add(Me.txtc)
        Me.Controls.Add(Me.txtno1)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.txtBankTag)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "as_FrmChequeIssueDetail_091011"
        Me.Text = "Cheque Issue Detail"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
