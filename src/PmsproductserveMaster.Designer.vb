<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PmsproductserveMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PmsproductserveMaster))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtpcat = New System.Windows.Forms.TextBox()
        Me.txtItc = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txttaxplanno = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txttaxplanName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtSname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHsnNo = New System.Windows.Forms.TextBox()
        Me.txtSno = New System.Windows.Forms.TextBox()
        Me.Textbox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnReject = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtpcat)
        Me.GroupBox1.Controls.Add(Me.txtItc)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txttaxplanno)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txttaxplanName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtRate)
        Me.GroupBox1.Controls.Add(Me.txtSname)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtHsnNo)
        Me.GroupBox1.Controls.Add(Me.txtSno)
        Me.GroupBox1.Controls.Add(Me.Textbox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.GroupBox1.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(434, 177)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ProductServe Master"
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.Location = New System.Drawing.Point(351, 10)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(17, 22)
        Me.TextBox2.TabIndex = 30
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 94)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "P.Categry"
        '
        'txtpcat
        '
        Me.txtpcat.AcceptsReturn = True
        Me.txtpcat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtpcat.Location = New System.Drawing.Point(96, 93)
        Me.txtpcat.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtpcat.MaxLength = 20
        Me.txtpcat.Name = "txtpcat"
        Me.txtpcat.Size = New System.Drawing.Size(306, 22)
        Me.txtpcat.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtpcat, "PLease Select The P.Categry")
        '
        'txtItc
        '
        Me.txtItc.AcceptsReturn = True
        Me.txtItc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtItc.Location = New System.Drawing.Point(259, 121)
        Me.txtItc.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtItc.MaxLength = 20
        Me.txtItc.Name = "txtItc"
        Me.txtItc.Size = New System.Drawing.Size(143, 22)
        Me.txtItc.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtItc, "PLease Select The Taxplan Name.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(184, 123)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "ITC Eligible"
        '
        'txttaxplanno
        '
        Me.txttaxplanno.AcceptsReturn = True
        Me.txttaxplanno.Location = New System.Drawing.Point(293, 12)
        Me.txttaxplanno.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txttaxplanno.Name = "txttaxplanno"
        Me.txttaxplanno.Size = New System.Drawing.Size(17, 22)
        Me.txttaxplanno.TabIndex = 25
        Me.txttaxplanno.TabStop = False
        Me.txttaxplanno.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 124)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "TaxPlan"
        '
        'txttaxplanName
        '
        Me.txttaxplanName.AcceptsReturn = True
        Me.txttaxplanName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txttaxplanName.Location = New System.Drawing.Point(96, 121)
        Me.txttaxplanName.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txttaxplanName.MaxLength = 20
        Me.txttaxplanName.Name = "txttaxplanName"
        Me.txttaxplanName.Size = New System.Drawing.Size(87, 22)
        Me.txttaxplanName.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txttaxplanName, "PLease Select The Taxplan Name.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 67)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Rate"
        '
        'txtRate
        '
        Me.txtRate.AcceptsReturn = True
        Me.txtRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtRate.Location = New System.Drawing.Point(96, 66)
        Me.txtRate.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtRate.MaxLength = 10
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(87, 22)
        Me.txtRate.TabIndex = 2
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtRate, "PLease Entet The Rate.")
        '
        'txtSname
        '
        Me.txtSname.AcceptsReturn = True
        Me.txtSname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSname.Location = New System.Drawing.Point(96, 40)
        Me.txtSname.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSname.MaxLength = 60
        Me.txtSname.Name = "txtSname"
        Me.txtSname.Size = New System.Drawing.Size(306, 22)
        Me.txtSname.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSname, "PLease Entet The ProductServe Name.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 44)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Name"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(335, 18)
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
        Me.Label2.Location = New System.Drawing.Point(182, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "HSN/SAC"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(5, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "No"
        '
        'txtHsnNo
        '
        Me.txtHsnNo.AcceptsReturn = True
        Me.txtHsnNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtHsnNo.Location = New System.Drawing.Point(248, 66)
        Me.txtHsnNo.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtHsnNo.MaxLength = 20
        Me.txtHsnNo.Name = "txtHsnNo"
        Me.txtHsnNo.Size = New System.Drawing.Size(154, 22)
        Me.txtHsnNo.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtHsnNo, "PLease Entet The HSN/SAC NO.")
        '
        'txtSno
        '
        Me.txtSno.AcceptsReturn = True
        Me.txtSno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSno.Location = New System.Drawing.Point(96, 16)
        Me.txtSno.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtSno.MaxLength = 10
        Me.txtSno.Name = "txtSno"
        Me.txtSno.Size = New System.Drawing.Size(117, 22)
        Me.txtSno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSno, resources.GetString("txtSno.ToolTip"))
        '
        'Textbox1
        '
        Me.Textbox1.AcceptsReturn = True
        Me.Textbox1.Location = New System.Drawing.Point(378, 12)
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
        Me.GroupBox2.Location = New System.Drawing.Point(1, 178)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(432, 64)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.Color.Lime
        Me.BtnReject.Location = New System.Drawing.Point(259, 13)
        Me.BtnReject.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.Size = New System.Drawing.Size(96, 29)
        Me.BtnReject.TabIndex = 10
        Me.BtnReject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.BtnReject, "Click here or 'Alt+C' To Close This Window. ")
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Lime
        Me.BtnDelete.Location = New System.Drawing.Point(135, 13)
        Me.BtnDelete.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(96, 29)
        Me.BtnDelete.TabIndex = 9
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Click here or 'Alt+D' To Delete Unit.")
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.Location = New System.Drawing.Point(10, 12)
        Me.BtnAccept.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(96, 29)
        Me.BtnAccept.TabIndex = 8
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Click here or 'Alt+A' To Save Unit.")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "ProductServe Master"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column1, Me.Column2, Me.Column3})
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg.Location = New System.Drawing.Point(2, 3)
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.Size = New System.Drawing.Size(295, 221)
        Me.dg.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.dg, "List of ProductServe Name.")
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
        Me.DataGridViewTextBoxColumn2.HeaderText = "PRODUCTSERVE NAME"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 215
        '
        'Column1
        '
        Me.Column1.HeaderText = "RATE"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 200
        '
        'Column2
        '
        Me.Column2.HeaderText = "HSN/SAC"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'Column3
        '
        Me.Column3.HeaderText = "TAXPLAN NAME"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dg)
        Me.GroupBox3.Location = New System.Drawing.Point(443, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(302, 230)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'PmsproductserveMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(752, 248)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "PmsproductserveMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ProductServe Master"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtSname As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtHsnNo As System.Windows.Forms.TextBox
	Friend WithEvents txtSno As System.Windows.Forms.TextBox
	Public WithEvents Textbox1 As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents BtnReject As System.Windows.Forms.Button
	Friend WithEvents BtnDelete As System.Windows.Forms.Button
	Friend WithEvents BtnAccept As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txtRate As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txttaxplanName As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Public WithEvents dg As System.Windows.Forms.DataGridView
	Public WithEvents txttaxplanno As System.Windows.Forms.TextBox
	Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents txtItc As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtpcat As System.Windows.Forms.TextBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
