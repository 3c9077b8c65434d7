<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_FrmProdGroupTypeJK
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_FrmProdGroupTypeJK))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.txtDetailName1 = New System.Windows.Forms.TextBox
        Me.MSHFlexGrid1 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.txtDetailNo1 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Command2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDetailName2 = New System.Windows.Forms.TextBox
        Me.AxMSHFlexGrid1 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.txtDetailNo2 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.command3 = New System.Windows.Forms.Button
        Me.txtDetailName3 = New System.Windows.Forms.TextBox
        Me.AxMSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.txtDetailNo3 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BtnReject = New System.Windows.Forms.Button
        Me.BtnDelete = New System.Windows.Forms.Button
        Me.BtnAccept = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.AxMSHFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.AxMSHFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 427)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(288, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Sno"
        Me.Label4.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(482, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 12
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(461, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(442, 15)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(22, 22)
        Me.TextBox1.TabIndex = 10
        Me.TextBox1.TabStop = False
        Me.TextBox1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Command1)
        Me.GroupBox3.Controls.Add(Me.txtDetailName1)
        Me.GroupBox3.Controls.Add(Me.MSHFlexGrid1)
        Me.GroupBox3.Controls.Add(Me.txtDetailNo1)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(255, 139)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(238, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Raw Materials Group"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.Lime
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(210, 31)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(33, 23)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.Command1, "Click-Here for Group(Entry/Modify/Delete).")
        Me.Command1.UseVisualStyleBackColor = False
        '
        'txtDetailName1
        '
        Me.txtDetailName1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDetailName1.Location = New System.Drawing.Point(3, 32)
        Me.txtDetailName1.MaxLength = 40
        Me.txtDetailName1.Name = "txtDetailName1"
        Me.txtDetailName1.Size = New System.Drawing.Size(206, 22)
        Me.txtDetailName1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtDetailName1, "Enter Or Double Click:List of Group Selection.")
        '
        'MSHFlexGrid1
        '
        Me.MSHFlexGrid1.Location = New System.Drawing.Point(2, 57)
        Me.MSHFlexGrid1.Name = "MSHFlexGrid1"
        Me.MSHFlexGrid1.OcxState = CType(resources.GetObject("MSHFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid1.Size = New System.Drawing.Size(242, 79)
        Me.MSHFlexGrid1.TabIndex = 2
        '
        'txtDetailNo1
        '
        Me.txtDetailNo1.Location = New System.Drawing.Point(196, 1)
        Me.txtDetailNo1.Name = "txtDetailNo1"
        Me.txtDetailNo1.Size = New System.Drawing.Size(22, 22)
        Me.txtDetailNo1.TabIndex = 5
        Me.txtDetailNo1.TabStop = False
        Me.txtDetailNo1.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Command2)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtDetailName2)
        Me.GroupBox4.Controls.Add(Me.AxMSHFlexGrid1)
        Me.GroupBox4.Controls.Add(Me.txtDetailNo2)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 145)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(257, 142)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.Lime
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Command2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(211, 30)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(33, 23)
        Me.Command2.TabIndex = 9
        Me.Command2.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.Command2, "Click-Here for Group(Entry/Modify/Delete).")
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(236, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Pack Materials Group"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDetailName2
        '
        Me.txtDetailName2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDetailName2.Location = New System.Drawing.Point(3, 31)
        Me.txtDetailName2.MaxLength = 40
        Me.txtDetailName2.Name = "txtDetailName2"
        Me.txtDetailName2.Size = New System.Drawing.Size(206, 22)
        Me.txtDetailName2.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtDetailName2, "Enter Or Double Click:List of Group Selection.")
        '
        'AxMSHFlexGrid1
        '
        Me.AxMSHFlexGrid1.Location = New System.Drawing.Point(2, 57)
        Me.AxMSHFlexGrid1.Name = "AxMSHFlexGrid1"
        Me.AxMSHFlexGrid1.OcxState = CType(resources.GetObject("AxMSHFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSHFlexGrid1.Size = New System.Drawing.Size(242, 82)
        Me.AxMSHFlexGrid1.TabIndex = 2
        '
        'txtDetailNo2
        '
        Me.txtDetailNo2.Location = New System.Drawing.Point(199, 8)
        Me.txtDetailNo2.Name = "txtDetailNo2"
        Me.txtDetailNo2.Size = New System.Drawing.Size(22, 22)
        Me.txtDetailNo2.TabIndex = 8
        Me.txtDetailNo2.TabStop = False
        Me.txtDetailNo2.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.command3)
        Me.GroupBox5.Controls.Add(Me.txtDetailName3)
        Me.GroupBox5.Controls.Add(Me.AxMSHFlexGrid2)
        Me.GroupBox5.Controls.Add(Me.txtDetailNo3)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 285)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(256, 139)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Finished Materials Group"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'command3
        '
        Me.command3.BackColor = System.Drawing.Color.Lime
        Me.command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.command3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.command3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.command3.Location = New System.Drawing.Point(210, 30)
        Me.command3.Name = "command3"
        Me.command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.command3.Size = New System.Drawing.Size(33, 23)
        Me.command3.TabIndex = 1
        Me.command3.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.command3, "Click-Here for Group(Entry/Modify/Delete).")
        Me.command3.UseVisualStyleBackColor = False
        '
        'txtDetailName3
        '
        Me.txtDetailName3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDetailName3.Location = New System.Drawing.Point(3, 30)
        Me.txtDetailName3.MaxLength = 40
        Me.txtDetailName3.Name = "txtDetailName3"
        Me.txtDetailName3.Size = New System.Drawing.Size(205, 22)
        Me.txtDetailName3.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtDetailName3, "Enter Or Double Click:List of Group Selection.")
        '
        'AxMSHFlexGrid2
        '
        Me.AxMSHFlexGrid2.Location = New System.Drawing.Point(2, 56)
        Me.AxMSHFlexGrid2.Name = "AxMSHFlexGrid2"
        Me.AxMSHFlexGrid2.OcxState = CType(resources.GetObject("AxMSHFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSHFlexGrid2.Size = New System.Drawing.Size(242, 80)
        Me.AxMSHFlexGrid2.TabIndex = 2
        '
        'txtDetailNo3
        '
        Me.txtDetailNo3.Location = New System.Drawing.Point(201, 10)
        Me.txtDetailNo3.Name = "txtDetailNo3"
        Me.txtDetailNo3.Size = New System.Drawing.Size(22, 22)
        Me.txtDetailNo3.TabIndex = 9
        Me.txtDetailNo3.TabStop = False
        Me.txtDetailNo3.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.BtnReject)
        Me.GroupBox2.Controls.Add(Me.BtnDelete)
        Me.GroupBox2.Controls.Add(Me.BtnAccept)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 424)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(273, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.Color.Lime
        Me.BtnReject.CausesValidation = False
        Me.BtnReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnReject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReject.Location = New System.Drawing.Point(181, 21)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.Size = New System.Drawing.Size(81, 23)
        Me.BtnReject.TabIndex = 2
        Me.BtnReject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.BtnReject, "Press Alt+R/C To Close Product Group Type.")
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Lime
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelete.Location = New System.Drawing.Point(94, 21)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(81, 23)
        Me.BtnDelete.TabIndex = 1
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Press Alt+D To Delete Product Group Type.")
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.Location = New System.Drawing.Point(6, 21)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(81, 23)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Press Alt+A To Save Product Group Type.")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'JK_FrmProdGroupTypeJK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(286, 481)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "JK_FrmProdGroupTypeJK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prod Group Type"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.MSHFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.AxMSHFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.AxMSHFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReject As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnAccept As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents MSHFlexGrid1 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents AxMSHFlexGrid1 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Public WithEvents command3 As System.Windows.Forms.Button
    Public WithEvents AxMSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtDetailName1 As System.Windows.Forms.TextBox
    Public WithEvents txtDetailName2 As System.Windows.Forms.TextBox
    Public WithEvents txtDetailName3 As System.Windows.Forms.TextBox
    Public WithEvents txtDetailNo1 As System.Windows.Forms.TextBox
    Public WithEvents txtDetailNo3 As System.Windows.Forms.TextBox
    Public WithEvents txtDetailNo2 As System.Windows.Forms.TextBox
End Class
