<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SK_frmRqTableType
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
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.Panel
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1 / Text1: number
        '
        Me.Label1.Location = New System.Drawing.Point(14, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.Text = "No."
        Me.Text1.Location = New System.Drawing.Point(89, 21)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(80, 22)
        Me.Text1.TabIndex = 0
        '
        'Label6 / Text6: name
        '
        Me.Label6.Location = New System.Drawing.Point(14, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 17)
        Me.Label6.Text = "Name"
        Me.Text6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Text6.Location = New System.Drawing.Point(89, 50)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(343, 22)
        Me.Text6.TabIndex = 1
        '
        'Label4 / Picture1: type
        '
        Me.Label4.Location = New System.Drawing.Point(14, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 17)
        Me.Label4.Text = "Type"
        Me.Option1.Location = New System.Drawing.Point(5, 4)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(150, 18)
        Me.Option1.TabIndex = 0
        Me.Option1.Text = "Raw Material"
        Me.Option2.Location = New System.Drawing.Point(178, 4)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(157, 18)
        Me.Option2.TabIndex = 1
        Me.Option2.Text = "Pack Material"
        Me.Picture1.Controls.Add(Me.Option1)
        Me.Picture1.Controls.Add(Me.Option2)
        Me.Picture1.Location = New System.Drawing.Point(89, 79)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(344, 29)
        Me.Picture1.TabIndex = 2
        '
        'Label2 / Text2: start no; Label5 / Text4: prefix
        '
        Me.Label2.Location = New System.Drawing.Point(14, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.Text = "Start No."
        Me.Text2.Location = New System.Drawing.Point(89, 113)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(138, 22)
        Me.Text2.TabIndex = 3
        Me.Label5.Location = New System.Drawing.Point(233, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 17)
        Me.Label5.Text = "Prefix"
        Me.Text4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Text4.Location = New System.Drawing.Point(295, 113)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(138, 22)
        Me.Text4.TabIndex = 4
        '
        'Label3 / Text5 / Command7: report file
        '
        Me.Label3.Location = New System.Drawing.Point(14, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 17)
        Me.Label3.Text = "Report File"
        Me.Text5.Location = New System.Drawing.Point(89, 143)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(272, 22)
        Me.Text5.TabIndex = 5
        Me.Command7.BackColor = System.Drawing.Color.Lime
        Me.Command7.Location = New System.Drawing.Point(367, 142)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(65, 25)
        Me.Command7.TabIndex = 6
        Me.Command7.Text = "&Browse"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Text7: previous number (hidden)
        '
        Me.Text7.Location = New System.Drawing.Point(200, 21)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(28, 20)
        Me.Text7.TabStop = False
        Me.Text7.Visible = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Text7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Text6)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Picture1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Text5)
        Me.Frame1.Controls.Add(Me.Command7)
        Me.Frame1.Location = New System.Drawing.Point(5, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(440, 181)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Requisition Type "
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
        Me.Frame2.Location = New System.Drawing.Point(54, 188)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(389, 41)
        Me.Frame2.TabIndex = 1
        '
        'SK_frmRqTableType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 234)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SK_frmRqTableType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Requisition Slip Type"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
