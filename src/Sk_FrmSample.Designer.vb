<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sk_FrmSample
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txtsamplename = New System.Windows.Forms.TextBox
        Me.TxtSamNO = New System.Windows.Forms.TextBox
        Me.dg = New System.Windows.Forms.DataGridView
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Frame2 = New System.Windows.Forms.Panel
        Me.BtnAccept = New System.Windows.Forms.Button
        Me.Cmdclose = New System.Windows.Forms.Button
        Me.Cmddelete = New System.Windows.Forms.Button
        Me.btnok = New System.Windows.Forms.Button
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Check1 = New System.Windows.Forms.CheckBox
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sample No."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(107, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(254, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Sample Name."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txtsamplename
        '
        Me.Txtsamplename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtsamplename.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtsamplename.Location = New System.Drawing.Point(106, 35)
        Me.Txtsamplename.Name = "Txtsamplename"
        Me.Txtsamplename.Size = New System.Drawing.Size(257, 24)
        Me.Txtsamplename.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Txtsamplename, "Please Enter The Sample Name." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press F9 Will Focus On The Grid." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TxtSamNO
        '
        Me.TxtSamNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSamNO.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSamNO.Location = New System.Drawing.Point(3, 35)
        Me.TxtSamNO.Name = "TxtSamNO"
        Me.TxtSamNO.Size = New System.Drawing.Size(100, 24)
        Me.TxtSamNO.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.TxtSamNO, "Existing Records, Insert: New Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Down Arrow Key: Next Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Up Arrow Key: Previous Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3})
        Me.dg.Location = New System.Drawing.Point(4, 64)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.Size = New System.Drawing.Size(359, 111)
        Me.dg.TabIndex = 3
        Me.dg.TabStop = False
        '
        'Column3
        '
        Me.Column3.HeaderText = "Sample Name."
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 300
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Frame2.Controls.Add(Me.BtnAccept)
        Me.Frame2.Controls.Add(Me.Cmdclose)
        Me.Frame2.Controls.Add(Me.Cmddelete)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 181)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(357, 43)
        Me.Frame2.TabIndex = 5
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.Color.Lime
        Me.BtnAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnAccept.Location = New System.Drawing.Point(13, 9)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnAccept.Size = New System.Drawing.Size(102, 26)
        Me.BtnAccept.TabIndex = 0
        Me.BtnAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.BtnAccept, "Click Here And 'Alt+A' To Save Sample Name")
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'Cmdclose
        '
        Me.Cmdclose.BackColor = System.Drawing.Color.Lime
        Me.Cmdclose.CausesValidation = False
        Me.Cmdclose.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmdclose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cmdclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdclose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdclose.Location = New System.Drawing.Point(245, 9)
        Me.Cmdclose.Name = "Cmdclose"
        Me.Cmdclose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdclose.Size = New System.Drawing.Size(106, 26)
        Me.Cmdclose.TabIndex = 2
        Me.Cmdclose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.Cmdclose, "Click Here And 'Alt+C' To Close Sample Name")
        Me.Cmdclose.UseVisualStyleBackColor = False
        '
        'Cmddelete
        '
        Me.Cmddelete.BackColor = System.Drawing.Color.Lime
        Me.Cmddelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmddelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cmddelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmddelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmddelete.Location = New System.Drawing.Point(120, 9)
        Me.Cmddelete.Name = "Cmddelete"
        Me.Cmddelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmddelete.Size = New System.Drawing.Size(112, 26)
        Me.Cmddelete.TabIndex = 1
        Me.Cmddelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.Cmddelete, "Click Here And 'Alt+A' To Delete Sample Name")
        Me.Cmddelete.UseVisualStyleBackColor = False
        '
        'btnok
        '
        Me.btnok.BackColor = System.Drawing.Color.Lime
        Me.btnok.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnok.Location = New System.Drawing.Point(365, 9)
        Me.btnok.Name = "btnok"
        Me.btnok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnok.Size = New System.Drawing.Size(37, 49)
        Me.btnok.TabIndex = 4
        Me.btnok.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.btnok, "Press Enter And Double Click To Add  Record")
        Me.btnok.UseVisualStyleBackColor = False
        '
        'Text9
        '
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.SystemColors.Window
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.Location = New System.Drawing.Point(190, 103)
        Me.Text9.Name = "Text9"
        Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text9.Size = New System.Drawing.Size(25, 20)
        Me.Text9.TabIndex = 48
        Me.Text9.TabStop = False
        Me.Text9.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Sample Entry"
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(194, 105)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(17, 16)
        Me.Check1.TabIndex = 49
        Me.Check1.TabStop = False
        Me.Check1.Text = "Check1"
        Me.Check1.UseVisualStyleBackColor = False
        Me.Check1.Visible = False
        '
        'Sk_FrmSample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(405, 227)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.TxtSamNO)
        Me.Controls.Add(Me.Txtsamplename)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Sk_FrmSample"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sample Stage"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Txtsamplename As System.Windows.Forms.TextBox
    Public WithEvents TxtSamNO As System.Windows.Forms.TextBox
    Public WithEvents dg As System.Windows.Forms.DataGridView
    Public WithEvents Frame2 As System.Windows.Forms.Panel
    Public WithEvents Cmdclose As System.Windows.Forms.Button
    Public WithEvents Cmddelete As System.Windows.Forms.Button
    Public WithEvents BtnAccept As System.Windows.Forms.Button
    Public WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
End Class
