<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rk_FrmFactoryMaster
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtsupplierno = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtsuppliername = New System.Windows.Forms.TextBox()
        Me.txtcindexproduct = New System.Windows.Forms.TextBox()
        Me.txtcindexvehicle = New System.Windows.Forms.TextBox()
        Me.txtnoofitemproduct = New System.Windows.Forms.TextBox()
        Me.txtnoofitemvehicle = New System.Windows.Forms.TextBox()
        Me.txtvehicleno = New System.Windows.Forms.TextBox()
        Me.dgvehicle = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btnvehicle = New System.Windows.Forms.Button()
        Me.txtVehiclename = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Dgproduct = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btnproduct = New System.Windows.Forms.Button()
        Me.txtSname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtpno1 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtproductname = New System.Windows.Forms.TextBox()
        Me.txtSno = New System.Windows.Forms.TextBox()
        Me.Textbox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnReject = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvehicle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgproduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtsupplierno)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtsuppliername)
        Me.GroupBox1.Controls.Add(Me.txtcindexproduct)
        Me.GroupBox1.Controls.Add(Me.txtcindexvehicle)
        Me.GroupBox1.Controls.Add(Me.txtnoofitemproduct)
        Me.GroupBox1.Controls.Add(Me.txtnoofitemvehicle)
        Me.GroupBox1.Controls.Add(Me.txtvehicleno)
        Me.GroupBox1.Controls.Add(Me.dgvehicle)
        Me.GroupBox1.Controls.Add(Me.Btnvehicle)
        Me.GroupBox1.Controls.Add(Me.txtVehiclename)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Dgproduct)
        Me.GroupBox1.Controls.Add(Me.Btnproduct)
        Me.GroupBox1.Controls.Add(Me.txtSname)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtpno1)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtproductname)
        Me.GroupBox1.Controls.Add(Me.txtSno)
        Me.GroupBox1.Controls.Add(Me.Textbox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.GroupBox1.Location = New System.Drawing.Point(5, -4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(409, 405)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'txtsupplierno
        '
        Me.txtsupplierno.AcceptsReturn = True
        Me.txtsupplierno.Location = New System.Drawing.Point(375, 57)
        Me.txtsupplierno.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtsupplierno.Name = "txtsupplierno"
        Me.txtsupplierno.Size = New System.Drawing.Size(32, 22)
        Me.txtsupplierno.TabIndex = 21
        Me.txtsupplierno.TabStop = False
        Me.txtsupplierno.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 63)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Supplier"
        '
        'txtsuppliername
        '
        Me.txtsuppliername.AcceptsReturn = True
        Me.txtsuppliername.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtsuppliername.Location = New System.Drawing.Point(96, 60)
        Me.txtsuppliername.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtsuppliername.MaxLength = 60
        Me.txtsuppliername.Name = "txtsuppliername"
        Me.txtsuppliername.Size = New System.Drawing.Size(279, 22)
        Me.txtsuppliername.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtsuppliername, "Press Enter/Double click To Select The Supplier Name.")
        '
        'txtcindexproduct
        '
        Me.txtcindexproduct.AcceptsReturn = True
        Me.txtcindexproduct.Location = New System.Drawing.Point(369, 108)
        Me.txtcindexproduct.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtcindexproduct.Name = "txtcindexproduct"
        Me.txtcindexproduct.Size = New System.Drawing.Size(46, 22)
        Me.txtcindexproduct.TabIndex = 18
        Me.txtcindexproduct.TabStop = False
        Me.txtcindexproduct.Visible = False
        '
        'txtcindexvehicle
        '
        Me.txtcindexvehicle.AcceptsReturn = True
        Me.txtcindexvehicle.Location = New System.Drawing.Point(369, 215)
        Me.txtcindexvehicle.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtcindexvehicle.Name = "txtcindexvehicle"
        Me.txtcindexvehicle.Size = New System.Drawing.Size(46, 22)
        Me.txtcindexvehicle.TabIndex = 17
        Me.txtcindexvehicle.TabStop = False
        Me.txtcindexvehicle.Visible = False
        '
        'txtnoofitemproduct
        '
        Me.txtnoofitemproduct.AcceptsReturn = True
        Me.txtnoofitemproduct.Location = New System.Drawing.Point(35, 207)
        Me.txtnoofitemproduct.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtnoofitemproduct.Name = "txtnoofitemproduct"
        Me.txtnoofitemproduct.Size = New System.Drawing.Size(46, 22)
        Me.txtnoofitemproduct.TabIndex = 16
        Me.txtnoofitemproduct.TabStop = False
        Me.txtnoofitemproduct.Visible = False
        '
        'txtnoofitemvehicle
        '
        Me.txtnoofitemvehicle.AcceptsReturn = True
        Me.txtnoofitemvehicle.Location = New System.Drawing.Point(41, 361)
        Me.txtnoofitemvehicle.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtnoofitemvehicle.Name = "txtnoofitemvehicle"
        Me.txtnoofitemvehicle.Size = New System.Drawing.Size(46, 22)
        Me.txtnoofitemvehicle.TabIndex = 15
        Me.txtnoofitemvehicle.TabStop = False
        Me.txtnoofitemvehicle.Visible = False
        '
        'txtvehicleno
        '
        Me.txtvehicleno.AcceptsReturn = True
        Me.txtvehicleno.Location = New System.Drawing.Point(41, 271)
        Me.txtvehicleno.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtvehicleno.Name = "txtvehicleno"
        Me.txtvehicleno.Size = New System.Drawing.Size(40, 22)
        Me.txtvehicleno.TabIndex = 14
        Me.txtvehicleno.TabStop = False
        Me.txtvehicleno.Visible = False
        '
        'dgvehicle
        '
        Me.dgvehicle.AllowUserToAddRows = False
        Me.dgvehicle.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvehicle.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvehicle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvehicle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgvehicle.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvehicle.Location = New System.Drawing.Point(95, 269)
        Me.dgvehicle.Name = "dgvehicle"
        Me.dgvehicle.RowHeadersVisible = False
        Me.dgvehicle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvehicle.Size = New System.Drawing.Size(279, 134)
        Me.dgvehicle.TabIndex = 13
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
        Me.DataGridViewTextBoxColumn2.HeaderText = "Vehicle Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 215
        '
        'Btnvehicle
        '
        Me.Btnvehicle.BackColor = System.Drawing.Color.Lime
        Me.Btnvehicle.Location = New System.Drawing.Point(375, 243)
        Me.Btnvehicle.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Btnvehicle.Name = "Btnvehicle"
        Me.Btnvehicle.Size = New System.Drawing.Size(33, 24)
        Me.Btnvehicle.TabIndex = 6
        Me.Btnvehicle.Text = "&Ok"
        Me.Btnvehicle.UseVisualStyleBackColor = False
        '
        'txtVehiclename
        '
        Me.txtVehiclename.AcceptsReturn = True
        Me.txtVehiclename.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVehiclename.Location = New System.Drawing.Point(96, 245)
        Me.txtVehiclename.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtVehiclename.MaxLength = 60
        Me.txtVehiclename.Name = "txtVehiclename"
        Me.txtVehiclename.Size = New System.Drawing.Size(279, 22)
        Me.txtVehiclename.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtVehiclename, "Press Enter/Double click To Select The Vehicle Name.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 251)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Vehicle Name"
        '
        'Dgproduct
        '
        Me.Dgproduct.AllowUserToAddRows = False
        Me.Dgproduct.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Dgproduct.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.Dgproduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgproduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.Dgproduct.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgproduct.Location = New System.Drawing.Point(96, 108)
        Me.Dgproduct.Name = "Dgproduct"
        Me.Dgproduct.RowHeadersVisible = False
        Me.Dgproduct.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgproduct.Size = New System.Drawing.Size(279, 134)
        Me.Dgproduct.TabIndex = 9
        '
        'Column1
        '
        Me.Column1.HeaderText = "Code"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Product Name"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 215
        '
        'Btnproduct
        '
        Me.Btnproduct.BackColor = System.Drawing.Color.Lime
        Me.Btnproduct.Location = New System.Drawing.Point(375, 82)
        Me.Btnproduct.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Btnproduct.Name = "Btnproduct"
        Me.Btnproduct.Size = New System.Drawing.Size(33, 24)
        Me.Btnproduct.TabIndex = 4
        Me.Btnproduct.Text = "&Ok"
        Me.Btnproduct.UseVisualStyleBackColor = False
        '
        'txtSname
        '
        Me.txtSname.AcceptsReturn = True
        Me.txtSname.Location = New System.Drawing.Point(96, 37)
        Me.txtSname.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSname.MaxLength = 50
        Me.txtSname.Name = "txtSname"
        Me.txtSname.Size = New System.Drawing.Size(279, 22)
        Me.txtSname.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSname, "PLease Entet The Factory Name.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 40)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Factory Name"
        '
        'txtpno1
        '
        Me.txtpno1.AcceptsReturn = True
        Me.txtpno1.Location = New System.Drawing.Point(383, 138)
        Me.txtpno1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtpno1.Name = "txtpno1"
        Me.txtpno1.Size = New System.Drawing.Size(32, 22)
        Me.txtpno1.TabIndex = 6
        Me.txtpno1.TabStop = False
        Me.txtpno1.Visible = False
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
        Me.Label2.Location = New System.Drawing.Point(5, 86)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Product"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(5, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Factory No"
        '
        'txtproductname
        '
        Me.txtproductname.AcceptsReturn = True
        Me.txtproductname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtproductname.Location = New System.Drawing.Point(96, 84)
        Me.txtproductname.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtproductname.MaxLength = 60
        Me.txtproductname.Name = "txtproductname"
        Me.txtproductname.Size = New System.Drawing.Size(279, 22)
        Me.txtproductname.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtproductname, "Press Enter/Double click To Select The Product Name.")
        '
        'txtSno
        '
        Me.txtSno.AcceptsReturn = True
        Me.txtSno.Location = New System.Drawing.Point(96, 12)
        Me.txtSno.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSno.MaxLength = 12
        Me.txtSno.Name = "txtSno"
        Me.txtSno.Size = New System.Drawing.Size(117, 22)
        Me.txtSno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSno, "1. Press F2 to Show previous records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.Press Page UP/DOWN key to nevigate 1 previous" &
        "/nect records.")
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnReject)
        Me.GroupBox2.Controls.Add(Me.BtnDelete)
        Me.GroupBox2.Controls.Add(Me.BtnAccept)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 400)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(409, 47)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.Color.Lime
        Me.BtnReject.Location = New System.Drawing.Point(270, 14)
        Me.BtnReject.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.Size = New System.Drawing.Size(107, 29)
        Me.BtnReject.TabIndex = 2
        Me.BtnReject.Text = "&Reject"
        Me.ToolTip1.SetToolTip(Me.BtnReject, "Close Form.")
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Lime
        Me.BtnDelete.Location = New System.Drawing.Point(154, 14)
        Me.BtnDelete.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(107, 29)
        Me.BtnDelete.TabIndex = 1
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Delete Factory No.")
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.Location = New System.Drawing.Point(37, 13)
        Me.BtnAccept.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(107, 29)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Accept/Modify Factory No.")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Factory Master"
        '
        'Rk_FrmFactoryMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(416, 451)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "Rk_FrmFactoryMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Factory Master"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvehicle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgproduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtpno1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtproductname As System.Windows.Forms.TextBox
    Friend WithEvents txtSno As System.Windows.Forms.TextBox
    Public WithEvents Textbox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReject As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnAccept As System.Windows.Forms.Button
    Friend WithEvents Btnproduct As System.Windows.Forms.Button
    Public WithEvents Dgproduct As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btnvehicle As System.Windows.Forms.Button
    Friend WithEvents txtVehiclename As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents dgvehicle As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents txtvehicleno As System.Windows.Forms.TextBox
    Public WithEvents txtcindexproduct As System.Windows.Forms.TextBox
    Public WithEvents txtcindexvehicle As System.Windows.Forms.TextBox
    Public WithEvents txtnoofitemproduct As System.Windows.Forms.TextBox
    Public WithEvents txtnoofitemvehicle As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtsuppliername As System.Windows.Forms.TextBox
    Public WithEvents txtsupplierno As System.Windows.Forms.TextBox
End Class
