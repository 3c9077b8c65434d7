<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pmsFrmmoneyReceipt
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
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.Panel
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents DTPicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.DTPicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1 / Text1: receipt number; Label2 / DTPicker1: date
        '
        Me.Label1.Location = New System.Drawing.Point(14, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.Text = "Receipt No."
        Me.Text1.Location = New System.Drawing.Point(120, 21)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(90, 22)
        Me.Text1.TabIndex = 0
        Me.Label2.Location = New System.Drawing.Point(230, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 17)
        Me.Label2.Text = "Date"
        Me.DTPicker1.CustomFormat = "dd/MM/yyyy"
        Me.DTPicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPicker1.Location = New System.Drawing.Point(280, 21)
        Me.DTPicker1.Name = "DTPicker1"
        Me.DTPicker1.Size = New System.Drawing.Size(130, 22)
        Me.DTPicker1.TabIndex = 1
        '
        'Label3 / Text2: received from; Label4 / Text4: amount; Label5 / Text5: remarks
        '
        Me.Label3.Location = New System.Drawing.Point(14, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.Text = "Received From"
        Me.Text2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Text2.Location = New System.Drawing.Point(120, 53)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(290, 22)
        Me.Text2.TabIndex = 2
        Me.Label4.Location = New System.Drawing.Point(14, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.Text = "Amount"
        Me.Text4.Location = New System.Drawing.Point(120, 85)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(130, 22)
        Me.Text4.TabIndex = 3
        Me.Text4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label5.Location = New System.Drawing.Point(14, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.Text = "Remarks"
        Me.Text5.Location = New System.Drawing.Point(120, 117)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(290, 22)
        Me.Text5.TabIndex = 4
        '
        'Text3: previous number (hidden)
        '
        Me.Text3.Location = New System.Drawing.Point(215, 21)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(10, 22)
        Me.Text3.TabStop = False
        Me.Text3.Visible = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.DTPicker1)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Text5)
        Me.Frame1.Location = New System.Drawing.Point(5, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(425, 152)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Money Receipt "
        '
        'Command2 / Command3 / Command4: accept, delete, close
        '
        Me.Command2.BackColor = System.Drawing.Color.Lime
        Me.Command2.Location = New System.Drawing.Point(4, 6)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(125, 30)
        Me.Command2.TabIndex = 0
        Me.Command2.Text = "&Accept"
        Me.Command2.UseVisualStyleBackColor = False
        Me.Command3.BackColor = System.Drawing.Color.Lime
        Me.Command3.Location = New System.Drawing.Point(132, 6)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(125, 30)
        Me.Command3.TabIndex = 1
        Me.Command3.Text = "&Delete"
        Me.Command3.UseVisualStyleBackColor = False
        Me.Command4.BackColor = System.Drawing.Color.Lime
        Me.Command4.CausesValidation = False
        Me.Command4.Location = New System.Drawing.Point(260, 6)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(125, 30)
        Me.Command4.TabIndex = 2
        Me.Command4.Text = "&Close"
        Me.Command4.UseVisualStyleBackColor = False
        Me.Frame2.Controls.Add(Me.Command2)
        Me.Frame2.Controls.Add(Me.Command3)
        Me.Frame2.Controls.Add(Me.Command4)
        Me.Frame2.Location = New System.Drawing.Point(24, 160)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(389, 41)
        Me.Frame2.TabIndex = 1
        '
        'pmsFrmmoneyReceipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 206)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pmsFrmmoneyReceipt"
        Me.Text = "Money Receipt"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
