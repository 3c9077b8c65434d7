<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_FrmProductlevel4JK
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
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents txtlevel3No As System.Windows.Forms.TextBox
    Public WithEvents check2 As System.Windows.Forms.CheckBox
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents Command17 As System.Windows.Forms.Button
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents txtlevel3 As System.Windows.Forms.TextBox
    Public WithEvents txtRemoveimage As System.Windows.Forms.TextBox
    Public WithEvents txtPImagepath As System.Windows.Forms.TextBox
    Public WithEvents txtlevel4desc As System.Windows.Forms.TextBox
    Public WithEvents txtSname As System.Windows.Forms.TextBox
    Public WithEvents Txtno As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public cd1Open As System.Windows.Forms.OpenFileDialog
    Public WithEvents Label3 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_FrmProductlevel4JK))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.txtPImagepath = New System.Windows.Forms.TextBox
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.txtlevel3 = New System.Windows.Forms.TextBox
        Me.txtlevel4desc = New System.Windows.Forms.TextBox
        Me.Txtno = New System.Windows.Forms.TextBox
        Me.Command17 = New System.Windows.Forms.Button
        Me.Command12 = New System.Windows.Forms.Button
        Me.btnSelectAllProduct = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtSname = New System.Windows.Forms.TextBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.MSHFlexGrid1 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.Text13 = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtlevel3No = New System.Windows.Forms.TextBox
        Me.check2 = New System.Windows.Forms.CheckBox
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.Text11 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._Label3_0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtRemoveimage = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cd1Open = New System.Windows.Forms.OpenFileDialog
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolTip1.ToolTipTitle = "PMS"
        '
        'Image3
        '
        Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Location = New System.Drawing.Point(-1, -3)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(147, 148)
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
        Me.txtPImagepath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPImagepath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPImagepath.Location = New System.Drawing.Point(210, 361)
        Me.txtPImagepath.MaxLength = 255
        Me.txtPImagepath.Name = "txtPImagepath"
        Me.txtPImagepath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPImagepath.Size = New System.Drawing.Size(165, 21)
        Me.txtPImagepath.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtPImagepath, "Enter Label-3 Name")
        Me.txtPImagepath.Visible = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.Lime
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(512, 13)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(113, 29)
        Me.Command2.TabIndex = 6
        Me.Command2.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.Command2, "Click or Press Alt+D To Delete Product Level4.")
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
        Me.Command3.Location = New System.Drawing.Point(649, 13)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(113, 29)
        Me.Command3.TabIndex = 7
        Me.Command3.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.Command3, "Click or Press Alt+C To Close This  Form.")
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.Lime
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(358, 13)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(113, 29)
        Me.Command1.TabIndex = 5
        Me.Command1.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.Command1, "Click or Press Alt+A To Accept Product Level4 with Save this records")
        Me.Command1.UseVisualStyleBackColor = False
        '
        'txtlevel3
        '
        Me.txtlevel3.AcceptsReturn = True
        Me.txtlevel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtlevel3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlevel3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlevel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlevel3.Location = New System.Drawing.Point(63, 63)
        Me.txtlevel3.MaxLength = 50
        Me.txtlevel3.Name = "txtlevel3"
        Me.txtlevel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlevel3.Size = New System.Drawing.Size(275, 21)
        Me.txtlevel3.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtlevel3, "Please select the Product Level3.")
        '
        'txtlevel4desc
        '
        Me.txtlevel4desc.AcceptsReturn = True
        Me.txtlevel4desc.BackColor = System.Drawing.SystemColors.Window
        Me.txtlevel4desc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlevel4desc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlevel4desc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlevel4desc.Location = New System.Drawing.Point(63, 89)
        Me.txtlevel4desc.MaxLength = 255
        Me.txtlevel4desc.Name = "txtlevel4desc"
        Me.txtlevel4desc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlevel4desc.Size = New System.Drawing.Size(273, 21)
        Me.txtlevel4desc.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtlevel4desc, "You can write some description on this related to the Product Label4.")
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
        Me.ToolTip1.SetToolTip(Me.Txtno, resources.GetString("Txtno.ToolTip"))
        '
        'Command17
        '
        Me.Command17.BackColor = System.Drawing.Color.Lime
        Me.Command17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command17.Location = New System.Drawing.Point(15, 283)
        Me.Command17.Name = "Command17"
        Me.Command17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command17.Size = New System.Drawing.Size(149, 23)
        Me.Command17.TabIndex = 16
        Me.Command17.Text = "&BROWSE"
        Me.ToolTip1.SetToolTip(Me.Command17, "1.Clicking on the Browser Buttom will go the system location Your path," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From there" & _
        " you can select any image " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.Image will be Delete Clicking on the Remove " & _
        " Buttom.")
        Me.Command17.UseVisualStyleBackColor = False
        '
        'Command12
        '
        Me.Command12.BackColor = System.Drawing.Color.Lime
        Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command12.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Command12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Command12.Location = New System.Drawing.Point(352, 1)
        Me.Command12.Name = "Command12"
        Me.Command12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command12.Size = New System.Drawing.Size(228, 20)
        Me.Command12.TabIndex = 23
        Me.Command12.TabStop = False
        Me.Command12.Text = "Show UnAllocated Product"
        Me.Command12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Command12, "1.Clicking On UnAllocated Product," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Here only that product will be show which is" & _
        " not uses anywhere. ")
        Me.Command12.UseVisualStyleBackColor = False
        '
        'btnSelectAllProduct
        '
        Me.btnSelectAllProduct.BackColor = System.Drawing.Color.Lime
        Me.btnSelectAllProduct.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelectAllProduct.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectAllProduct.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnSelectAllProduct.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSelectAllProduct.Location = New System.Drawing.Point(582, 1)
        Me.btnSelectAllProduct.Name = "btnSelectAllProduct"
        Me.btnSelectAllProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelectAllProduct.Size = New System.Drawing.Size(182, 20)
        Me.btnSelectAllProduct.TabIndex = 26
        Me.btnSelectAllProduct.TabStop = False
        Me.btnSelectAllProduct.Text = "Show All Product"
        Me.btnSelectAllProduct.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnSelectAllProduct, "You can see all the products from here, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after that w" & _
        "hatever product you select will be added to the list Box." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnSelectAllProduct.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Lime
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(160, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(113, 29)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.Button1, "Click or Press Alt+A To Accept Product Level4.")
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'txtSname
        '
        Me.txtSname.AcceptsReturn = True
        Me.txtSname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSname.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSname.Location = New System.Drawing.Point(63, 37)
        Me.txtSname.MaxLength = 50
        Me.txtSname.Name = "txtSname"
        Me.txtSname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSname.Size = New System.Drawing.Size(273, 21)
        Me.txtSname.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtSname, "Create the new Product Label 4 ")
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame5.ForeColor = System.Drawing.Color.Blue
        Me.Frame5.Location = New System.Drawing.Point(346, -2)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(426, 273)
        Me.Frame5.TabIndex = 22
        Me.Frame5.TabStop = False
        Me.Frame5.Text = " Label Products Detail "
        '
        'MSHFlexGrid1
        '
        Me.MSHFlexGrid1.DataSource = Nothing
        Me.MSHFlexGrid1.Location = New System.Drawing.Point(6, 25)
        Me.MSHFlexGrid1.Name = "MSHFlexGrid1"
        Me.MSHFlexGrid1.OcxState = CType(resources.GetObject("MSHFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid1.Size = New System.Drawing.Size(414, 216)
        Me.MSHFlexGrid1.TabIndex = 25
        Me.Frame5.Controls.Add(Me.MSHFlexGrid1)
        '
        'Text13
        '
        Me.Text13.AcceptsReturn = True
        Me.Text13.BackColor = System.Drawing.SystemColors.Window
        Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text13.Location = New System.Drawing.Point(493, -3)
        Me.Text13.MaxLength = 0
        Me.Text13.Name = "Text13"
        Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text13.Size = New System.Drawing.Size(276, 20)
        Me.Text13.TabIndex = 25
        Me.Text13.TabStop = False
        Me.Text13.Text = "Text13"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame3.Controls.Add(Me.Button1)
        Me.Frame3.Controls.Add(Me.Command17)
        Me.Frame3.Controls.Add(Me.txtlevel3No)
        Me.Frame3.Controls.Add(Me.check2)
        Me.Frame3.Controls.Add(Me.Frame8)
        Me.Frame3.Controls.Add(Me.txtlevel3)
        Me.Frame3.Controls.Add(Me.txtlevel4desc)
        Me.Frame3.Controls.Add(Me.txtSname)
        Me.Frame3.Controls.Add(Me.Txtno)
        Me.Frame3.Controls.Add(Me.Text11)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me._Label3_0)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(3, -3)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(343, 310)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        '
        'txtlevel3No
        '
        Me.txtlevel3No.AcceptsReturn = True
        Me.txtlevel3No.BackColor = System.Drawing.SystemColors.Window
        Me.txtlevel3No.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlevel3No.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlevel3No.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlevel3No.Location = New System.Drawing.Point(315, 34)
        Me.txtlevel3No.MaxLength = 0
        Me.txtlevel3No.Name = "txtlevel3No"
        Me.txtlevel3No.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlevel3No.Size = New System.Drawing.Size(19, 20)
        Me.txtlevel3No.TabIndex = 20
        Me.txtlevel3No.Visible = False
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
        Me.check2.TabIndex = 19
        Me.check2.Text = "check2"
        Me.check2.UseVisualStyleBackColor = False
        Me.check2.Visible = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame8.Controls.Add(Me.Picture1)
        Me.Frame8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(9, 131)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(159, 159)
        Me.Frame8.TabIndex = 15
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
        Me.Picture1.Location = New System.Drawing.Point(6, 10)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(149, 145)
        Me.Picture1.TabIndex = 17
        Me.Picture1.TabStop = False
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
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(56, 19)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Label3"
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_0.Location = New System.Drawing.Point(6, 116)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(158, 19)
        Me._Label3_0.TabIndex = 18
        Me._Label3_0.Text = "Product Image"
        Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 91)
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
        Me.Label6.Location = New System.Drawing.Point(3, 12)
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
        'txtRemoveimage
        '
        Me.txtRemoveimage.AcceptsReturn = True
        Me.txtRemoveimage.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemoveimage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemoveimage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemoveimage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemoveimage.Location = New System.Drawing.Point(210, 313)
        Me.txtRemoveimage.MaxLength = 255
        Me.txtRemoveimage.Name = "txtRemoveimage"
        Me.txtRemoveimage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemoveimage.Size = New System.Drawing.Size(161, 21)
        Me.txtRemoveimage.TabIndex = 14
        Me.txtRemoveimage.Visible = False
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
        Me.Frame2.Location = New System.Drawing.Point(3, 263)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(768, 44)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 0
        '
        'JK_FrmProductlevel4JK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(772, 387)
        Me.Controls.Add(Me.btnSelectAllProduct)
        Me.Controls.Add(Me.Command12)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Text13)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txtRemoveimage)
        Me.Controls.Add(Me.txtPImagepath)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JK_FrmProductlevel4JK"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Level4"
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MSHFlexGrid1 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents Command12 As System.Windows.Forms.Button
    Public WithEvents btnSelectAllProduct As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
#End Region
End Class
