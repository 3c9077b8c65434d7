<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pmsFrmProdLevel1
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.image3 = New System.Windows.Forms.PictureBox()
        Me.txtPImagepath = New System.Windows.Forms.TextBox()
        Me.txtRemoveimage = New System.Windows.Forms.TextBox()
        Me.btnbrowser = New System.Windows.Forms.Button()
        Me.txtno1 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.picturebox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdesc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnaccept = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ofiledailog = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        CType(Me.image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picturebox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.image3)
        Me.GroupBox1.Controls.Add(Me.txtPImagepath)
        Me.GroupBox1.Controls.Add(Me.txtRemoveimage)
        Me.GroupBox1.Controls.Add(Me.btnbrowser)
        Me.GroupBox1.Controls.Add(Me.txtno1)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.picturebox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtdesc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtname)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, -2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(507, 212)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'image3
        '
        Me.image3.BackColor = System.Drawing.Color.White
        Me.image3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.image3.Location = New System.Drawing.Point(335, 47)
        Me.image3.Margin = New System.Windows.Forms.Padding(4)
        Me.image3.Name = "image3"
        Me.image3.Size = New System.Drawing.Size(122, 145)
        Me.image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.image3.TabIndex = 27
        Me.image3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.image3, "Diplay Product  Image.")
        '
        'txtPImagepath
        '
        Me.txtPImagepath.Location = New System.Drawing.Point(67, 182)
        Me.txtPImagepath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPImagepath.Name = "txtPImagepath"
        Me.txtPImagepath.Size = New System.Drawing.Size(162, 21)
        Me.txtPImagepath.TabIndex = 11
        Me.txtPImagepath.Visible = False
        '
        'txtRemoveimage
        '
        Me.txtRemoveimage.Location = New System.Drawing.Point(67, 146)
        Me.txtRemoveimage.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRemoveimage.Name = "txtRemoveimage"
        Me.txtRemoveimage.Size = New System.Drawing.Size(162, 21)
        Me.txtRemoveimage.TabIndex = 10
        Me.txtRemoveimage.Visible = False
        '
        'btnbrowser
        '
        Me.btnbrowser.BackColor = System.Drawing.Color.Lime
        Me.btnbrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowser.Location = New System.Drawing.Point(458, 47)
        Me.btnbrowser.Margin = New System.Windows.Forms.Padding(4)
        Me.btnbrowser.Name = "btnbrowser"
        Me.btnbrowser.Size = New System.Drawing.Size(22, 145)
        Me.btnbrowser.TabIndex = 9
        Me.btnbrowser.Text = "BROWSE"
        Me.btnbrowser.UseVisualStyleBackColor = False
        '
        'txtno1
        '
        Me.txtno1.Location = New System.Drawing.Point(255, 22)
        Me.txtno1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtno1.Name = "txtno1"
        Me.txtno1.Size = New System.Drawing.Size(49, 21)
        Me.txtno1.TabIndex = 8
        Me.txtno1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(214, 22)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'picturebox1
        '
        Me.picturebox1.BackColor = System.Drawing.Color.White
        Me.picturebox1.Location = New System.Drawing.Point(336, 47)
        Me.picturebox1.Margin = New System.Windows.Forms.Padding(4)
        Me.picturebox1.Name = "picturebox1"
        Me.picturebox1.Size = New System.Drawing.Size(144, 146)
        Me.picturebox1.TabIndex = 6
        Me.picturebox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picturebox1, "Display Product Image ")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(340, 19)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Product Image"
        '
        'txtdesc
        '
        Me.txtdesc.Location = New System.Drawing.Point(67, 99)
        Me.txtdesc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdesc.MaxLength = 255
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(235, 21)
        Me.txtdesc.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtdesc, "Enter Description.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 99)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Desc"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(67, 60)
        Me.txtname.Margin = New System.Windows.Forms.Padding(4)
        Me.txtname.MaxLength = 50
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(235, 21)
        Me.txtname.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtname, "Enter Level1 Name.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 60)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        '
        'txtno
        '
        Me.txtno.Location = New System.Drawing.Point(66, 19)
        Me.txtno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtno.MaxLength = 5
        Me.txtno.Name = "txtno"
        Me.txtno.Size = New System.Drawing.Size(116, 21)
        Me.txtno.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtno, "1.'Insert' For New Record Entry." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.'F2'For View List Of Prev. Records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.'Page Up' For Prev. 10th Records." & Global.Microsoft.VisualBasic.ChrW(13) & _
                Global.Microsoft.VisualBasic.ChrW(10) & "4.'Page Down' For Next 10th Records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5.'Key Up/Key Down For Previous/Next Records.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "No      "
        '
        'GroupBox2
        '
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.btnclose)
        Me.GroupBox2.Controls.Add(Me.btndelete)
        Me.GroupBox2.Controls.Add(Me.btnaccept)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 210)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(507, 69)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Lime
        Me.btnclose.CausesValidation = False
        Me.btnclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.Location = New System.Drawing.Point(363, 24)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(126, 37)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnclose, "Press Alt+C/R To Close.")
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.Lime
        Me.btndelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.Location = New System.Drawing.Point(196, 24)
        Me.btndelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(126, 37)
        Me.btndelete.TabIndex = 1
        Me.btndelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btndelete, "Press Alt+D To Delete.")
        Me.btndelete.UseVisualStyleBackColor = False
        '
        'btnaccept
        '
        Me.btnaccept.BackColor = System.Drawing.Color.Lime
        Me.btnaccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaccept.Location = New System.Drawing.Point(20, 22)
        Me.btnaccept.Margin = New System.Windows.Forms.Padding(4)
        Me.btnaccept.Name = "btnaccept"
        Me.btnaccept.Size = New System.Drawing.Size(126, 37)
        Me.btnaccept.TabIndex = 0
        Me.btnaccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.btnaccept, "Press Alt+A/M To Accept/Modify. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnaccept.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Prod Level1"
        '
        'pmsFrmProdLevel1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(510, 279)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "pmsFrmProdLevel1"
        Me.Text = "Prod Level1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picturebox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtno As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdesc As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picturebox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnaccept As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtno1 As System.Windows.Forms.TextBox
    Friend WithEvents btnbrowser As System.Windows.Forms.Button
    Friend WithEvents txtRemoveimage As System.Windows.Forms.TextBox
    Friend WithEvents txtPImagepath As System.Windows.Forms.TextBox
    Friend WithEvents image3 As System.Windows.Forms.PictureBox
    Friend WithEvents Ofiledailog As System.Windows.Forms.OpenFileDialog
End Class
