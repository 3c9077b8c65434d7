<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PmsUnitMaster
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PmsUnitMaster))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSubheading5 = New System.Windows.Forms.TextBox()
        Me.txtSubheading4 = New System.Windows.Forms.TextBox()
        Me.txtSubheading3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSubheading1 = New System.Windows.Forms.TextBox()
        Me.txtSname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSubheading2 = New System.Windows.Forms.TextBox()
        Me.txtSno = New System.Windows.Forms.TextBox()
        Me.Textbox1 = New System.Windows.Forms.TextBox()
        Me.btnCrtSubUnit = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnReject = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnCreatePrimary = New System.Windows.Forms.Button()
        Me.chkForAll = New System.Windows.Forms.CheckBox()
        Me.rbPack = New System.Windows.Forms.RadioButton()
        Me.rbBatch = New System.Windows.Forms.RadioButton()
        Me.rbCustom = New System.Windows.Forms.RadioButton()
        Me.txtmUnitName = New System.Windows.Forms.TextBox()
        Me.dgUnitName = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.dgPrimary = New System.Windows.Forms.DataGridView()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.pnlMUnit = New System.Windows.Forms.Panel()
        Me.pnlMenuArrangement = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblCallHelp = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.pnlHelp = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShiftLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShiftWightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgUnitName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.dgPrimary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMUnit.SuspendLayout()
        Me.pnlMenuArrangement.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHelp.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSubheading5)
        Me.GroupBox1.Controls.Add(Me.txtSubheading4)
        Me.GroupBox1.Controls.Add(Me.txtSubheading3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtSubheading1)
        Me.GroupBox1.Controls.Add(Me.txtSname)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtSubheading2)
        Me.GroupBox1.Controls.Add(Me.txtSno)
        Me.GroupBox1.Controls.Add(Me.Textbox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.GroupBox1.Location = New System.Drawing.Point(5, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(346, 216)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label8.Location = New System.Drawing.Point(7, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 20)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Unit Master"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 192)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Sub Heading 5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 163)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 16)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Sub Heading 4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 132)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Sub Heading 3"
        '
        'txtSubheading5
        '
        Me.txtSubheading5.AcceptsReturn = True
        Me.txtSubheading5.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubheading5.Location = New System.Drawing.Point(119, 187)
        Me.txtSubheading5.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSubheading5.MaxLength = 10
        Me.txtSubheading5.Name = "txtSubheading5"
        Me.txtSubheading5.Size = New System.Drawing.Size(220, 22)
        Me.txtSubheading5.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtSubheading5, "Please Enter The Sub Heading5.")
        '
        'txtSubheading4
        '
        Me.txtSubheading4.AcceptsReturn = True
        Me.txtSubheading4.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubheading4.Location = New System.Drawing.Point(119, 160)
        Me.txtSubheading4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSubheading4.MaxLength = 10
        Me.txtSubheading4.Name = "txtSubheading4"
        Me.txtSubheading4.Size = New System.Drawing.Size(220, 22)
        Me.txtSubheading4.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.txtSubheading4, "Please Enter The Sub Heading4.")
        '
        'txtSubheading3
        '
        Me.txtSubheading3.AcceptsReturn = True
        Me.txtSubheading3.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubheading3.Location = New System.Drawing.Point(119, 131)
        Me.txtSubheading3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSubheading3.MaxLength = 10
        Me.txtSubheading3.Name = "txtSubheading3"
        Me.txtSubheading3.Size = New System.Drawing.Size(220, 22)
        Me.txtSubheading3.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtSubheading3, "Please Enter The Sub Heading3.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 77)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Sub Heading 1"
        '
        'txtSubheading1
        '
        Me.txtSubheading1.AcceptsReturn = True
        Me.txtSubheading1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubheading1.Location = New System.Drawing.Point(119, 73)
        Me.txtSubheading1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSubheading1.MaxLength = 10
        Me.txtSubheading1.Name = "txtSubheading1"
        Me.txtSubheading1.Size = New System.Drawing.Size(220, 22)
        Me.txtSubheading1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtSubheading1, "Please Enter The Sub Heading1.")
        '
        'txtSname
        '
        Me.txtSname.AcceptsReturn = True
        Me.txtSname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSname.Location = New System.Drawing.Point(119, 47)
        Me.txtSname.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSname.MaxLength = 20
        Me.txtSname.Name = "txtSname"
        Me.txtSname.Size = New System.Drawing.Size(220, 22)
        Me.txtSname.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSname, "Please Enter The Unit Name." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note:- If you File GST then please choose appropriate Unit Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  " & _
        "           from suggestion list.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 52)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Name"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(297, 18)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 104)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Sub Heading 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(5, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "No"
        '
        'txtSubheading2
        '
        Me.txtSubheading2.AcceptsReturn = True
        Me.txtSubheading2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubheading2.Location = New System.Drawing.Point(119, 101)
        Me.txtSubheading2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSubheading2.MaxLength = 10
        Me.txtSubheading2.Name = "txtSubheading2"
        Me.txtSubheading2.Size = New System.Drawing.Size(220, 22)
        Me.txtSubheading2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtSubheading2, "Please Enter The Sub Heading2.")
        '
        'txtSno
        '
        Me.txtSno.AcceptsReturn = True
        Me.txtSno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSno.Location = New System.Drawing.Point(119, 18)
        Me.txtSno.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSno.MaxLength = 10
        Me.txtSno.Name = "txtSno"
        Me.txtSno.Size = New System.Drawing.Size(49, 22)
        Me.txtSno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSno, resources.GetString("txtSno.ToolTip"))
        '
        'Textbox1
        '
        Me.Textbox1.AcceptsReturn = True
        Me.Textbox1.Location = New System.Drawing.Point(340, 12)
        Me.Textbox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Textbox1.Name = "Textbox1"
        Me.Textbox1.Size = New System.Drawing.Size(17, 22)
        Me.Textbox1.TabIndex = 0
        Me.Textbox1.TabStop = False
        Me.Textbox1.Visible = False
        '
        'btnCrtSubUnit
        '
        Me.btnCrtSubUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCrtSubUnit.CausesValidation = False
        Me.btnCrtSubUnit.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCrtSubUnit.FlatAppearance.BorderSize = 2
        Me.btnCrtSubUnit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCrtSubUnit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCrtSubUnit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCrtSubUnit.ForeColor = System.Drawing.Color.White
        Me.btnCrtSubUnit.Location = New System.Drawing.Point(542, 28)
        Me.btnCrtSubUnit.Margin = New System.Windows.Forms.Padding(5, 2, 5, 2)
        Me.btnCrtSubUnit.Name = "btnCrtSubUnit"
        Me.btnCrtSubUnit.Size = New System.Drawing.Size(118, 25)
        Me.btnCrtSubUnit.TabIndex = 0
        Me.btnCrtSubUnit.Text = "Create Sub Unit"
        Me.btnCrtSubUnit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnCrtSubUnit, "Click Here To Create Sub Unit Name." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sub unit name uses for save quantit" & _
        "y in multiple unit." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnCrtSubUnit.UseVisualStyleBackColor = False
        Me.btnCrtSubUnit.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.BtnReject)
        Me.GroupBox2.Controls.Add(Me.BtnDelete)
        Me.GroupBox2.Controls.Add(Me.BtnAccept)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 222)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(346, 47)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.Color.Lime
        Me.BtnReject.CausesValidation = False
        Me.BtnReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnReject.Location = New System.Drawing.Point(243, 13)
        Me.BtnReject.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.Size = New System.Drawing.Size(96, 29)
        Me.BtnReject.TabIndex = 2
        Me.BtnReject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.BtnReject, "Click here or 'Alt+C' To Close This Window.")
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Lime
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDelete.Location = New System.Drawing.Point(127, 13)
        Me.BtnDelete.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtnDelete.TabIndex = 1
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Click here or 'Alt+D' To Delete Unit.")
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAccept.Location = New System.Drawing.Point(10, 12)
        Me.BtnAccept.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(96, 29)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Click here or 'Alt+A' To Save Unit.")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Lime
        Me.Button1.CausesValidation = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(243, 13)
        Me.Button1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 29)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "&Reject"
        Me.ToolTip1.SetToolTip(Me.Button1, "Click here or 'Alt+C' To Close This Window.")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipTitle = "Unit Master"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg.EnableHeadersVisualStyles = False
        Me.dg.Location = New System.Drawing.Point(3, 10)
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg.Size = New System.Drawing.Size(308, 251)
        Me.dg.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.dg, "List of Units.")
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "CODE"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "UNIT NAME"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 215
        '
        'Column1
        '
        Me.Column1.HeaderText = "SUB HEADING 1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 200
        '
        'Column2
        '
        Me.Column2.HeaderText = "SUB HEADING 2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'Column3
        '
        Me.Column3.HeaderText = "SUB HEADING 3"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "SUB HEADING 4"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 200
        '
        'Column5
        '
        Me.Column5.HeaderText = "SUB HEADING 5"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 200
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.CausesValidation = False
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button3.FlatAppearance.BorderSize = 2
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(542, 58)
        Me.Button3.Margin = New System.Windows.Forms.Padding(5, 2, 5, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(118, 26)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Select  Sub Unit"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Button3, "Click Here To Choose  Sub Unit Name." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sub unit name uses for save quantit" & _
        "y in multiple unit.")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.CausesValidation = False
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button4.FlatAppearance.BorderSize = 2
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(854, 99)
        Me.Button4.Margin = New System.Windows.Forms.Padding(5, 2, 5, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(157, 28)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Pre Defined Unit Variety"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Button4, "Click Here To Choose  Multi Unit Name.")
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'btnCreatePrimary
        '
        Me.btnCreatePrimary.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCreatePrimary.CausesValidation = False
        Me.btnCreatePrimary.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCreatePrimary.FlatAppearance.BorderSize = 2
        Me.btnCreatePrimary.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCreatePrimary.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCreatePrimary.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreatePrimary.ForeColor = System.Drawing.Color.White
        Me.btnCreatePrimary.Location = New System.Drawing.Point(858, 148)
        Me.btnCreatePrimary.Margin = New System.Windows.Forms.Padding(5, 2, 5, 2)
        Me.btnCreatePrimary.Name = "btnCreatePrimary"
        Me.btnCreatePrimary.Size = New System.Drawing.Size(141, 25)
        Me.btnCreatePrimary.TabIndex = 7
        Me.btnCreatePrimary.Text = "Create Primary"
        Me.ToolTip1.SetToolTip(Me.btnCreatePrimary, "Click Here To Choose  Multi Unit Name.")
        Me.btnCreatePrimary.UseVisualStyleBackColor = False
        Me.btnCreatePrimary.Visible = False
        '
        'chkForAll
        '
        Me.chkForAll.AutoSize = True
        Me.chkForAll.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkForAll.ForeColor = System.Drawing.Color.Black
        Me.chkForAll.Location = New System.Drawing.Point(711, 103)
        Me.chkForAll.Name = "chkForAll"
        Me.chkForAll.Size = New System.Drawing.Size(135, 20)
        Me.chkForAll.TabIndex = 98
        Me.chkForAll.Text = "Apply On All Unit"
        Me.ToolTip1.SetToolTip(Me.chkForAll, "Please Tick Here To Apply This Setting For All Unit.")
        Me.chkForAll.UseVisualStyleBackColor = True
        Me.chkForAll.Visible = False
        '
        'rbPack
        '
        Me.rbPack.AutoSize = True
        Me.rbPack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPack.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.rbPack.Location = New System.Drawing.Point(18, 55)
        Me.rbPack.Name = "rbPack"
        Me.rbPack.Size = New System.Drawing.Size(297, 24)
        Me.rbPack.TabIndex = 2
        Me.rbPack.TabStop = True
        Me.rbPack.Text = "Factor Value From Product Pack2"
        Me.ToolTip1.SetToolTip(Me.rbPack, resources.GetString("rbPack.ToolTip"))
        Me.rbPack.UseVisualStyleBackColor = True
        '
        'rbBatch
        '
        Me.rbBatch.AutoSize = True
        Me.rbBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBatch.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.rbBatch.Location = New System.Drawing.Point(265, 31)
        Me.rbBatch.Name = "rbBatch"
        Me.rbBatch.Size = New System.Drawing.Size(214, 22)
        Me.rbBatch.TabIndex = 1
        Me.rbBatch.TabStop = True
        Me.rbBatch.Text = "Factor Value From Batch"
        Me.ToolTip1.SetToolTip(Me.rbBatch, resources.GetString("rbBatch.ToolTip"))
        Me.rbBatch.UseVisualStyleBackColor = True
        '
        'rbCustom
        '
        Me.rbCustom.AutoSize = True
        Me.rbCustom.BackColor = System.Drawing.Color.Transparent
        Me.rbCustom.Checked = True
        Me.rbCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCustom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbCustom.Location = New System.Drawing.Point(18, 31)
        Me.rbCustom.Name = "rbCustom"
        Me.rbCustom.Size = New System.Drawing.Size(224, 22)
        Me.rbCustom.TabIndex = 0
        Me.rbCustom.TabStop = True
        Me.rbCustom.Text = "User Defined Factor Value"
        Me.ToolTip1.SetToolTip(Me.rbCustom, "User Defined Factor Value :- In this option you can create custom formula for " & _
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "quantity classification , Quantity classification will be happen during Transacti" & _
        "on Entry (SALE/PURCHASE ETC.).")
        Me.rbCustom.UseVisualStyleBackColor = False
        '
        'txtmUnitName
        '
        Me.txtmUnitName.AcceptsReturn = True
        Me.txtmUnitName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmUnitName.Location = New System.Drawing.Point(374, -26)
        Me.txtmUnitName.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtmUnitName.MaxLength = 10
        Me.txtmUnitName.Name = "txtmUnitName"
        Me.txtmUnitName.Size = New System.Drawing.Size(14, 22)
        Me.txtmUnitName.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me.txtmUnitName, resources.GetString("txtmUnitName.ToolTip"))
        Me.txtmUnitName.Visible = False
        '
        'dgUnitName
        '
        Me.dgUnitName.AllowUserToAddRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgUnitName.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgUnitName.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgUnitName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgUnitName.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.dgUnitName.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(136, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(136, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUnitName.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgUnitName.ColumnHeadersHeight = 30
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.LawnGreen
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUnitName.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgUnitName.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgUnitName.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgUnitName.EnableHeadersVisualStyles = False
        Me.dgUnitName.GridColor = System.Drawing.SystemColors.Control
        Me.dgUnitName.Location = New System.Drawing.Point(0, 0)
        Me.dgUnitName.MultiSelect = False
        Me.dgUnitName.Name = "dgUnitName"
        Me.dgUnitName.RowHeadersVisible = False
        Me.dgUnitName.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgUnitName.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgUnitName.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgUnitName.Size = New System.Drawing.Size(636, 90)
        Me.dgUnitName.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dg)
        Me.GroupBox3.Location = New System.Drawing.Point(355, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(317, 262)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(5, 5)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(546, 22)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Create Formula For Quantity Classification In To Multiple Factor"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtmUnitName)
        Me.Panel1.Controls.Add(Me.pnlGrid)
        Me.Panel1.Controls.Add(Me.lblMsg)
        Me.Panel1.Location = New System.Drawing.Point(18, 89)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(644, 152)
        Me.Panel1.TabIndex = 4
        '
        'pnlGrid
        '
        Me.pnlGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrid.Controls.Add(Me.dgUnitName)
        Me.pnlGrid.Controls.Add(Me.dgPrimary)
        Me.pnlGrid.Location = New System.Drawing.Point(4, 2)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(638, 116)
        Me.pnlGrid.TabIndex = 7
        '
        'dgPrimary
        '
        Me.dgPrimary.AllowUserToAddRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        Me.dgPrimary.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgPrimary.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgPrimary.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPrimary.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPrimary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgPrimary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrimary.ColumnHeadersVisible = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.LawnGreen
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPrimary.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgPrimary.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgPrimary.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgPrimary.EnableHeadersVisualStyles = False
        Me.dgPrimary.Location = New System.Drawing.Point(0, 90)
        Me.dgPrimary.MultiSelect = False
        Me.dgPrimary.Name = "dgPrimary"
        Me.dgPrimary.RowHeadersVisible = False
        Me.dgPrimary.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgPrimary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgPrimary.Size = New System.Drawing.Size(636, 24)
        Me.dgPrimary.TabIndex = 6
        Me.dgPrimary.Visible = False
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMsg.Location = New System.Drawing.Point(0, 126)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(642, 24)
        Me.lblMsg.TabIndex = 3
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMUnit
        '
        Me.pnlMUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlMUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMUnit.Controls.Add(Me.rbPack)
        Me.pnlMUnit.Controls.Add(Me.rbBatch)
        Me.pnlMUnit.Controls.Add(Me.rbCustom)
        Me.pnlMUnit.Controls.Add(Me.pnlMenuArrangement)
        Me.pnlMUnit.Controls.Add(Me.Panel1)
        Me.pnlMUnit.Controls.Add(Me.btnCrtSubUnit)
        Me.pnlMUnit.Controls.Add(Me.Button3)
        Me.pnlMUnit.Controls.Add(Me.CheckBox2)
        Me.pnlMUnit.Location = New System.Drawing.Point(5, 280)
        Me.pnlMUnit.Name = "pnlMUnit"
        Me.pnlMUnit.Size = New System.Drawing.Size(668, 300)
        Me.pnlMUnit.TabIndex = 98
        '
        'pnlMenuArrangement
        '
        Me.pnlMenuArrangement.BackgroundImage = My.Resources.Resources.rptBack
        Me.pnlMenuArrangement.Controls.Add(Me.PictureBox3)
        Me.pnlMenuArrangement.Controls.Add(Me.lblCallHelp)
        Me.pnlMenuArrangement.Location = New System.Drawing.Point(355, 253)
        Me.pnlMenuArrangement.Name = "pnlMenuArrangement"
        Me.pnlMenuArrangement.Size = New System.Drawing.Size(307, 35)
        Me.pnlMenuArrangement.TabIndex = 97
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.cms_faq
        Me.PictureBox3.Location = New System.Drawing.Point(8, 10)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(21, 22)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'lblCallHelp
        '
        Me.lblCallHelp.AutoSize = True
        Me.lblCallHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblCallHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCallHelp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCallHelp.ForeColor = System.Drawing.Color.Black
        Me.lblCallHelp.Location = New System.Drawing.Point(35, 10)
        Me.lblCallHelp.Name = "lblCallHelp"
        Me.lblCallHelp.Size = New System.Drawing.Size(199, 19)
        Me.lblCallHelp.TabIndex = 0
        Me.lblCallHelp.Text = "Help For Compound Unit"
        '
        'lblNote
        '
        Me.lblNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNote.Location = New System.Drawing.Point(3, 30)
        Me.lblNote.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(313, 329)
        Me.lblNote.TabIndex = 99
        Me.lblNote.Text = resources.GetString("lblNote.Text")
        '
        'pnlHelp
        '
        Me.pnlHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHelp.Controls.Add(Me.Label9)
        Me.pnlHelp.Controls.Add(Me.lblNote)
        Me.pnlHelp.Location = New System.Drawing.Point(679, 215)
        Me.pnlHelp.Name = "pnlHelp"
        Me.pnlHelp.Size = New System.Drawing.Size(321, 364)
        Me.pnlHelp.TabIndex = 100
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(319, 27)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "Compound Unit Help"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShiftLeftToolStripMenuItem, Me.ShiftWightToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(130, 48)
        '
        'ShiftLeftToolStripMenuItem
        '
        Me.ShiftLeftToolStripMenuItem.Image = My.Resources.Resources.righttoleft
        Me.ShiftLeftToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShiftLeftToolStripMenuItem.Name = "ShiftLeftToolStripMenuItem"
        Me.ShiftLeftToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ShiftLeftToolStripMenuItem.Text = "Shift Left"
        '
        'ShiftWightToolStripMenuItem
        '
        Me.ShiftWightToolStripMenuItem.Image = My.Resources.Resources.lefttoright
        Me.ShiftWightToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShiftWightToolStripMenuItem.Name = "ShiftWightToolStripMenuItem"
        Me.ShiftWightToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ShiftWightToolStripMenuItem.Text = "Shift Right"
        '
        'Image4
        '
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(796, 194)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(18, 18)
        Me.Image4.TabIndex = 101
        Me.Image4.TabStop = False
        Me.Image4.Visible = False
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(772, 194)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(18, 18)
        Me.Image3.TabIndex = 102
        Me.Image3.TabStop = False
        Me.Image3.Visible = False
        '
        'PmsUnitMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1005, 607)
        Me.Controls.Add(Me.btnCreatePrimary)
        Me.Controls.Add(Me.Image4)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me.pnlHelp)
        Me.Controls.Add(Me.chkForAll)
        Me.Controls.Add(Me.pnlMUnit)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "PmsUnitMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgUnitName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.dgPrimary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMUnit.ResumeLayout(False)
        Me.pnlMUnit.PerformLayout()
        Me.pnlMenuArrangement.ResumeLayout(False)
        Me.pnlMenuArrangement.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHelp.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
