<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sk_FrmRawProdAnalysis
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
    Public WithEvents Frame2 As System.Windows.Forms.Panel
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents DTPicker2 As System.Windows.Forms.DateTimePicker
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Analysis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Result As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Analysisno As System.Windows.Forms.DataGridViewTextBoxColumn
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DTPicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.Analysis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Result = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Analysisno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1: AR serial no (Text1), date (DTPicker1), ref no (Text3), AR no (Text4), AR date (DTPicker2), result (Text2); Text7 holds the previous number
        '
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.Text = "Serial No"
        Me.Text1.Location = New System.Drawing.Point(96, 21)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(90, 22)
        Me.Text1.TabIndex = 0
        Me.Text7.Location = New System.Drawing.Point(190, 21)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(10, 22)
        Me.Text7.TabStop = False
        Me.Text7.Visible = False
        Me.Label2.Location = New System.Drawing.Point(260, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.Text = "Date"
        Me.DTPicker1.CustomFormat = "dd/MM/yyyy"
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPicker1.Location = New System.Drawing.Point(344, 21)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(130, 22)
        Me.DTPicker1.TabIndex = 1
        Me.Label3.Location = New System.Drawing.Point(12, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.Text = "Ref. No."
        Me.Text3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Text3.Location = New System.Drawing.Point(96, 51)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(150, 22)
        Me.Text3.TabIndex = 2
        Me.Label4.Location = New System.Drawing.Point(12, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 17)
        Me.Label4.Text = "A.R. No."
        Me.Text4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Text4.Location = New System.Drawing.Point(96, 81)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(150, 22)
        Me.Text4.TabIndex = 3
        Me.Label5.Location = New System.Drawing.Point(260, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 17)
        Me.Label5.Text = "A.R. Date"
        Me.DTPicker2.CustomFormat = "dd/MM/yyyy"
        Me.DTPicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPicker2.Location = New System.Drawing.Point(344, 81)
        Me.DTPicker2.Name = "DTPicker2"
        Me.DTPicker2.Size = New System.Drawing.Size(130, 22)
        Me.DTPicker2.TabIndex = 4
        Me.Label6.Location = New System.Drawing.Point(12, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 17)
        Me.Label6.Text = "Result"
        Me.Text2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Text2.Location = New System.Drawing.Point(96, 111)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(378, 22)
        Me.Text2.TabIndex = 5
        '
        'dg: one line per raw-material analysis (name, result, analysis number hidden)
        '
        Me.Analysis.HeaderText = "Analysis"
        Me.Analysis.Name = "Analysis"
        Me.Analysis.ReadOnly = True
        Me.Analysis.Width = 220
        Me.Result.HeaderText = "Result"
        Me.Result.Name = "Result"
        Me.Result.Width = 220
        Me.Analysisno.HeaderText = "Analysisno"
        Me.Analysisno.Name = "Analysisno"
        Me.Analysisno.Visible = False
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.RowHeadersVisible = False
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Analysis, Me.Result, Me.Analysisno})
        Me.dg.Location = New System.Drawing.Point(12, 142)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(462, 180)
        Me.dg.TabIndex = 6
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Text7)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.DTPicker1)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.DTPicker2)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.dg)
        Me.Frame1.Location = New System.Drawing.Point(5, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(486, 334)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Raw Material Analysis "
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
        Me.Frame2.Location = New System.Drawing.Point(50, 342)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(389, 41)
        Me.Frame2.TabIndex = 1
        '
        'Sk_FrmRawProdAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 388)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Sk_FrmRawProdAnalysis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Raw Material Analysis Result"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
