<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sk_FrmBMRMFGRecord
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
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.Panel
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Slno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prcd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Particulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prcdno As System.Windows.Forms.DataGridViewTextBoxColumn
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.Slno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prcd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Particulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prcdno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1: serial no (Text1), protocol name (Text2), step (Combo1); Text7 holds the previous number
        '
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.Text = "Serial No"
        Me.Text1.Location = New System.Drawing.Point(118, 21)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(90, 22)
        Me.Text1.TabIndex = 0
        Me.Text7.Location = New System.Drawing.Point(214, 21)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(10, 22)
        Me.Text7.TabStop = False
        Me.Text7.Visible = False
        Me.Label2.Location = New System.Drawing.Point(12, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.Text = "Protocol Name"
        Me.Text2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Text2.Location = New System.Drawing.Point(118, 51)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(400, 22)
        Me.Text2.TabIndex = 1
        Me.Label3.Location = New System.Drawing.Point(12, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.Text = "Step"
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(118, 81)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(250, 23)
        Me.Combo1.TabIndex = 2
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Text7)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Combo1)
        Me.Frame1.Location = New System.Drawing.Point(5, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(540, 115)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Batch Manufacturing Record "
        '
        'Frame3: line entry (Combo2 procedure, Text4 particulars, Text5 qty, Command5 adds) and the lines grid
        '
        Me.Label4.Location = New System.Drawing.Point(8, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 17)
        Me.Label4.Text = "Procedure"
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Location = New System.Drawing.Point(8, 40)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(160, 23)
        Me.Combo2.TabIndex = 0
        Me.Label5.Location = New System.Drawing.Point(172, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(220, 17)
        Me.Label5.Text = "Particulars"
        Me.Text4.Location = New System.Drawing.Point(172, 40)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(220, 22)
        Me.Text4.TabIndex = 1
        Me.Label6.Location = New System.Drawing.Point(396, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.Text = "Qty"
        Me.Text5.Location = New System.Drawing.Point(396, 40)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(70, 22)
        Me.Text5.TabIndex = 2
        Me.Command5.BackColor = System.Drawing.Color.Lime
        Me.Command5.Location = New System.Drawing.Point(470, 38)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(62, 25)
        Me.Command5.TabIndex = 3
        Me.Command5.Text = "&Ok"
        Me.Command5.UseVisualStyleBackColor = False
        Me.Slno.HeaderText = "Sl. No."
        Me.Slno.Name = "Slno"
        Me.Slno.Width = 50
        Me.Prcd.HeaderText = "Procedure"
        Me.Prcd.Name = "Prcd"
        Me.Prcd.Width = 140
        Me.Particulars.HeaderText = "Particulars"
        Me.Particulars.Name = "Particulars"
        Me.Particulars.Width = 220
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        Me.Qty.Width = 70
        Me.Prcdno.HeaderText = "Prcdno"
        Me.Prcdno.Name = "Prcdno"
        Me.Prcdno.Visible = False
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Slno, Me.Prcd, Me.Particulars, Me.Qty, Me.Prcdno})
        Me.dg.Location = New System.Drawing.Point(8, 70)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(524, 170)
        Me.dg.TabIndex = 4
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Combo2)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Text4)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Text5)
        Me.Frame3.Controls.Add(Me.Command5)
        Me.Frame3.Controls.Add(Me.dg)
        Me.Frame3.Location = New System.Drawing.Point(5, 122)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(540, 248)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = " Procedure Detail "
        '
        'Command2 / Command1 / Command3: accept, delete, close
        '
        Me.Command2.BackColor = System.Drawing.Color.Lime
        Me.Command2.Location = New System.Drawing.Point(4, 6)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(125, 30)
        Me.Command2.TabIndex = 0
        Me.Command2.Text = "&Accept"
        Me.Command2.UseVisualStyleBackColor = False
        Me.Command1.BackColor = System.Drawing.Color.Lime
        Me.Command1.Location = New System.Drawing.Point(132, 6)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(125, 30)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "&Delete"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command3.BackColor = System.Drawing.Color.Lime
        Me.Command3.CausesValidation = False
        Me.Command3.Location = New System.Drawing.Point(260, 6)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(125, 30)
        Me.Command3.TabIndex = 2
        Me.Command3.Text = "&Close"
        Me.Command3.UseVisualStyleBackColor = False
        Me.Frame2.Controls.Add(Me.Command2)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Command3)
        Me.Frame2.Location = New System.Drawing.Point(80, 374)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(389, 41)
        Me.Frame2.TabIndex = 2
        '
        'Sk_FrmBMRMFGRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 420)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Sk_FrmBMRMFGRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BMR Manufacturing Record"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
