<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AS_frmChequeRevieveFromBank_091011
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
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.txtFromNo = New System.Windows.Forms.TextBox()
        Me.txtToNo = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.txtno1 = New System.Windows.Forms.TextBox()
        Me.cmdReject = New System.Windows.Forms.Button()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.txtBankTag = New System.Windows.Forms.TextBox()
        Me.txtc = New System.Windows.Forms.TextBox()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Controls.Add(Me.txtBankName)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.txtRemarks)
        Me.Frame2.Controls.Add(Me.txtNo)
        Me.Frame2.Controls.Add(Me.txtFromNo)
        Me.Frame2.Controls.Add(Me.txtToNo)
        Me.Frame2.Controls.Add(Me.txtDate)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.lblPage)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(5, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(376, 161)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'txtBankName
        '
        Me.txtBankName.AcceptsReturn = True
        Me.txtBankName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBankName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBankName.Location = New System.Drawing.Point(107, 45)
        Me.txtBankName.MaxLength = 60
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBankName.Size = New System.Drawing.Size(249, 22)
        Me.txtBankName.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtBankName, "Press Enter or Duble Click " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Open List of Bank Name For Selection.")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(112, 22)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Bank Name"
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemarks.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemarks.Location = New System.Drawing.Point(107, 134)
        Me.txtRemarks.MaxLength = 80
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemarks.Size = New System.Drawing.Size(249, 22)
        Me.txtRemarks.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtRemarks, "Enter Remarks")
        '
        'txtNo
        '
        Me.txtNo.AcceptsReturn = True
        Me.txtNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNo.Location = New System.Drawing.Point(107, 14)
        Me.txtNo.MaxLength = 8
        Me.txtNo.Name = "txtNo"
        Me.txtNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNo.Size = New System.Drawing.Size(99, 22)
        Me.txtNo.TabIndex = 0
        Me.txtNo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtNo, "Press F2 To Show Previous Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Key up or Key Down To Show Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Page U" & _
                "p or Page Down To Show Record.")
        '
        'txtFromNo
        '
        Me.txtFromNo.AcceptsReturn = True
        Me.txtFromNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtFromNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFromNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFromNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFromNo.Location = New System.Drawing.Point(107, 77)
        Me.txtFromNo.MaxLength = 12
        Me.txtFromNo.Name = "txtFromNo"
        Me.txtFromNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFromNo.Size = New System.Drawing.Size(99, 22)
        Me.txtFromNo.TabIndex = 3
        Me.txtFromNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtFromNo, "From No.")
        '
        'txtToNo
        '
        Me.txtToNo.AcceptsReturn = True
        Me.txtToNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtToNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtToNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtToNo.Location = New System.Drawing.Point(265, 78)
        Me.txtToNo.MaxLength = 12
        Me.txtToNo.Name = "txtToNo"
        Me.txtToNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtToNo.Size = New System.Drawing.Size(91, 22)
        Me.txtToNo.TabIndex = 4
        Me.txtToNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtToNo, "To No")
        '
        'txtDate
        '
        Me.txtDate.AllowPromptAsInput = False
        Me.txtDate.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(264, 14)
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDate.Size = New System.Drawing.Size(92, 22)
        Me.txtDate.TabIndex = 1
        Me.txtDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtDate, "Current Date.")
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Remarks"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "S.No"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(211, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(53, 18)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "S Date"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(76, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "From No"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(211, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(62, 20)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "To No"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(94, 18)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "No Of Pages"
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.BackColor = System.Drawing.Color.Transparent
        Me.lblPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPage.Location = New System.Drawing.Point(112, 112)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPage.Size = New System.Drawing.Size(0, 16)
        Me.lblPage.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.lblPage, "Total Page count in cheque book.")
        '
        'txtno1
        '
        Me.txtno1.AcceptsReturn = True
        Me.txtno1.BackColor = System.Drawing.SystemColors.Window
        Me.txtno1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtno1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtno1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtno1.Location = New System.Drawing.Point(167, 336)
        Me.txtno1.MaxLength = 0
        Me.txtno1.Name = "txtno1"
        Me.txtno1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtno1.Size = New System.Drawing.Size(46, 20)
        Me.txtno1.TabIndex = 26
        Me.txtno1.TabStop = False
        Me.txtno1.Visible = False
        '
        'cmdReject
        '
        Me.cmdReject.BackColor = System.Drawing.Color.Lime
        Me.cmdReject.CausesValidation = False
        Me.cmdReject.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdReject.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReject.Location = New System.Drawing.Point(265, 17)
        Me.cmdReject.Name = "cmdReject"
        Me.cmdReject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReject.Size = New System.Drawing.Size(91, 26)
        Me.cmdReject.TabIndex = 2
        Me.cmdReject.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdReject, "Press Enter or Click or Alt+C/R to Close This Form.")
        Me.cmdReject.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(98, 340)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(56, 13)
        Me.Check2.TabIndex = 27
        Me.Check2.TabStop = False
        Me.Check2.UseVisualStyleBackColor = False
        Me.Check2.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame1.CausesValidation = False
        Me.Frame1.Controls.Add(Me.cmdReject)
        Me.Frame1.Controls.Add(Me.cmdDelete)
        Me.Frame1.Controls.Add(Me.cmdAccept)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 162)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(376, 52)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.Lime
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(139, 18)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(91, 26)
        Me.cmdDelete.TabIndex = 1
        Me.cmdDelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Press Enter or Click or Alt+D to Delete " & Global.Microsoft.VisualBasic.ChrW(32) & "Record.")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.Color.Lime
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(21, 18)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(91, 26)
        Me.cmdAccept.TabIndex = 0
        Me.cmdAccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.cmdAccept, "Press Enter or Click or Alt+A to Accept Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Enter or Click or Alt+M to Modify Record.")
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Cheque Receive From Bank"
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(33, 340)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(56, 13)
        Me.Check1.TabIndex = 28
        Me.Check1.TabStop = False
        Me.Check1.UseVisualStyleBackColor = False
        Me.Check1.Visible = False
        '
        'txtBankTag
        '
        Me.txtBankTag.AcceptsReturn = True
        Me.txtBankTag.BackColor = System.Drawing.SystemColors.Window
        Me.txtBankTag.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBankTag.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankTag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBankTag.Location = New System.Drawing.Point(270, 336)
        Me.txtBankTag.MaxLength = 0
        Me.txtBankTag.Name = "txtBankTag"
        Me.txtBankTag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBankTag.Size = New System.Drawing.Size(46, 20)
        Me.txtBankTag.TabIndex = 29
        Me.txtBankTag.TabStop = False
        Me.txtBankTag.Visible = False
        '
        'txtc
        '
        Me.txtc.AcceptsReturn = True
        Me.txtc.BackColor = System.Drawing.SystemColors.Window
        Me.txtc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtc.Location = New System.Drawing.Point(219, 336)
        Me.txtc.MaxLength = 0
        Me.txtc.Name = "txtc"
        Me.txtc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtc.Size = New System.Drawing.Size(46, 20)
        Me.txtc.TabIndex = 25
        Me.txtc.TabStop = False
        Me.txtc.Visible = False
        '
        'AS_frmChequeRevieveFromBank_091011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(382, 220)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txtno1)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.txtBankTag)
        Me.Controls.Add(Me.txtc)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "AS_frmChequeRevieveFromBank_091011"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cheque Receive From Bank"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtRemarks As System.Windows.Forms.TextBox
    Public WithEvents txtNo As System.Windows.Forms.TextBox
    Public WithEvents txtBankName As System.Windows.Forms.TextBox
    Public WithEvents txtFromNo As System.Windows.Forms.TextBox
    Public WithEvents txtToNo As System.Windows.Forms.TextBox
    Public WithEvents txtDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblPage As System.Windows.Forms.Label
    Public WithEvents txtno1 As System.Windows.Forms.TextBox
    Public WithEvents cmdReject As System.Windows.Forms.Button
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents txtBankTag As System.Windows.Forms.TextBox
    Public WithEvents txtc As System.Windows.Forms.TextBox
End Class
