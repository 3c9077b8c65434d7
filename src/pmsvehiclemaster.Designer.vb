<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pmsvehiclemaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MaskEdBox2 = New System.Windows.Forms.MaskedTextBox()
        Me.txtnoofitems = New System.Windows.Forms.TextBox()
        Me.txtcindexparty = New System.Windows.Forms.TextBox()
        Me.dgparty = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnParty = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtlorrycapicity = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVehicletype = New System.Windows.Forms.TextBox()
        Me.txtchachisno = New System.Windows.Forms.TextBox()
        Me.txtegineno = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtvehiclename = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVehicleOwnername = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtpartyno = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtpartyname = New System.Windows.Forms.TextBox()
        Me.txtSno = New System.Windows.Forms.TextBox()
        Me.Textbox1 = New System.Windows.Forms.TextBox()
        Me.Chkparty = New System.Windows.Forms.CheckBox()
        Me.txtpcodeparty = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnReject = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblMSHSearch = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgparty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MaskEdBox2)
        Me.GroupBox1.Controls.Add(Me.txtnoofitems)
        Me.GroupBox1.Controls.Add(Me.txtcindexparty)
        Me.GroupBox1.Controls.Add(Me.dgparty)
        Me.GroupBox1.Controls.Add(Me.BtnParty)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtlorrycapicity)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtVehicletype)
        Me.GroupBox1.Controls.Add(Me.txtchachisno)
        Me.GroupBox1.Controls.Add(Me.txtegineno)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtAddress)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtvehiclename)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtVehicleOwnername)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtpartyno)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtpartyname)
        Me.GroupBox1.Controls.Add(Me.txtSno)
        Me.GroupBox1.Controls.Add(Me.Textbox1)
        Me.GroupBox1.Controls.Add(Me.Chkparty)
        Me.GroupBox1.Controls.Add(Me.txtpcodeparty)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.GroupBox1.Location = New System.Drawing.Point(4, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(412, 378)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'MaskEdBox2
        '
        Me.MaskEdBox2.AllowPromptAsInput = False
        Me.MaskEdBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskEdBox2.Location = New System.Drawing.Point(230, 187)
        Me.MaskEdBox2.Mask = "##/##/####"
        Me.MaskEdBox2.Name = "MaskEdBox2"
        Me.MaskEdBox2.Size = New System.Drawing.Size(89, 22)
        Me.MaskEdBox2.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.MaskEdBox2, "vehicle entry date[dd/MM/yyyy) Format]")
        Me.MaskEdBox2.Visible = False
        '
        'txtnoofitems
        '
        Me.txtnoofitems.AcceptsReturn = True
        Me.txtnoofitems.Location = New System.Drawing.Point(38, 326)
        Me.txtnoofitems.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtnoofitems.Name = "txtnoofitems"
        Me.txtnoofitems.Size = New System.Drawing.Size(46, 22)
        Me.txtnoofitems.TabIndex = 22
        Me.txtnoofitems.TabStop = False
        Me.txtnoofitems.Visible = False
        '
        'txtcindexparty
        '
        Me.txtcindexparty.AcceptsReturn = True
        Me.txtcindexparty.Location = New System.Drawing.Point(330, 187)
        Me.txtcindexparty.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtcindexparty.Name = "txtcindexparty"
        Me.txtcindexparty.Size = New System.Drawing.Size(46, 22)
        Me.txtcindexparty.TabIndex = 21
        Me.txtcindexparty.TabStop = False
        Me.txtcindexparty.Visible = False
        '
        'dgparty
        '
        Me.dgparty.AllowUserToAddRows = False
        Me.dgparty.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgparty.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgparty.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgparty.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgparty.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgparty.Location = New System.Drawing.Point(99, 237)
        Me.dgparty.Name = "dgparty"
        Me.dgparty.RowHeadersVisible = False
        Me.dgparty.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgparty.Size = New System.Drawing.Size(279, 137)
        Me.dgparty.TabIndex = 20
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Party Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 215
        '
        'BtnParty
        '
        Me.BtnParty.BackColor = System.Drawing.Color.Lime
        Me.BtnParty.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnParty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnParty.Location = New System.Drawing.Point(377, 213)
        Me.BtnParty.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnParty.Name = "BtnParty"
        Me.BtnParty.Size = New System.Drawing.Size(33, 23)
        Me.BtnParty.TabIndex = 9
        Me.BtnParty.Text = "&Ok"
        Me.BtnParty.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "L.Capicity"
        '
        'txtlorrycapicity
        '
        Me.txtlorrycapicity.AcceptsReturn = True
        Me.txtlorrycapicity.Location = New System.Drawing.Point(99, 186)
        Me.txtlorrycapicity.MaxLength = 12
        Me.txtlorrycapicity.Name = "txtlorrycapicity"
        Me.txtlorrycapicity.Size = New System.Drawing.Size(119, 22)
        Me.txtlorrycapicity.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtlorrycapicity, "PLease Enter The Vehicle Lorry Capicity.")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Vehicle type"
        '
        'txtVehicletype
        '
        Me.txtVehicletype.AcceptsReturn = True
        Me.txtVehicletype.Location = New System.Drawing.Point(98, 161)
        Me.txtVehicletype.MaxLength = 40
        Me.txtVehicletype.Name = "txtVehicletype"
        Me.txtVehicletype.Size = New System.Drawing.Size(279, 22)
        Me.txtVehicletype.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtVehicletype, "PLease Enter The Vehicle Type.")
        '
        'txtchachisno
        '
        Me.txtchachisno.AcceptsReturn = True
        Me.txtchachisno.Location = New System.Drawing.Point(98, 136)
        Me.txtchachisno.MaxLength = 50
        Me.txtchachisno.Name = "txtchachisno"
        Me.txtchachisno.Size = New System.Drawing.Size(279, 22)
        Me.txtchachisno.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtchachisno, "PLease Enter The Chachis No.")
        '
        'txtegineno
        '
        Me.txtegineno.AcceptsReturn = True
        Me.txtegineno.Location = New System.Drawing.Point(98, 111)
        Me.txtegineno.MaxLength = 50
        Me.txtegineno.Name = "txtegineno"
        Me.txtegineno.Size = New System.Drawing.Size(279, 22)
        Me.txtegineno.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtegineno, "PLease Enter The Vehicle Engine No.")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Chasis No"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Address"
        '
        'txtAddress
        '
        Me.txtAddress.AcceptsReturn = True
        Me.txtAddress.Location = New System.Drawing.Point(98, 85)
        Me.txtAddress.MaxLength = 50
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(279, 22)
        Me.txtAddress.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtAddress, "PLease Enter The Address.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Engine No"
        '
        'txtvehiclename
        '
        Me.txtvehiclename.AcceptsReturn = True
        Me.txtvehiclename.Location = New System.Drawing.Point(98, 35)
        Me.txtvehiclename.MaxLength = 50
        Me.txtvehiclename.Name = "txtvehiclename"
        Me.txtvehiclename.Size = New System.Drawing.Size(279, 22)
        Me.txtvehiclename.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtvehiclename, "PLease Enter The Vehicle Reg No.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Owner Name"
        '
        'txtVehicleOwnername
        '
        Me.txtVehicleOwnername.AcceptsReturn = True
        Me.txtVehicleOwnername.Location = New System.Drawing.Point(98, 60)
        Me.txtVehicleOwnername.MaxLength = 40
        Me.txtVehicleOwnername.Name = "txtVehicleOwnername"
        Me.txtVehicleOwnername.Size = New System.Drawing.Size(279, 22)
        Me.txtVehicleOwnername.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtVehicleOwnername, "PLease Enter The Vehicle Owner Name.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Vehicle RegNo"
        '
        'txtpartyno
        '
        Me.txtpartyno.AcceptsReturn = True
        Me.txtpartyno.Location = New System.Drawing.Point(56, 234)
        Me.txtpartyno.Name = "txtpartyno"
        Me.txtpartyno.Size = New System.Drawing.Size(37, 22)
        Me.txtpartyno.TabIndex = 6
        Me.txtpartyno.TabStop = False
        Me.txtpartyno.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(251, 16)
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
        Me.Label2.Location = New System.Drawing.Point(4, 214)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Party Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(4, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Vehicle No"
        '
        'txtpartyname
        '
        Me.txtpartyname.AcceptsReturn = True
        Me.txtpartyname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtpartyname.Location = New System.Drawing.Point(99, 212)
        Me.txtpartyname.MaxLength = 40
        Me.txtpartyname.Name = "txtpartyname"
        Me.txtpartyname.Size = New System.Drawing.Size(277, 22)
        Me.txtpartyname.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtpartyname, "Press Enter/Double click To Select The Party Name.")
        '
        'txtSno
        '
        Me.txtSno.AcceptsReturn = True
        Me.txtSno.Location = New System.Drawing.Point(98, 11)
        Me.txtSno.MaxLength = 12
        Me.txtSno.Name = "txtSno"
        Me.txtSno.Size = New System.Drawing.Size(119, 22)
        Me.txtSno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSno, "1. Press F2 to Show previous records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.Press Page UP/DOWN key to nevigate 1 previous/nect rec" & _
        "ords." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Textbox1
        '
        Me.Textbox1.AcceptsReturn = True
        Me.Textbox1.Location = New System.Drawing.Point(230, 9)
        Me.Textbox1.Name = "Textbox1"
        Me.Textbox1.Size = New System.Drawing.Size(14, 22)
        Me.Textbox1.TabIndex = 0
        Me.Textbox1.TabStop = False
        Me.Textbox1.Visible = False
        '
        'Chkparty
        '
        Me.Chkparty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Chkparty.Checked = True
        Me.Chkparty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chkparty.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chkparty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkparty.Location = New System.Drawing.Point(102, 211)
        Me.Chkparty.Name = "Chkparty"
        Me.Chkparty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chkparty.Size = New System.Drawing.Size(114, 20)
        Me.Chkparty.TabIndex = 23
        Me.Chkparty.Text = "Create Party"
        Me.ToolTip1.SetToolTip(Me.Chkparty, "If Create Party Checkbox Is True Then To Create New Party.")
        Me.Chkparty.UseVisualStyleBackColor = True
        '
        'txtpcodeparty
        '
        Me.txtpcodeparty.AcceptsReturn = True
        Me.txtpcodeparty.BackColor = System.Drawing.SystemColors.Window
        Me.txtpcodeparty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtpcodeparty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpcodeparty.Location = New System.Drawing.Point(374, 171)
        Me.txtpcodeparty.MaxLength = 0
        Me.txtpcodeparty.Name = "txtpcodeparty"
        Me.txtpcodeparty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtpcodeparty.Size = New System.Drawing.Size(60, 22)
        Me.txtpcodeparty.TabIndex = 24
        Me.txtpcodeparty.Text = "0"
        Me.txtpcodeparty.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.BtnReject)
        Me.GroupBox2.Controls.Add(Me.BtnDelete)
        Me.GroupBox2.Controls.Add(Me.BtnAccept)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 365)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(412, 47)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Lime
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(274, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 25)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.Button1, "Close Form.")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.Color.Lime
        Me.BtnReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnReject.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReject.Location = New System.Drawing.Point(274, 15)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.Size = New System.Drawing.Size(107, 25)
        Me.BtnReject.TabIndex = 2
        Me.BtnReject.Text = "&Reject"
        Me.ToolTip1.SetToolTip(Me.BtnReject, "Close Form.")
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Lime
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelete.Location = New System.Drawing.Point(156, 16)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(107, 25)
        Me.BtnDelete.TabIndex = 1
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Delete Vehicle No.")
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.Location = New System.Drawing.Point(39, 16)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(107, 25)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Accept/Modify Vehicle No.")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Vehicle Master"
        '
        'lblMSHSearch
        '
        Me.lblMSHSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMSHSearch.Location = New System.Drawing.Point(42, 415)
        Me.lblMSHSearch.Name = "lblMSHSearch"
        Me.lblMSHSearch.Size = New System.Drawing.Size(200, 14)
        Me.lblMSHSearch.TabIndex = 227
        '
        'pmsvehiclemaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(419, 431)
        Me.Controls.Add(Me.lblMSHSearch)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "pmsvehiclemaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vehicle Master"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgparty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtchachisno As System.Windows.Forms.TextBox
    Friend WithEvents txtegineno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtvehiclename As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVehicleOwnername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtpartyno As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtpartyname As System.Windows.Forms.TextBox
    Friend WithEvents txtSno As System.Windows.Forms.TextBox
    Public WithEvents Textbox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReject As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnAccept As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVehicletype As System.Windows.Forms.TextBox
    Friend WithEvents txtlorrycapicity As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnParty As System.Windows.Forms.Button
    Public WithEvents dgparty As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents txtnoofitems As System.Windows.Forms.TextBox
    Public WithEvents txtcindexparty As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Chkparty As System.Windows.Forms.CheckBox
    Public WithEvents txtpcodeparty As System.Windows.Forms.TextBox
    Public WithEvents MaskEdBox2 As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblMSHSearch As System.Windows.Forms.Label
End Class
