<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pmsFrmProdLevel2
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtno1 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtlevel1No = New System.Windows.Forms.TextBox()
        Me.txtdesc = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Txtno = New System.Windows.Forms.TextBox()
        Me.txtlevel1 = New System.Windows.Forms.TextBox()
        Me.txtPImagepath = New System.Windows.Forms.TextBox()
        Me.txtRemoveimage = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnbrowser = New System.Windows.Forms.Button()
        Me.image3 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnaccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ofiledailog = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtno1)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.txtlevel1No)
        Me.Panel1.Controls.Add(Me.txtdesc)
        Me.Panel1.Controls.Add(Me.txtname)
        Me.Panel1.Controls.Add(Me.Txtno)
        Me.Panel1.Controls.Add(Me.txtlevel1)
        Me.Panel1.Controls.Add(Me.txtPImagepath)
        Me.Panel1.Controls.Add(Me.txtRemoveimage)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(6, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(435, 194)
        Me.Panel1.TabIndex = 0
        '
        'txtno1
        '
        Me.txtno1.Location = New System.Drawing.Point(429, 21)
        Me.txtno1.Name = "txtno1"
        Me.txtno1.Size = New System.Drawing.Size(21, 20)
        Me.txtno1.TabIndex = 37
        Me.txtno1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(456, 23)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 36
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'txtlevel1No
        '
        Me.txtlevel1No.Location = New System.Drawing.Point(432, 47)
        Me.txtlevel1No.Name = "txtlevel1No"
        Me.txtlevel1No.Size = New System.Drawing.Size(39, 20)
        Me.txtlevel1No.TabIndex = 34
        Me.txtlevel1No.Visible = False
        '
        'txtdesc
        '
        Me.txtdesc.Location = New System.Drawing.Point(77, 119)
        Me.txtdesc.MaxLength = 255
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(186, 20)
        Me.txtdesc.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtdesc, "Enter description.")
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(77, 43)
        Me.txtname.MaxLength = 50
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(186, 20)
        Me.txtname.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtname, "Enter Label-3 Name")
        '
        'Txtno
        '
        Me.Txtno.Location = New System.Drawing.Point(77, 8)
        Me.Txtno.MaxLength = 5
        Me.Txtno.Name = "Txtno"
        Me.Txtno.Size = New System.Drawing.Size(104, 20)
        Me.Txtno.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Txtno, "1.'INSERT' For New Record Entry." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.'F2' For View List of Prev. Records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.'PAGEUP' For Prev. 10th Record." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4.'PAGEDOWN' For Next 10th R" &
        "ecord." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5.'KEY UP/KEY DOWN For Next/Previous Records.")
        '
        'txtlevel1
        '
        Me.txtlevel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtlevel1.Location = New System.Drawing.Point(77, 81)
        Me.txtlevel1.MaxLength = 50
        Me.txtlevel1.Name = "txtlevel1"
        Me.txtlevel1.Size = New System.Drawing.Size(186, 20)
        Me.txtlevel1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtlevel1, "Please select the Level1.")
        '
        'txtPImagepath
        '
        Me.txtPImagepath.Location = New System.Drawing.Point(124, 156)
        Me.txtPImagepath.Name = "txtPImagepath"
        Me.txtPImagepath.Size = New System.Drawing.Size(75, 20)
        Me.txtPImagepath.TabIndex = 28
        Me.txtPImagepath.Visible = False
        '
        'txtRemoveimage
        '
        Me.txtRemoveimage.Location = New System.Drawing.Point(5, 156)
        Me.txtRemoveimage.Name = "txtRemoveimage"
        Me.txtRemoveimage.Size = New System.Drawing.Size(103, 20)
        Me.txtRemoveimage.TabIndex = 27
        Me.txtRemoveimage.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnbrowser)
        Me.Panel3.Controls.Add(Me.image3)
        Me.Panel3.Controls.Add(Me.Picture1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Location = New System.Drawing.Point(269, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(155, 175)
        Me.Panel3.TabIndex = 26
        '
        'btnbrowser
        '
        Me.btnbrowser.BackColor = System.Drawing.Color.Lime
        Me.btnbrowser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowser.Location = New System.Drawing.Point(-1, 149)
        Me.btnbrowser.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnbrowser.Name = "btnbrowser"
        Me.btnbrowser.Size = New System.Drawing.Size(155, 25)
        Me.btnbrowser.TabIndex = 38
        Me.btnbrowser.Text = "BROWSE"
        Me.ToolTip1.SetToolTip(Me.btnbrowser, "Press Alt+B/R To Browse/Remove.")
        Me.btnbrowser.UseVisualStyleBackColor = False
        '
        'image3
        '
        Me.image3.BackColor = System.Drawing.Color.White
        Me.image3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.image3.Location = New System.Drawing.Point(3, 19)
        Me.image3.Name = "image3"
        Me.image3.Size = New System.Drawing.Size(149, 128)
        Me.image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.image3.TabIndex = 26
        Me.image3.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Location = New System.Drawing.Point(1, 18)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(151, 129)
        Me.Picture1.TabIndex = 25
        Me.Picture1.TabStop = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(-3, -1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 19)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Product Image"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Desc"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "No"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Level1"
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.Lime
        Me.btndelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.Location = New System.Drawing.Point(153, 24)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(115, 31)
        Me.btndelete.TabIndex = 1
        Me.btndelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btndelete, "Delete Product Level2.")
        Me.btndelete.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Lime
        Me.btnclose.CausesValidation = False
        Me.btnclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.Location = New System.Drawing.Point(310, 24)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(115, 31)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnclose, "Press Alt+C/R To Close")
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'btnaccept
        '
        Me.btnaccept.BackColor = System.Drawing.Color.Lime
        Me.btnaccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaccept.Location = New System.Drawing.Point(11, 24)
        Me.btnaccept.Name = "btnaccept"
        Me.btnaccept.Size = New System.Drawing.Size(115, 31)
        Me.btnaccept.TabIndex = 0
        Me.btnaccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.btnaccept, "Press Alt+A/M  To Accept/Modify." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnaccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipTitle = "Prod Level2"
        '
        'GroupBox1
        '
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.btnaccept)
        Me.GroupBox1.Controls.Add(Me.btnclose)
        Me.GroupBox1.Controls.Add(Me.btndelete)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 204)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(435, 68)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'pmsFrmProdLevel2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(442, 273)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "pmsFrmProdLevel2"
        Me.Text = "Prod Level2"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents image3 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtlevel1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPImagepath As System.Windows.Forms.TextBox
    Friend WithEvents txtRemoveimage As System.Windows.Forms.TextBox
    Friend WithEvents txtdesc As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents txtlevel1No As System.Windows.Forms.TextBox
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnaccept As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Ofiledailog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtno1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnbrowser As System.Windows.Forms.Button
End Class
