<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_FrmProductlevel3JK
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
	Public WithEvents txtlevel2No As System.Windows.Forms.TextBox
	Public WithEvents check2 As System.Windows.Forms.CheckBox
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents Command17 As System.Windows.Forms.Button
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents txtlevel2 As System.Windows.Forms.TextBox
	Public WithEvents txtRemoveimage As System.Windows.Forms.TextBox
	Public WithEvents txtPImagepath As System.Windows.Forms.TextBox
	Public WithEvents txtlevel3desc As System.Windows.Forms.TextBox
	Public WithEvents txtSname As System.Windows.Forms.TextBox
	Public WithEvents Txtno As System.Windows.Forms.TextBox
	Public WithEvents Text11 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public cd1Open As System.Windows.Forms.OpenFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Image3 = New System.Windows.Forms.PictureBox()
		Me.txtPImagepath = New System.Windows.Forms.TextBox()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.txtlevel2 = New System.Windows.Forms.TextBox()
		Me.txtlevel3desc = New System.Windows.Forms.TextBox()
		Me.Txtno = New System.Windows.Forms.TextBox()
		Me.txtSname = New System.Windows.Forms.TextBox()
		Me.Command17 = New System.Windows.Forms.Button()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.txtlevel2No = New System.Windows.Forms.TextBox()
		Me.check2 = New System.Windows.Forms.CheckBox()
		Me.Frame8 = New System.Windows.Forms.GroupBox()
		Me.Picture1 = New System.Windows.Forms.PictureBox()
		Me.txtRemoveimage = New System.Windows.Forms.TextBox()
		Me.Text11 = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.cd1Open = New System.Windows.Forms.OpenFileDialog()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame3.SuspendLayout()
		Me.Frame8.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
		Me.ToolTip1.ToolTipTitle = "Prod Level3"
		'
		'Image3
		'
		Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image3.Location = New System.Drawing.Point(-3, -3)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(130, 163)
		Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image3.TabIndex = 0
		Me.Image3.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Image3, "Diplay Product Image.")
		'
		'txtPImagepath
		'
		Me.txtPImagepath.AcceptsReturn = True
		Me.txtPImagepath.BackColor = System.Drawing.SystemColors.Window
		Me.txtPImagepath.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPImagepath.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPImagepath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPImagepath.Location = New System.Drawing.Point(3, 237)
		Me.txtPImagepath.MaxLength = 255
		Me.txtPImagepath.Name = "txtPImagepath"
		Me.txtPImagepath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPImagepath.Size = New System.Drawing.Size(165, 21)
		Me.txtPImagepath.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me.txtPImagepath, "Enter Label-3 Name")
		Me.txtPImagepath.Visible = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.Lime
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(10, 10)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(92, 29)
		Me.Command1.TabIndex = 5
		Me.Command1.Text = "&Accept"
		Me.ToolTip1.SetToolTip(Me.Command1, "Press Alt+A/M To Accept/Modify.")
		Me.Command1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.Lime
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(126, 10)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(92, 29)
        Me.Command2.TabIndex = 6
        Me.Command2.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.Command2, "Press Alt+D To Delete.")
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.Lime
        Me.Command3.CausesValidation = False
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(245, 10)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(92, 29)
        Me.Command3.TabIndex = 7
        Me.Command3.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.Command3, "Press Alt+C/R To Close Form.")
        Me.Command3.UseVisualStyleBackColor = False
        '
        'txtlevel2
        '
        Me.txtlevel2.AcceptsReturn = True
        Me.txtlevel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtlevel2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlevel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlevel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlevel2.Location = New System.Drawing.Point(63, 61)
        Me.txtlevel2.MaxLength = 50
        Me.txtlevel2.Name = "txtlevel2"
        Me.txtlevel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlevel2.Size = New System.Drawing.Size(275, 21)
        Me.txtlevel2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtlevel2, "Please select the Level2.")
        '
        'txtlevel3desc
        '
        Me.txtlevel3desc.AcceptsReturn = True
        Me.txtlevel3desc.BackColor = System.Drawing.SystemColors.Window
        Me.txtlevel3desc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlevel3desc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlevel3desc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlevel3desc.Location = New System.Drawing.Point(63, 86)
        Me.txtlevel3desc.MaxLength = 255
        Me.txtlevel3desc.Name = "txtlevel3desc"
        Me.txtlevel3desc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlevel3desc.Size = New System.Drawing.Size(273, 21)
        Me.txtlevel3desc.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtlevel3desc, "Enter description.")
        '
        'Txtno
        '
        Me.Txtno.AcceptsReturn = True
        Me.Txtno.BackColor = System.Drawing.SystemColors.Window
        Me.Txtno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtno.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtno.Location = New System.Drawing.Point(63, 11)
        Me.Txtno.MaxLength = 5
        Me.Txtno.Name = "Txtno"
        Me.Txtno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txtno.Size = New System.Drawing.Size(91, 21)
        Me.Txtno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Txtno, "1.'INSERT' For New Record Entry." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.'F2' For View List " & _
        "of Prev. Records" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.'PAGEUP' For Prev. 10th Record" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4.'PAGEDOWN' For Next 10th Record")
        '
        'txtSname
        '
        Me.txtSname.AcceptsReturn = True
        Me.txtSname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSname.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSname.Location = New System.Drawing.Point(63, 36)
        Me.txtSname.MaxLength = 50
        Me.txtSname.Name = "txtSname"
        Me.txtSname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSname.Size = New System.Drawing.Size(273, 21)
        Me.txtSname.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtSname, "Enter Label-3 Name.")
        '
        'Command17
        '
        Me.Command17.BackColor = System.Drawing.Color.Lime
        Me.Command17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command17.Location = New System.Drawing.Point(126, 10)
        Me.Command17.Name = "Command17"
        Me.Command17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command17.Size = New System.Drawing.Size(29, 145)
        Me.Command17.TabIndex = 17
        Me.Command17.Text = "&Browse"
        Me.ToolTip1.SetToolTip(Me.Command17, "Press Alt+B To Browse.")
        Me.Command17.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame3.Controls.Add(Me.txtlevel2No)
        Me.Frame3.Controls.Add(Me.check2)
        Me.Frame3.Controls.Add(Me.Frame8)
        Me.Frame3.Controls.Add(Me.txtlevel2)
        Me.Frame3.Controls.Add(Me.txtRemoveimage)
        Me.Frame3.Controls.Add(Me.txtPImagepath)
        Me.Frame3.Controls.Add(Me.txtlevel3desc)
        Me.Frame3.Controls.Add(Me.txtSname)
        Me.Frame3.Controls.Add(Me.Txtno)
        Me.Frame3.Controls.Add(Me.Text11)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(3, -3)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(343, 273)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        '
        'txtlevel2No
        '
        Me.txtlevel2No.AcceptsReturn = True
        Me.txtlevel2No.BackColor = System.Drawing.SystemColors.Window
        Me.txtlevel2No.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlevel2No.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlevel2No.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlevel2No.Location = New System.Drawing.Point(315, 34)
        Me.txtlevel2No.MaxLength = 0
        Me.txtlevel2No.Name = "txtlevel2No"
        Me.txtlevel2No.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlevel2No.Size = New System.Drawing.Size(19, 20)
        Me.txtlevel2No.TabIndex = 21
        Me.txtlevel2No.Visible = False
        '
        'check2
        '
        Me.check2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.check2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check2.Location = New System.Drawing.Point(175, 34)
        Me.check2.Name = "check2"
        Me.check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check2.Size = New System.Drawing.Size(76, 25)
        Me.check2.TabIndex = 20
        Me.check2.Text = "check2"
        Me.check2.UseVisualStyleBackColor = False
        Me.check2.Visible = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame8.Controls.Add(Me.Picture1)
        Me.Frame8.Controls.Add(Me.Command17)
        Me.Frame8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(178, 110)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(159, 159)
        Me.Frame8.TabIndex = 16
        Me.Frame8.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Controls.Add(Me.Image3)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(0, 10)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(128, 145)
        Me.Picture1.TabIndex = 18
        Me.Picture1.TabStop = False
        '
        'txtRemoveimage
        '
        Me.txtRemoveimage.AcceptsReturn = True
        Me.txtRemoveimage.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemoveimage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemoveimage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemoveimage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemoveimage.Location = New System.Drawing.Point(3, 189)
        Me.txtRemoveimage.MaxLength = 255
        Me.txtRemoveimage.Name = "txtRemoveimage"
        Me.txtRemoveimage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemoveimage.Size = New System.Drawing.Size(161, 21)
        Me.txtRemoveimage.TabIndex = 14
        Me.txtRemoveimage.Visible = False
        '
        'Text11
        '
        Me.Text11.AcceptsReturn = True
        Me.Text11.BackColor = System.Drawing.SystemColors.Window
        Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11.Location = New System.Drawing.Point(38, 41)
        Me.Text11.MaxLength = 0
        Me.Text11.Name = "Text11"
        Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text11.Size = New System.Drawing.Size(19, 20)
        Me.Text11.TabIndex = 1
        Me.Text11.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(3, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(126, 19)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Product Image"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(56, 19)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Level2"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(52, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Desc"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(3, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(52, 19)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "No"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(52, 19)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Name"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.CausesValidation = False
        Me.Frame2.Controls.Add(Me.Command2)
        Me.Frame2.Controls.Add(Me.Command3)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(2, 271)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(344, 47)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        '
        'JK_FrmProductlevel3JK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(590, 312)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JK_FrmProductlevel3JK"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Level3"
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
