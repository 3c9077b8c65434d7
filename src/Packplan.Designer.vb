<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Packplan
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btncustomisetabsetting = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblsaletout = New System.Windows.Forms.Label
        Me.btnclose = New System.Windows.Forms.Button
        Me.btnaccept = New System.Windows.Forms.Button
        Me.btnsettab = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblgodown = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lbltaxplan = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblbatchtoprint = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbldiscount = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblrpl = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblfreeqty = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblquantity = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblsalerate = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblmrp = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btncustomisetabsetting1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblsaletout1 = New System.Windows.Forms.Label
        Me.btnclose1 = New System.Windows.Forms.Button
        Me.btnaccept1 = New System.Windows.Forms.Button
        Me.btnsettab1 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblgodown1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lbltaxplan1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblbatchtoprint1 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lbldiscount1 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblrpl1 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblfreeqty1 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblquantity1 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblsalerate1 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblmrp1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btncustomisetabsetting)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblsaletout)
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Controls.Add(Me.btnaccept)
        Me.Panel1.Controls.Add(Me.btnsettab)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.lblgodown)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.lbltaxplan)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lblbatchtoprint)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.lbldiscount)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblrpl)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblfreeqty)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblquantity)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblsalerate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblmrp)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(5, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(424, 180)
        Me.Panel1.TabIndex = 0
        '
        'btncustomisetabsetting
        '
        Me.btncustomisetabsetting.BackColor = System.Drawing.Color.Lime
        Me.btncustomisetabsetting.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btncustomisetabsetting.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncustomisetabsetting.Location = New System.Drawing.Point(254, 37)
        Me.btncustomisetabsetting.Name = "btncustomisetabsetting"
        Me.btncustomisetabsetting.Size = New System.Drawing.Size(165, 24)
        Me.btncustomisetabsetting.TabIndex = 11
        Me.btncustomisetabsetting.Text = "Customise &Tab Settings"
        Me.btncustomisetabsetting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btncustomisetabsetting, "Click or Alt + T " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Customise Tab Settings")
        Me.btncustomisetabsetting.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Tout"
        '
        'lblsaletout
        '
        Me.lblsaletout.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblsaletout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsaletout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaletout.Location = New System.Drawing.Point(6, 90)
        Me.lblsaletout.Name = "lblsaletout"
        Me.lblsaletout.Size = New System.Drawing.Size(21, 16)
        Me.lblsaletout.TabIndex = 18
        Me.lblsaletout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Lime
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.Location = New System.Drawing.Point(342, 150)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(77, 24)
        Me.btnclose.TabIndex = 13
        Me.btnclose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnclose, "Press Enter or Click or Alt+C/R " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Close This Form.")
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'btnaccept
        '
        Me.btnaccept.BackColor = System.Drawing.Color.Lime
        Me.btnaccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnaccept.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaccept.Location = New System.Drawing.Point(150, 150)
        Me.btnaccept.Name = "btnaccept"
        Me.btnaccept.Size = New System.Drawing.Size(75, 24)
        Me.btnaccept.TabIndex = 12
        Me.btnaccept.Text = "&Accept"
        Me.ToolTip1.SetToolTip(Me.btnaccept, "Press Enter or Click or Alt+A To Accept.")
        Me.btnaccept.UseVisualStyleBackColor = False
        '
        'btnsettab
        '
        Me.btnsettab.BackColor = System.Drawing.Color.Lime
        Me.btnsettab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnsettab.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsettab.Location = New System.Drawing.Point(254, 7)
        Me.btnsettab.Name = "btnsettab"
        Me.btnsettab.Size = New System.Drawing.Size(165, 24)
        Me.btnsettab.TabIndex = 10
        Me.btnsettab.Text = "&Default Tab Settings"
        Me.btnsettab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnsettab, "Click or Alt + D " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Default Tab Settings")
        Me.btnsettab.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(186, 117)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 16)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Godown"
        '
        'lblgodown
        '
        Me.lblgodown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblgodown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblgodown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgodown.Location = New System.Drawing.Point(150, 117)
        Me.lblgodown.Name = "lblgodown"
        Me.lblgodown.Size = New System.Drawing.Size(21, 16)
        Me.lblgodown.TabIndex = 17
        Me.lblgodown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(42, 117)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 16)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Tax"
        '
        'lbltaxplan
        '
        Me.lbltaxplan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltaxplan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltaxplan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxplan.Location = New System.Drawing.Point(6, 117)
        Me.lbltaxplan.Name = "lbltaxplan"
        Me.lbltaxplan.Size = New System.Drawing.Size(21, 16)
        Me.lbltaxplan.TabIndex = 12
        Me.lbltaxplan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(185, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Batch to Print"
        '
        'lblbatchtoprint
        '
        Me.lblbatchtoprint.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblbatchtoprint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblbatchtoprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbatchtoprint.Location = New System.Drawing.Point(150, 90)
        Me.lblbatchtoprint.Name = "lblbatchtoprint"
        Me.lblbatchtoprint.Size = New System.Drawing.Size(21, 16)
        Me.lblbatchtoprint.TabIndex = 0
        Me.lblbatchtoprint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(186, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Disc %"
        '
        'lbldiscount
        '
        Me.lbldiscount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldiscount.Location = New System.Drawing.Point(150, 62)
        Me.lbldiscount.Name = "lbldiscount"
        Me.lbldiscount.Size = New System.Drawing.Size(21, 16)
        Me.lbldiscount.TabIndex = 7
        Me.lbldiscount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(42, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 16)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Rpl"
        '
        'lblrpl
        '
        Me.lblrpl.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblrpl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblrpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrpl.Location = New System.Drawing.Point(6, 62)
        Me.lblrpl.Name = "lblrpl"
        Me.lblrpl.Size = New System.Drawing.Size(21, 16)
        Me.lblrpl.TabIndex = 1
        Me.lblrpl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(186, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Free"
        '
        'lblfreeqty
        '
        Me.lblfreeqty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblfreeqty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfreeqty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfreeqty.Location = New System.Drawing.Point(150, 36)
        Me.lblfreeqty.Name = "lblfreeqty"
        Me.lblfreeqty.Size = New System.Drawing.Size(21, 16)
        Me.lblfreeqty.TabIndex = 6
        Me.lblfreeqty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(42, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Qty"
        '
        'lblquantity
        '
        Me.lblquantity.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblquantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblquantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblquantity.Location = New System.Drawing.Point(6, 36)
        Me.lblquantity.Name = "lblquantity"
        Me.lblquantity.Size = New System.Drawing.Size(21, 17)
        Me.lblquantity.TabIndex = 18
        Me.lblquantity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Rate"
        '
        'lblsalerate
        '
        Me.lblsalerate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblsalerate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsalerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsalerate.Location = New System.Drawing.Point(150, 10)
        Me.lblsalerate.Name = "lblsalerate"
        Me.lblsalerate.Size = New System.Drawing.Size(21, 16)
        Me.lblsalerate.TabIndex = 16
        Me.lblsalerate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "MRP"
        '
        'lblmrp
        '
        Me.lblmrp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblmrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmrp.ForeColor = System.Drawing.Color.Black
        Me.lblmrp.Location = New System.Drawing.Point(6, 9)
        Me.lblmrp.Name = "lblmrp"
        Me.lblmrp.Size = New System.Drawing.Size(21, 18)
        Me.lblmrp.TabIndex = 19
        Me.lblmrp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Pack Plan"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.btncustomisetabsetting1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.lblsaletout1)
        Me.Panel2.Controls.Add(Me.btnclose1)
        Me.Panel2.Controls.Add(Me.btnaccept1)
        Me.Panel2.Controls.Add(Me.btnsettab1)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.lblgodown1)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.lbltaxplan1)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.lblbatchtoprint1)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.lbldiscount1)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.lblrpl1)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.lblfreeqty1)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.lblquantity1)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.lblsalerate1)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.lblmrp1)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(5, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 180)
        Me.Panel2.TabIndex = 0
        '
        'btncustomisetabsetting1
        '
        Me.btncustomisetabsetting1.BackColor = System.Drawing.Color.Lime
        Me.btncustomisetabsetting1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btncustomisetabsetting1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncustomisetabsetting1.Location = New System.Drawing.Point(248, 37)
        Me.btncustomisetabsetting1.Name = "btncustomisetabsetting1"
        Me.btncustomisetabsetting1.Size = New System.Drawing.Size(171, 24)
        Me.btncustomisetabsetting1.TabIndex = 11
        Me.btncustomisetabsetting1.Text = "Customise &Tab Settings"
        Me.btncustomisetabsetting1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncustomisetabsetting1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Tout"
        '
        'lblsaletout1
        '
        Me.lblsaletout1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblsaletout1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsaletout1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaletout1.Location = New System.Drawing.Point(6, 90)
        Me.lblsaletout1.Name = "lblsaletout1"
        Me.lblsaletout1.Size = New System.Drawing.Size(21, 16)
        Me.lblsaletout1.TabIndex = 27
        Me.lblsaletout1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnclose1
        '
        Me.btnclose1.BackColor = System.Drawing.Color.Lime
        Me.btnclose1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnclose1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose1.Location = New System.Drawing.Point(342, 150)
        Me.btnclose1.Name = "btnclose1"
        Me.btnclose1.Size = New System.Drawing.Size(77, 24)
        Me.btnclose1.TabIndex = 13
        Me.btnclose1.Text = "&Close"
        Me.btnclose1.UseVisualStyleBackColor = False
        '
        'btnaccept1
        '
        Me.btnaccept1.BackColor = System.Drawing.Color.Lime
        Me.btnaccept1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnaccept1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaccept1.Location = New System.Drawing.Point(150, 150)
        Me.btnaccept1.Name = "btnaccept1"
        Me.btnaccept1.Size = New System.Drawing.Size(75, 24)
        Me.btnaccept1.TabIndex = 12
        Me.btnaccept1.Text = "&Accept"
        Me.btnaccept1.UseVisualStyleBackColor = False
        '
        'btnsettab1
        '
        Me.btnsettab1.BackColor = System.Drawing.Color.Lime
        Me.btnsettab1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnsettab1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsettab1.Location = New System.Drawing.Point(250, 7)
        Me.btnsettab1.Name = "btnsettab1"
        Me.btnsettab1.Size = New System.Drawing.Size(169, 24)
        Me.btnsettab1.TabIndex = 10
        Me.btnsettab1.Text = "&Default Tab Settings"
        Me.btnsettab1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsettab1.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(186, 117)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Godown"
        '
        'lblgodown1
        '
        Me.lblgodown1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblgodown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblgodown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgodown1.Location = New System.Drawing.Point(150, 117)
        Me.lblgodown1.Name = "lblgodown1"
        Me.lblgodown1.Size = New System.Drawing.Size(21, 16)
        Me.lblgodown1.TabIndex = 35
        Me.lblgodown1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(42, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Tax"
        '
        'lbltaxplan1
        '
        Me.lbltaxplan1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltaxplan1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltaxplan1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxplan1.Location = New System.Drawing.Point(6, 117)
        Me.lbltaxplan1.Name = "lbltaxplan1"
        Me.lbltaxplan1.Size = New System.Drawing.Size(21, 16)
        Me.lbltaxplan1.TabIndex = 31
        Me.lbltaxplan1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(186, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 16)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Batch to Print"
        '
        'lblbatchtoprint1
        '
        Me.lblbatchtoprint1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblbatchtoprint1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblbatchtoprint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbatchtoprint1.Location = New System.Drawing.Point(150, 90)
        Me.lblbatchtoprint1.Name = "lblbatchtoprint1"
        Me.lblbatchtoprint1.Size = New System.Drawing.Size(21, 16)
        Me.lblbatchtoprint1.TabIndex = 28
        Me.lblbatchtoprint1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(186, 62)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 16)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Disc %"
        '
        'lbldiscount1
        '
        Me.lbldiscount1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldiscount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldiscount1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldiscount1.Location = New System.Drawing.Point(150, 62)
        Me.lbldiscount1.Name = "lbldiscount1"
        Me.lbldiscount1.Size = New System.Drawing.Size(21, 16)
        Me.lbldiscount1.TabIndex = 25
        Me.lbldiscount1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(42, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 16)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Rpl"
        '
        'lblrpl1
        '
        Me.lblrpl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblrpl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblrpl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrpl1.Location = New System.Drawing.Point(6, 62)
        Me.lblrpl1.Name = "lblrpl1"
        Me.lblrpl1.Size = New System.Drawing.Size(21, 16)
        Me.lblrpl1.TabIndex = 24
        Me.lblrpl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(186, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 16)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Free"
        '
        'lblfreeqty1
        '
        Me.lblfreeqty1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblfreeqty1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfreeqty1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfreeqty1.Location = New System.Drawing.Point(150, 36)
        Me.lblfreeqty1.Name = "lblfreeqty1"
        Me.lblfreeqty1.Size = New System.Drawing.Size(21, 16)
        Me.lblfreeqty1.TabIndex = 23
        Me.lblfreeqty1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(42, 36)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(28, 16)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Qty"
        '
        'lblquantity1
        '
        Me.lblquantity1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblquantity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblquantity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblquantity1.Location = New System.Drawing.Point(6, 36)
        Me.lblquantity1.Name = "lblquantity1"
        Me.lblquantity1.Size = New System.Drawing.Size(21, 17)
        Me.lblquantity1.TabIndex = 22
        Me.lblquantity1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(186, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(37, 16)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Rate"
        '
        'lblsalerate1
        '
        Me.lblsalerate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblsalerate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsalerate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsalerate1.Location = New System.Drawing.Point(150, 10)
        Me.lblsalerate1.Name = "lblsalerate1"
        Me.lblsalerate1.Size = New System.Drawing.Size(21, 16)
        Me.lblsalerate1.TabIndex = 21
        Me.lblsalerate1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(42, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 16)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "MRP"
        '
        'lblmrp1
        '
        Me.lblmrp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmrp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblmrp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmrp1.ForeColor = System.Drawing.Color.Black
        Me.lblmrp1.Location = New System.Drawing.Point(6, 9)
        Me.lblmrp1.Name = "lblmrp1"
        Me.lblmrp1.Size = New System.Drawing.Size(21, 18)
        Me.lblmrp1.TabIndex = 20
        Me.lblmrp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(245, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(177, 17)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "( 0 ) Means Tabindex False"
        '
        'Packplan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(433, 188)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Packplan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pack Plan"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnsettab As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblgodown As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lbltaxplan As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblbatchtoprint As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbldiscount As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblrpl As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblfreeqty As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblquantity As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblsalerate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblmrp As System.Windows.Forms.Label
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnaccept As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblsaletout As System.Windows.Forms.Label
    Friend WithEvents btncustomisetabsetting As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btncustomisetabsetting1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblsaletout1 As System.Windows.Forms.Label
    Friend WithEvents btnclose1 As System.Windows.Forms.Button
    Friend WithEvents btnaccept1 As System.Windows.Forms.Button
    Friend WithEvents btnsettab1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblgodown1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbltaxplan1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblbatchtoprint1 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lbldiscount1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblrpl1 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblfreeqty1 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblquantity1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblsalerate1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblmrp1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
