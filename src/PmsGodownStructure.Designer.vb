<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PmsGodownStructure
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtnoofitems = New System.Windows.Forms.TextBox()
        Me.txtcindexgodown = New System.Windows.Forms.TextBox()
        Me.dgGodown = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnGodown = New System.Windows.Forms.Button()
        Me.txtGodownno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGodownName = New System.Windows.Forms.TextBox()
        Me.txtSturctureName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.BtnReject = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgGodown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtnoofitems)
        Me.GroupBox1.Controls.Add(Me.txtcindexgodown)
        Me.GroupBox1.Controls.Add(Me.dgGodown)
        Me.GroupBox1.Controls.Add(Me.BtnGodown)
        Me.GroupBox1.Controls.Add(Me.txtGodownno)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtGodownName)
        Me.GroupBox1.Controls.Add(Me.txtSturctureName)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.GroupBox1.Location = New System.Drawing.Point(1, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(421, 196)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'txtnoofitems
        '
        Me.txtnoofitems.AcceptsReturn = True
        Me.txtnoofitems.Location = New System.Drawing.Point(38, 167)
        Me.txtnoofitems.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtnoofitems.Name = "txtnoofitems"
        Me.txtnoofitems.Size = New System.Drawing.Size(46, 22)
        Me.txtnoofitems.TabIndex = 22
        Me.txtnoofitems.TabStop = False
        Me.txtnoofitems.Visible = False
        '
        'txtcindexgodown
        '
        Me.txtcindexgodown.AcceptsReturn = True
        Me.txtcindexgodown.Location = New System.Drawing.Point(389, 60)
        Me.txtcindexgodown.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtcindexgodown.Name = "txtcindexgodown"
        Me.txtcindexgodown.Size = New System.Drawing.Size(28, 22)
        Me.txtcindexgodown.TabIndex = 21
        Me.txtcindexgodown.TabStop = False
        Me.txtcindexgodown.Visible = False
        '
        'dgGodown
        '
        Me.dgGodown.AllowUserToAddRows = False
        Me.dgGodown.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgGodown.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGodown.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgGodown.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGodown.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgGodown.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgGodown.Location = New System.Drawing.Point(108, 60)
        Me.dgGodown.Name = "dgGodown"
        Me.dgGodown.RowHeadersVisible = False
        Me.dgGodown.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgGodown.Size = New System.Drawing.Size(279, 134)
        Me.dgGodown.TabIndex = 20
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
        Me.DataGridViewTextBoxColumn2.HeaderText = "Godown Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 215
        '
        'BtnGodown
        '
        Me.BtnGodown.BackColor = System.Drawing.Color.Lime
        Me.BtnGodown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnGodown.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGodown.Location = New System.Drawing.Point(387, 36)
        Me.BtnGodown.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.BtnGodown.Name = "BtnGodown"
        Me.BtnGodown.Size = New System.Drawing.Size(33, 23)
        Me.BtnGodown.TabIndex = 9
        Me.BtnGodown.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.BtnGodown, "Click On Ok Button To Add Godown name in Grid.")
        Me.BtnGodown.UseVisualStyleBackColor = False
        '
        'txtGodownno
        '
        Me.txtGodownno.AcceptsReturn = True
        Me.txtGodownno.Location = New System.Drawing.Point(56, 56)
        Me.txtGodownno.Name = "txtGodownno"
        Me.txtGodownno.Size = New System.Drawing.Size(37, 22)
        Me.txtGodownno.TabIndex = 6
        Me.txtGodownno.TabStop = False
        Me.txtGodownno.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Godown Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(4, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Structure Name"
        '
        'txtGodownName
        '
        Me.txtGodownName.AcceptsReturn = True
        Me.txtGodownName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGodownName.Location = New System.Drawing.Point(108, 35)
        Me.txtGodownName.MaxLength = 40
        Me.txtGodownName.Name = "txtGodownName"
        Me.txtGodownName.Size = New System.Drawing.Size(279, 22)
        Me.txtGodownName.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtGodownName, "Press Enter/Double click To Select The Godown Name.")
        '
        'txtSturctureName
        '
        Me.txtSturctureName.AcceptsReturn = True
        Me.txtSturctureName.Location = New System.Drawing.Point(108, 11)
        Me.txtSturctureName.MaxLength = 20
        Me.txtSturctureName.Name = "txtSturctureName"
        Me.txtSturctureName.Size = New System.Drawing.Size(279, 22)
        Me.txtSturctureName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSturctureName, "Press F2 to Show Godown Structure Records.")
        '
        'GroupBox2
        '
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Controls.Add(Me.BtnReject)
        Me.GroupBox2.Controls.Add(Me.BtnDelete)
        Me.GroupBox2.Controls.Add(Me.BtnAccept)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 190)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(422, 43)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Lime
        Me.btnClose.CausesValidation = False
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(274, 15)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(107, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Close Form.")
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.Color.Lime
        Me.BtnReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnReject.Location = New System.Drawing.Point(274, 14)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.Size = New System.Drawing.Size(107, 23)
        Me.BtnReject.TabIndex = 2
        Me.BtnReject.TabStop = False
        Me.BtnReject.Text = "&Reject"
        Me.ToolTip1.SetToolTip(Me.BtnReject, "Close Form.")
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Lime
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelete.Location = New System.Drawing.Point(156, 15)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(107, 23)
        Me.BtnDelete.TabIndex = 1
        Me.BtnDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, "Delete Godown Structure Name.")
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.Location = New System.Drawing.Point(39, 15)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(107, 23)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Accept/Modify Godown Structure Name.")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Godown Structure Master"
        '
        'PmsGodownStructure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(423, 236)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PmsGodownStructure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Godown Structure"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgGodown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtnoofitems As System.Windows.Forms.TextBox
    Public WithEvents txtcindexgodown As System.Windows.Forms.TextBox
    Public WithEvents dgGodown As System.Windows.Forms.DataGridView
    Friend WithEvents BtnGodown As System.Windows.Forms.Button
    Public WithEvents txtGodownno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGodownName As System.Windows.Forms.TextBox
    Friend WithEvents txtSturctureName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReject As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnAccept As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
