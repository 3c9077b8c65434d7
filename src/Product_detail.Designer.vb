<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Product_detail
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Product_detail))
        Me.btnaccept = New System.Windows.Forms.Button()
        Me.btnreject = New System.Windows.Forms.Button()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.gb2 = New System.Windows.Forms.GroupBox()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtgno = New System.Windows.Forms.TextBox()
        Me.txtpno = New System.Windows.Forms.TextBox()
        Me.txtproduct = New System.Windows.Forms.TextBox()
        Me.txtproductgroup = New System.Windows.Forms.TextBox()
        Me.txtwarning = New System.Windows.Forms.TextBox()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.txtstorecond = New System.Windows.Forms.TextBox()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.txtshelflife = New System.Windows.Forms.TextBox()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.txtgenericname = New System.Windows.Forms.TextBox()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.txtvalidupto = New System.Windows.Forms.TextBox()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.txtmfglicno = New System.Windows.Forms.TextBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gb1.SuspendLayout()
        Me.gb2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnaccept
        '
        Me.btnaccept.BackColor = System.Drawing.Color.Lime
        Me.btnaccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnaccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaccept.Location = New System.Drawing.Point(29, 15)
        Me.btnaccept.Name = "btnaccept"
        Me.btnaccept.Size = New System.Drawing.Size(106, 26)
        Me.btnaccept.TabIndex = 0
        Me.btnaccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.btnaccept, "Press Alt+A To Accept." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnaccept.UseVisualStyleBackColor = False
        '
        'btnreject
        '
        Me.btnreject.BackColor = System.Drawing.Color.Lime
        Me.btnreject.CausesValidation = False
        Me.btnreject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnreject.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnreject.Location = New System.Drawing.Point(420, 15)
        Me.btnreject.Name = "btnreject"
        Me.btnreject.Size = New System.Drawing.Size(106, 26)
        Me.btnreject.TabIndex = 1
        Me.btnreject.Tag = ""
        Me.btnreject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnreject, "Press Alt+C/R To Close This From.")
        Me.btnreject.UseVisualStyleBackColor = False
        '
        'gb1
        '
        Me.gb1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gb1.CausesValidation = False
        Me.gb1.Controls.Add(Me.btnaccept)
        Me.gb1.Controls.Add(Me.btnreject)
        Me.gb1.ForeColor = System.Drawing.Color.Black
        Me.gb1.Location = New System.Drawing.Point(4, 459)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(554, 47)
        Me.gb1.TabIndex = 2
        Me.gb1.TabStop = False
        Me.gb1.UseCompatibleTextRendering = True
        '
        'gb2
        '
        Me.gb2.Controls.Add(Me.dg)
        Me.gb2.Location = New System.Drawing.Point(4, 220)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(554, 243)
        Me.gb2.TabIndex = 1
        Me.gb2.TabStop = False
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToOrderColumns = True
        Me.dg.AllowUserToResizeColumns = False
        Me.dg.AllowUserToResizeRows = False
        Me.dg.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dg.ColumnHeadersVisible = False
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg.Location = New System.Drawing.Point(3, 15)
        Me.dg.Name = "dg"
        Me.dg.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dg.RowHeadersVisible = False
        Me.dg.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dg.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dg.Size = New System.Drawing.Size(547, 225)
        Me.dg.TabIndex = 0
        '
        'Column1
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = ""
        Me.Column1.MaxInputLength = 10
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.MaxInputLength = 100
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 440
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtgno)
        Me.GroupBox1.Controls.Add(Me.txtpno)
        Me.GroupBox1.Controls.Add(Me.txtproduct)
        Me.GroupBox1.Controls.Add(Me.txtproductgroup)
        Me.GroupBox1.Controls.Add(Me.txtwarning)
        Me.GroupBox1.Controls.Add(Me.lbl8)
        Me.GroupBox1.Controls.Add(Me.txtstorecond)
        Me.GroupBox1.Controls.Add(Me.lbl7)
        Me.GroupBox1.Controls.Add(Me.txtshelflife)
        Me.GroupBox1.Controls.Add(Me.lbl6)
        Me.GroupBox1.Controls.Add(Me.txtgenericname)
        Me.GroupBox1.Controls.Add(Me.lbl5)
        Me.GroupBox1.Controls.Add(Me.txtvalidupto)
        Me.GroupBox1.Controls.Add(Me.lbl4)
        Me.GroupBox1.Controls.Add(Me.txtmfglicno)
        Me.GroupBox1.Controls.Add(Me.lbl3)
        Me.GroupBox1.Controls.Add(Me.lbl2)
        Me.GroupBox1.Controls.Add(Me.lbl1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(554, 200)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtgno
        '
        Me.txtgno.Location = New System.Drawing.Point(324, 15)
        Me.txtgno.Name = "txtgno"
        Me.txtgno.Size = New System.Drawing.Size(52, 22)
        Me.txtgno.TabIndex = 495
        Me.txtgno.TabStop = False
        Me.txtgno.Visible = False
        '
        'txtpno
        '
        Me.txtpno.Location = New System.Drawing.Point(323, 41)
        Me.txtpno.Name = "txtpno"
        Me.txtpno.Size = New System.Drawing.Size(52, 22)
        Me.txtpno.TabIndex = 494
        Me.txtpno.TabStop = False
        Me.txtpno.Visible = False
        '
        'txtproduct
        '
        Me.txtproduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtproduct.Location = New System.Drawing.Point(124, 41)
        Me.txtproduct.MaxLength = 25
        Me.txtproduct.Name = "txtproduct"
        Me.txtproduct.Size = New System.Drawing.Size(186, 22)
        Me.txtproduct.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtproduct, "Press Enter or Click or F2 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Open List  Product Name For Selection.")
        '
        'txtproductgroup
        '
        Me.txtproductgroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtproductgroup.Location = New System.Drawing.Point(124, 15)
        Me.txtproductgroup.MaxLength = 25
        Me.txtproductgroup.Name = "txtproductgroup"
        Me.txtproductgroup.Size = New System.Drawing.Size(186, 22)
        Me.txtproductgroup.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtproductgroup, "Press Enter or Click or F2 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Open List  Product Group For Selection.")
        '
        'txtwarning
        '
        Me.txtwarning.Location = New System.Drawing.Point(124, 174)
        Me.txtwarning.MaxLength = 25
        Me.txtwarning.Name = "txtwarning"
        Me.txtwarning.Size = New System.Drawing.Size(424, 22)
        Me.txtwarning.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtwarning, resources.GetString("txtwarning.ToolTip"))
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Location = New System.Drawing.Point(6, 177)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(64, 16)
        Me.lbl8.TabIndex = 478
        Me.lbl8.Text = "Warning :"
        '
        'txtstorecond
        '
        Me.txtstorecond.Location = New System.Drawing.Point(124, 147)
        Me.txtstorecond.MaxLength = 50
        Me.txtstorecond.Name = "txtstorecond"
        Me.txtstorecond.Size = New System.Drawing.Size(424, 22)
        Me.txtstorecond.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtstorecond, resources.GetString("txtstorecond.ToolTip"))
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.Location = New System.Drawing.Point(6, 150)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(121, 16)
        Me.lbl7.TabIndex = 479
        Me.lbl7.Text = "Storage Condition :"
        '
        'txtshelflife
        '
        Me.txtshelflife.Location = New System.Drawing.Point(124, 121)
        Me.txtshelflife.MaxLength = 50
        Me.txtshelflife.Name = "txtshelflife"
        Me.txtshelflife.Size = New System.Drawing.Size(424, 22)
        Me.txtshelflife.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtshelflife, "Enter Self Life & Press Insert Key To Add In Word Master " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Alt+F2 To See All Word Master Or Ctrl+F2 To See Page Word " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press F2 To See Word Master Or Press Sh" & _
                "ift+F2 To Show Existing Data.")
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Location = New System.Drawing.Point(6, 124)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(68, 16)
        Me.lbl6.TabIndex = 481
        Me.lbl6.Text = "Shelf Life :"
        '
        'txtgenericname
        '
        Me.txtgenericname.Location = New System.Drawing.Point(124, 94)
        Me.txtgenericname.MaxLength = 50
        Me.txtgenericname.Name = "txtgenericname"
        Me.txtgenericname.Size = New System.Drawing.Size(424, 22)
        Me.txtgenericname.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtgenericname, "Enter Generic Name & Press Insert Key To Add In Word Master" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Alt+F2 To See All Word Master Or Ctrl+F2 To See Page Word " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press F2 To See Word Master Or Press Sh" & _
                "ift+F2 To Show Existing Data")
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl5.Location = New System.Drawing.Point(6, 97)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(107, 16)
        Me.lbl5.TabIndex = 480
        Me.lbl5.Text = "Generic Name :  "
        '
        'txtvalidupto
        '
        Me.txtvalidupto.Location = New System.Drawing.Point(392, 67)
        Me.txtvalidupto.MaxLength = 25
        Me.txtvalidupto.Name = "txtvalidupto"
        Me.txtvalidupto.Size = New System.Drawing.Size(156, 22)
        Me.txtvalidupto.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtvalidupto, "Enter Valid Up To & Press Insert Key To Add In Word Master " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Alt+F2 To See All Word Master Or Ctrl+F2 To See Page Word " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press F2 To See Word Master Or Press Sh" & _
                "ift+F2 To Show Existing Data")
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl4.Location = New System.Drawing.Point(315, 70)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(80, 16)
        Me.lbl4.TabIndex = 477
        Me.lbl4.Text = "Valid Upto : "
        '
        'txtmfglicno
        '
        Me.txtmfglicno.Location = New System.Drawing.Point(124, 67)
        Me.txtmfglicno.MaxLength = 25
        Me.txtmfglicno.Name = "txtmfglicno"
        Me.txtmfglicno.Size = New System.Drawing.Size(186, 22)
        Me.txtmfglicno.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtmfglicno, "Enter Mfg Lic No & Press Insert Key To Add In Word Master " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Alt+F2 To See All Word Master Or Ctrl+F2 To See Page Word " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press F2 To See Word Master Or Press Sh" & _
                "ift+F2 To Show Existing Data")
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(6, 70)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(101, 16)
        Me.lbl3.TabIndex = 485
        Me.lbl3.Text = "Mfg.Lic No :        "
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl2.Location = New System.Drawing.Point(6, 44)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(99, 16)
        Me.lbl2.TabIndex = 483
        Me.lbl2.Text = "Product :             "
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl1.Location = New System.Drawing.Point(6, 18)
        Me.lbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(106, 16)
        Me.lbl1.TabIndex = 484
        Me.lbl1.Text = "Product Group :  "
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl9.Location = New System.Drawing.Point(4, 204)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(159, 16)
        Me.lbl9.TabIndex = 478
        Me.lbl9.Text = "Product Specification "
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip1.ToolTipTitle = "Product Detail"
        '
        'Product_detail
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(557, 511)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gb2)
        Me.Controls.Add(Me.gb1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Product_detail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Detail"
        Me.ToolTip1.SetToolTip(Me, "enter on line 10")
        Me.gb1.ResumeLayout(False)
        Me.gb2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnaccept As System.Windows.Forms.Button
    Friend WithEvents btnreject As System.Windows.Forms.Button
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents gb2 As System.Windows.Forms.GroupBox
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtpno As System.Windows.Forms.TextBox
    Friend WithEvents txtproduct As System.Windows.Forms.TextBox
    Friend WithEvents txtproductgroup As System.Windows.Forms.TextBox
    Friend WithEvents txtwarning As System.Windows.Forms.TextBox
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents txtstorecond As System.Windows.Forms.TextBox
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents txtshelflife As System.Windows.Forms.TextBox
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents txtgenericname As System.Windows.Forms.TextBox
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents txtvalidupto As System.Windows.Forms.TextBox
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents txtmfglicno As System.Windows.Forms.TextBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents txtgno As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
