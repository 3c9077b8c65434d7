<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SK_frmProdComposition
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
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents MSHFlexGrid1 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.MSHFlexGrid1 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid()
		Me.Frame1.SuspendLayout()
		CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.IsBalloon = True
		Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
		Me.ToolTip1.ToolTipTitle = "Product Composition"
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Text2)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Text4)
		Me.Frame1.Controls.Add(Me.Text5)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.Location = New System.Drawing.Point(8, 2)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(440, 112)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = " Product Composition "
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(10, 22)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(90, 20)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "Product No."
		'
		'Text1
		'
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Location = New System.Drawing.Point(104, 21)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(80, 22)
		Me.Text1.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.Text1, "Product No. Press F2 Or Enter For The Product List.")
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(10, 50)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(90, 20)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "Product"
		'
		'Text2
		'
		Me.Text2.BackColor = System.Drawing.SystemColors.Control
		Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text2.Location = New System.Drawing.Point(104, 49)
		Me.Text2.Name = "Text2"
		Me.Text2.ReadOnly = True
		Me.Text2.Size = New System.Drawing.Size(326, 22)
		Me.Text2.TabIndex = 1
		Me.Text2.TabStop = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(10, 78)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(90, 20)
		Me.Label4.TabIndex = 12
		Me.Label4.Text = "Composition"
		'
		'Text4
		'
		Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text4.Location = New System.Drawing.Point(104, 77)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(326, 22)
		Me.Text4.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.Text4, "Composition Name. Enter: Select And Add To The Product.")
		'
		'Text5
		'
		Me.Text5.Location = New System.Drawing.Point(400, 20)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(30, 22)
		Me.Text5.TabIndex = 13
		Me.Text5.TabStop = False
		Me.Text5.Visible = False
		'
		'MSHFlexGrid1
		'
		Me.MSHFlexGrid1.Location = New System.Drawing.Point(8, 120)
		Me.MSHFlexGrid1.Name = "MSHFlexGrid1"
		Me.MSHFlexGrid1.Size = New System.Drawing.Size(440, 220)
		Me.MSHFlexGrid1.TabIndex = 3
		Me.MSHFlexGrid1.FixedCols = 0
		Me.ToolTip1.SetToolTip(Me.MSHFlexGrid1, "Double Click Or Delete: Remove The Composition.")
		'
		'SK_frmProdComposition
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(456, 348)
		Me.Controls.Add(Me.MSHFlexGrid1)
		Me.Controls.Add(Me.Frame1)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "SK_frmProdComposition"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "  Product Composition"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
