<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SK_FrmStepmaster
	Inherits System.Windows.Forms.Form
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
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.Panel
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents dgF2 As System.Windows.Forms.DataGridView
	Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Frame2 = New System.Windows.Forms.Panel()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.dgF2 = New System.Windows.Forms.DataGridView()
		Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.dgF2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
		Me.ToolTip1.ToolTipTitle = "BMR Steps"
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.Text3)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.Text2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.Location = New System.Drawing.Point(12, 1)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(356, 93)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		Me.Frame1.Text = " Batch Manufacturing Record (Steps) "
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(12, 27)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(67, 20)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "No."
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(12, 58)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(67, 20)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Step"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Location = New System.Drawing.Point(81, 26)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(77, 22)
		Me.Text1.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.Text1, "Serial No.(Numerical only) Press F2." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Existing Records, Insert: New Record.")
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text2.Location = New System.Drawing.Point(81, 57)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(268, 22)
		Me.Text2.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.Text2, "Enter Step Name.")
		'
		'Text3
		'
		Me.Text3.Location = New System.Drawing.Point(8, 96)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(25, 22)
		Me.Text3.TabIndex = 12
		Me.Text3.TabStop = False
		Me.Text3.Visible = False
		'
		'Check1
		'
		Me.Check1.Location = New System.Drawing.Point(184, 100)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(17, 13)
		Me.Check1.TabIndex = 13
		Me.Check1.TabStop = False
		Me.Check1.Text = "Check1"
		Me.Check1.Visible = False
		'
		'Check2
		'
		Me.Check2.Location = New System.Drawing.Point(208, 100)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(17, 11)
		Me.Check2.TabIndex = 14
		Me.Check2.TabStop = False
		Me.Check2.Text = "Check2"
		Me.Check2.Visible = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(214, Byte), Integer))
		Me.Frame2.Controls.Add(Me.Command4)
		Me.Frame2.Controls.Add(Me.Command3)
		Me.Frame2.Controls.Add(Me.Command2)
		Me.Frame2.Location = New System.Drawing.Point(96, 100)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(272, 42)
		Me.Frame2.TabIndex = 6
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.Lime
		Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.Location = New System.Drawing.Point(11, 8)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(79, 25)
		Me.Command2.TabIndex = 2
		Me.Command2.Text = "&Accept"
		Me.ToolTip1.SetToolTip(Me.Command2, "Press Alt+A/M To Accept/Modify.")
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.Color.Lime
		Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.Location = New System.Drawing.Point(96, 8)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(79, 25)
		Me.Command3.TabIndex = 3
		Me.Command3.Text = "&Delete"
		Me.ToolTip1.SetToolTip(Me.Command3, "Press Alt+D To Delete.")
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.Color.Lime
		Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Command4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.Location = New System.Drawing.Point(181, 8)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(79, 25)
		Me.Command4.TabIndex = 4
		Me.Command4.Text = "&Close"
		Me.ToolTip1.SetToolTip(Me.Command4, "Press Alt+C To Close.")
		Me.Command4.UseVisualStyleBackColor = False
		'
		'dgF2
		'
		Me.dgF2.AllowUserToAddRows = False
		Me.dgF2.AllowUserToDeleteRows = False
		Me.dgF2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.dgF2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
		Me.dgF2.Location = New System.Drawing.Point(12, 150)
		Me.dgF2.Name = "dgF2"
		Me.dgF2.ReadOnly = True
		Me.dgF2.RowHeadersVisible = False
		Me.dgF2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgF2.Size = New System.Drawing.Size(356, 160)
		Me.dgF2.TabIndex = 15
		Me.dgF2.TabStop = False
		'
		'Column1
		'
		Me.Column1.HeaderText = "No"
		Me.Column1.Name = "Column1"
		Me.Column1.ReadOnly = True
		Me.Column1.Width = 60
		'
		'Column2
		'
		Me.Column2.HeaderText = "Step Name"
		Me.Column2.Name = "Column2"
		Me.Column2.ReadOnly = True
		Me.Column2.Width = 270
		'
		'SK_FrmStepmaster
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(380, 320)
		Me.Controls.Add(Me.dgF2)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "SK_FrmStepmaster"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "  Batch Manufacturing Record (Steps)"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.dgF2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
