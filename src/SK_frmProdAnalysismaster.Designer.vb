<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SK_frmProdAnalysismaster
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
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Check6 As System.Windows.Forms.CheckBox
	Public WithEvents Check5 As System.Windows.Forms.CheckBox
	Public WithEvents Check7 As System.Windows.Forms.CheckBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Picture1 = New System.Windows.Forms.Panel()
    Me.Check7 = New System.Windows.Forms.CheckBox()
    Me.Check4 = New System.Windows.Forms.CheckBox()
    Me.Check3 = New System.Windows.Forms.CheckBox()
    Me.Check2 = New System.Windows.Forms.CheckBox()
    Me.Check1 = New System.Windows.Forms.CheckBox()
    Me.Text2 = New System.Windows.Forms.TextBox()
    Me.Text1 = New System.Windows.Forms.TextBox()
    Me.Command2 = New System.Windows.Forms.Button()
    Me.Command1 = New System.Windows.Forms.Button()
    Me.Command3 = New System.Windows.Forms.Button()
    Me.Text3 = New System.Windows.Forms.TextBox()
    Me.Frame6 = New System.Windows.Forms.GroupBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Frame1 = New System.Windows.Forms.GroupBox()
    Me.Check6 = New System.Windows.Forms.CheckBox()
    Me.Check5 = New System.Windows.Forms.CheckBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Frame2 = New System.Windows.Forms.Panel()
    Me.dg = New System.Windows.Forms.DataGridView()
    Me.sno = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.sname = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.requiredfor = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.kdepartchk = New System.Windows.Forms.CheckBox()
    Me.Picture1.SuspendLayout
    Me.Frame6.SuspendLayout
    Me.Frame1.SuspendLayout
    Me.Frame2.SuspendLayout
    CType(Me.dg,System.ComponentModel.ISupportInitialize).BeginInit
    Me.SuspendLayout
    '
    'ToolTip1
    '
    Me.ToolTip1.IsBalloon = true
    Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
    Me.ToolTip1.ToolTipTitle = "  Product Analysis Master"
    '
    'Picture1
    '
    Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Picture1.Controls.Add(Me.Check7)
    Me.Picture1.Controls.Add(Me.Check4)
    Me.Picture1.Controls.Add(Me.Check3)
    Me.Picture1.Controls.Add(Me.Check2)
    Me.Picture1.Controls.Add(Me.Check1)
    Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Picture1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Picture1.Location = New System.Drawing.Point(75, 69)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Picture1.Size = New System.Drawing.Size(300, 69)
    Me.Picture1.TabIndex = 18
    Me.ToolTip1.SetToolTip(Me.Picture1, "Tick Mark For Requirment Needs")
    '
    'Check7
    '
    Me.Check7.BackColor = System.Drawing.Color.PeachPuff
    Me.Check7.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Check7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check7.Location = New System.Drawing.Point(9, 24)
    Me.Check7.Name = "Check7"
    Me.Check7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check7.Size = New System.Drawing.Size(115, 17)
    Me.Check7.TabIndex = 4
    Me.Check7.Text = "D.M. Water"
    Me.Check7.UseVisualStyleBackColor = false
    '
    'Check4
    '
    Me.Check4.BackColor = System.Drawing.Color.PeachPuff
    Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check4.Location = New System.Drawing.Point(9, 44)
    Me.Check4.Name = "Check4"
    Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check4.Size = New System.Drawing.Size(115, 17)
    Me.Check4.TabIndex = 6
    Me.Check4.Text = "For Other"
    Me.Check4.UseVisualStyleBackColor = false
    '
    'Check3
    '
    Me.Check3.BackColor = System.Drawing.Color.PeachPuff
    Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check3.Location = New System.Drawing.Point(169, 4)
    Me.Check3.Name = "Check3"
    Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check3.Size = New System.Drawing.Size(120, 17)
    Me.Check3.TabIndex = 3
    Me.Check3.Text = "Pack Material"
    Me.Check3.UseVisualStyleBackColor = false
    '
    'Check2
    '
    Me.Check2.BackColor = System.Drawing.Color.PeachPuff
    Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check2.Location = New System.Drawing.Point(169, 24)
    Me.Check2.Name = "Check2"
    Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check2.Size = New System.Drawing.Size(120, 17)
    Me.Check2.TabIndex = 5
    Me.Check2.Text = "Finished"
    Me.Check2.UseVisualStyleBackColor = false
    '
    'Check1
    '
    Me.Check1.BackColor = System.Drawing.Color.PeachPuff
    Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check1.Location = New System.Drawing.Point(9, 4)
    Me.Check1.Name = "Check1"
    Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check1.Size = New System.Drawing.Size(115, 17)
    Me.Check1.TabIndex = 2
    Me.Check1.Text = "Raw Material"
    Me.Check1.UseVisualStyleBackColor = false
    '
    'Text2
    '
    Me.Text2.AcceptsReturn = true
    Me.Text2.BackColor = System.Drawing.SystemColors.Window
    Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text2.Location = New System.Drawing.Point(74, 43)
    Me.Text2.Name = "Text2"
    Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text2.Size = New System.Drawing.Size(291, 22)
    Me.Text2.TabIndex = 1
    Me.ToolTip1.SetToolTip(Me.Text2, "Enter Product Analysis Name.")
    '
    'Text1
    '
    Me.Text1.AcceptsReturn = true
    Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text1.Location = New System.Drawing.Point(74, 20)
    Me.Text1.Name = "Text1"
    Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text1.Size = New System.Drawing.Size(74, 22)
    Me.Text1.TabIndex = 0
    Me.ToolTip1.SetToolTip(Me.Text1, "Serial No.(Numerical only) Press F2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Existing Records, Insert: New Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Down Arrow Key: Next Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Up Arrow Key: Previous Record.")
    '
    'Command2
    '
    Me.Command2.BackColor = System.Drawing.Color.Lime
    Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Command2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command2.Location = New System.Drawing.Point(5, 6)
    Me.Command2.Name = "Command2"
    Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command2.Size = New System.Drawing.Size(111, 27)
    Me.Command2.TabIndex = 7
    Me.Command2.Text = "&Accept"
    Me.ToolTip1.SetToolTip(Me.Command2, "Press Alt+A/M To Accept/Modify.")
    Me.Command2.UseVisualStyleBackColor = false
    '
    'Command1
    '
    Me.Command1.BackColor = System.Drawing.Color.Lime
    Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command1.Location = New System.Drawing.Point(118, 6)
    Me.Command1.Name = "Command1"
    Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command1.Size = New System.Drawing.Size(111, 27)
    Me.Command1.TabIndex = 8
    Me.Command1.Text = "&Delete"
    Me.ToolTip1.SetToolTip(Me.Command1, "Press Alt+D To Delete.")
    Me.Command1.UseVisualStyleBackColor = false
    '
    'Command3
    '
    Me.Command3.BackColor = System.Drawing.Color.Lime
    Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Command3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command3.Location = New System.Drawing.Point(231, 6)
    Me.Command3.Name = "Command3"
    Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command3.Size = New System.Drawing.Size(111, 27)
    Me.Command3.TabIndex = 9
    Me.Command3.Text = "&Close"
    Me.ToolTip1.SetToolTip(Me.Command3, "Press Alt+C To Close.")
    Me.Command3.UseVisualStyleBackColor = false
    '
    'Text3
    '
    Me.Text3.AcceptsReturn = true
    Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text3.Location = New System.Drawing.Point(184, 367)
    Me.Text3.Name = "Text3"
    Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text3.Size = New System.Drawing.Size(33, 20)
    Me.Text3.TabIndex = 19
    Me.Text3.TabStop = false
    Me.Text3.Visible = false
    '
    'Frame6
    '
    Me.Frame6.Controls.Add(Me.Label11)
    Me.Frame6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame6.Location = New System.Drawing.Point(22, 358)
    Me.Frame6.Name = "Frame6"
    Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame6.Size = New System.Drawing.Size(56, 41)
    Me.Frame6.TabIndex = 14
    Me.Frame6.TabStop = false
    Me.Frame6.Visible = false
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.Transparent
    Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(5, 196)
    Me.Label11.Name = "Label11"
    Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label11.Size = New System.Drawing.Size(431, 13)
    Me.Label11.TabIndex = 16
    '
    'Frame1
    '
    Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer))
    Me.Frame1.Controls.Add(Me.Check6)
    Me.Frame1.Controls.Add(Me.Check5)
    Me.Frame1.Controls.Add(Me.Picture1)
    Me.Frame1.Controls.Add(Me.Text2)
    Me.Frame1.Controls.Add(Me.Text1)
    Me.Frame1.Controls.Add(Me.Label3)
    Me.Frame1.Controls.Add(Me.Label2)
    Me.Frame1.Controls.Add(Me.Label1)
    Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame1.Location = New System.Drawing.Point(5, 4)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame1.Size = New System.Drawing.Size(381, 154)
    Me.Frame1.TabIndex = 10
    Me.Frame1.TabStop = false
    '
    'Check6
    '
    Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Check6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check6.Location = New System.Drawing.Point(27, 204)
    Me.Check6.Name = "Check6"
    Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check6.Size = New System.Drawing.Size(33, 17)
    Me.Check6.TabIndex = 21
    Me.Check6.TabStop = false
    Me.Check6.Text = "6"
    Me.Check6.Visible = false
    '
    'Check5
    '
    Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
    Me.Check5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check5.Location = New System.Drawing.Point(0, 204)
    Me.Check5.Name = "Check5"
    Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Check5.Size = New System.Drawing.Size(33, 17)
    Me.Check5.TabIndex = 20
    Me.Check5.TabStop = false
    Me.Check5.Text = "5"
    Me.Check5.Visible = false
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.PeachPuff
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(5, 72)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(62, 17)
    Me.Label3.TabIndex = 17
    Me.Label3.Text = "Req. For"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.PeachPuff
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(5, 47)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(54, 17)
    Me.Label2.TabIndex = 13
    Me.Label2.Text = "Name"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.PeachPuff
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(5, 25)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(41, 17)
    Me.Label1.TabIndex = 12
    Me.Label1.Text = "S.No."
    '
    'Frame2
    '
    Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(27,Byte),Integer), CType(CType(190,Byte),Integer), CType(CType(214,Byte),Integer))
    Me.Frame2.Controls.Add(Me.Command2)
    Me.Frame2.Controls.Add(Me.Command1)
    Me.Frame2.Controls.Add(Me.Command3)
    Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame2.Location = New System.Drawing.Point(35, 161)
    Me.Frame2.Name = "Frame2"
    Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame2.Size = New System.Drawing.Size(348, 38)
    Me.Frame2.TabIndex = 11
    '
    'dg
    '
    Me.dg.AllowUserToAddRows = false
    Me.dg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
    Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sno, Me.sname, Me.requiredfor})
    Me.dg.Location = New System.Drawing.Point(11, 71)
    Me.dg.Name = "dg"
    Me.dg.RowHeadersVisible = false
    Me.dg.Size = New System.Drawing.Size(365, 84)
    Me.dg.TabIndex = 20
    Me.dg.Visible = false
    '
    'sno
    '
    Me.sno.HeaderText = "S.No"
    Me.sno.Name = "sno"
    Me.sno.ReadOnly = true
    Me.sno.Width = 70
    '
    'sname
    '
    Me.sname.HeaderText = "S.Name"
    Me.sname.Name = "sname"
    Me.sname.ReadOnly = true
    Me.sname.Width = 150
    '
    'requiredfor
    '
    Me.requiredfor.HeaderText = "Required For"
    Me.requiredfor.Name = "requiredfor"
    Me.requiredfor.ReadOnly = true
    Me.requiredfor.Width = 400
    '
    'kdepartchk
    '
    Me.kdepartchk.AutoSize = true
    Me.kdepartchk.Location = New System.Drawing.Point(200, 310)
    Me.kdepartchk.Name = "kdepartchk"
    Me.kdepartchk.Size = New System.Drawing.Size(15, 14)
    Me.kdepartchk.TabIndex = 21
    Me.kdepartchk.TabStop = false
    Me.kdepartchk.UseVisualStyleBackColor = true
    Me.kdepartchk.Visible = false
    '
    'SK_frmProdAnalysismaster
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer))
    Me.ClientSize = New System.Drawing.Size(388, 201)
    Me.Controls.Add(Me.kdepartchk)
    Me.Controls.Add(Me.dg)
    Me.Controls.Add(Me.Text3)
    Me.Controls.Add(Me.Frame6)
    Me.Controls.Add(Me.Frame1)
    Me.Controls.Add(Me.Frame2)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.KeyPreview = true
    Me.Location = New System.Drawing.Point(3, 21)
    Me.MaximizeBox = false
    Me.MinimizeBox = false
    Me.Name = "SK_frmProdAnalysismaster"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = false
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "  Product Analysis Master"
    Me.Picture1.ResumeLayout(false)
    Me.Frame6.ResumeLayout(false)
    Me.Frame1.ResumeLayout(false)
    Me.Frame1.PerformLayout
    Me.Frame2.ResumeLayout(false)
    CType(Me.dg,System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Public WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents sno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents requiredfor As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents kdepartchk As System.Windows.Forms.CheckBox
#End Region 
End Class
