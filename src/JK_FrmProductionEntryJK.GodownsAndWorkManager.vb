' Drives the data-entry fields of a production entry form. Most fields are looked up in the
' database and picked from selection windows: three godown boxes, a work-manager party box and a
' journal-account box. It also checks the expiry and entry dates and lists the batches of an input
' product. Each lookup field follows one cycle: GotFocus saves the back colour into the shared
' Bkcolor field and highlights the box, Enter opens a list when the text has no match,
' SK_Strvalidate then checks the text against the named table and is handed the companion code
' box, and Validating cancels the focus change when there is still no match. After each lookup a
' new selection-window instance is assigned. WndProc turns validation off on close so these
' cancellations cannot block closing. Option Compare Text makes the string = and <> tests in this
' file ignore case.
Option Compare Text

Imports ADODB
Imports PMS_IEAUTO4.CLS
Imports VB = Microsoft.VisualBasic

Partial Public Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to Sk_selectionwindow as the control argument when TxtIngodown's godown list is
    ''' opened.
    ''' </summary>
    Public WithEvents BtnINProcOk As System.Windows.Forms.Button
    ''' <summary>
    ''' Passed to Sk_selectionwindow as the control argument when TxtOutgodown's godown list is
    ''' opened.
    ''' </summary>
    Public WithEvents BtnOutProdOk As System.Windows.Forms.Button
    ''' <summary>
    ''' Expiry date box; its Validating handler rejects dates before the financial-year end.
    ''' </summary>
    Public WithEvents MTxtexpdate As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' Passed as the control argument only on the work-manager double-click path; the Enter path
    ''' passes Txtproduct instead.
    ''' </summary>
    Public WithEvents RadNetRate As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Normalises the typed date first, then compares it with the year end, so the comparison
    ''' always works on the converted text.
    ''' </summary>
    Private Sub MTxtexpdate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MTxtexpdate.Validating
        On Error Resume Next

        MTxtexpdate.Text = kmdldailyconsuption.Sk_MaskDateConversion(MTxtexpdate.Text)
        Dim m1 As Date = New Date
        ' A blank mask such as "  /  /" becomes "" once the slashes are removed and trimmed, so an
        ' empty expiry date skips the range check entirely.
        If MTxtexpdate.Text.Replace("/", "").Trim <> "" Then
            ' The floor is the financial-year end ('yearto' of Mytable1000). For
            ' example, a year end on a given day in year N gives a floor on that day in year N.
            m1 = Convert.ToDateTime(Mytable1000.Fields("yearto").Value)
            ' The test is strictly "earlier than". A date equal to yearto passes, and one day
            ' before it is rejected.
            If CDate(MTxtexpdate.Text) < m1 Then
                MsgBox("                  PLEASE !!!" & Chr(13) & "Date In Range of Financial Year.")
                ' Cancelling keeps focus in the box until a valid date is typed. Closing the form
                ' still works because WndProc disables AutoValidate on WM_CLOSE.
                e.Cancel = True
                MTxtexpdate.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Whether the entry date is acceptable is decided entirely by Sk_MskDateValidate. A False
    ''' result holds focus here.
    ''' </summary>
    Private Sub MTxtdate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MTxtdate.Validating
        On Error Resume Next
        If SK_ModGlobal.Sk_MskDateValidate(MTxtdate, 1) = False Then
            e.Cancel = True
            MTxtdate.Focus()
        End If
    End Sub
#Region "Textbox8 = Consignor"
    ''' <summary>
    ''' Double-click always opens the godown list, even when the box already holds a valid name, and
    ''' passes TxtQty as the control argument.
    ''' </summary>
    Private Sub TextBox8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.DoubleClick
        On Error Resume Next

        ' The list is a single column aliased B, ordered by godown name.
        Dim sql As String = "Select GodownName As B From Godown Order By GodownName"
        ' A fresh selection form is assigned before the window is shown and again afterwards, so
        ' each lookup starts with a new instance rather than one left over from a previous lookup.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Sk_selectionwindow(TextBox8, sql, "GODOWN LIST", G_Con, TxtQty, Nothing, Nothing)
        ' Re-checks the picked text against Godown (GodownNo/GodownName), handing over TextBox9 as
        ' the companion box.
        SK_Strvalidate(TextBox8, TextBox9, "GodownNo", "GodownName", "Godown", G_Con, "")
        Sk_FrmSelection = New Sk_FrmSelectionJK
        sql = Nothing
    End Sub
    Private Sub TextBox8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        On Error Resume Next

        ' Bkcolor is one field shared by every highlighted box. This works because the box losing
        ' focus restores its colour in LostFocus before the next box's GotFocus overwrites the
        ' field.
        Bkcolor = TextBox8.BackColor
        TextBox8.BackColor = Color.Lime
    End Sub
    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        On Error Resume Next

        ' Escape jumps back to TxtInProduct before Keyb handles the key.
        If e.KeyCode = Keys.Escape Then TxtInProduct.Focus()
        Keyb(e)
    End Sub
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        On Error Resume Next

        ' Lowercase a–z is shifted down 32 code points to uppercase. For example 'g' (103) becomes
        ' 'G' (71), so the box only ever receives capitals.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = Chr(Asc(e.KeyChar) - 32)
        End If
        Dim sql As String
        ' On Enter the list opens if the box is empty or the name has no match; otherwise KeyF
        ' handles the key. VB's Or does not short-circuit, so SK_Strvalidate runs even when the
        ' text is empty.
        If Asc(e.KeyChar) = 13 Then
            If TextBox8.Text.Trim = "" Or SK_Strvalidate(TextBox8, TextBox9, "GodownNo", "GodownName", "Godown", G_Con, "") = False Then
                sql = "Select GodownName As B From Godown Order By GodownName"
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Sk_selectionwindow(TextBox8, sql, "GODOWN LIST", G_Con, TxtQty, Nothing, Nothing)

                SK_Strvalidate(TextBox8, TextBox9, "GodownNo", "GodownName", "Godown", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        ' This reset runs on every key press, not only on Enter.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        sql = Nothing
    End Sub
    Private Sub TextBox8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.LostFocus
        On Error Resume Next
        TextBox8.BackColor = Bkcolor
    End Sub
    Private Sub TextBox8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        On Error Resume Next

        ' Blanking the godown name also blanks TextBox9, so no code from an earlier pick is left
        ' behind.
        If TextBox8.Text.Trim = "" Then TextBox9.Text = ""
    End Sub
    Private Sub TextBox8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox8.Validating
        On Error Resume Next

        ' Blocks leaving the box while SK_Strvalidate reports no match in Godown.
        If SK_Strvalidate(TextBox8, TextBox9, "GodownNo", "GodownName", "Godown", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub
#End Region
#Region "Sender ="
    ''' <summary>
    ''' Same lookup cycle as TextBox8, but the companion box is TextBox6 and BtnINProcOk is passed
    ''' as the control argument.
    ''' </summary>
    Private Sub TxtIngodown_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIngodown.DoubleClick
        On Error Resume Next

        Dim sql As String = "Select GodownName As B From Godown Order By GodownName"
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Sk_selectionwindow(TxtIngodown, sql, "GODOWN LIST", G_Con, BtnINProcOk, Nothing, Nothing)
        SK_Strvalidate(TxtIngodown, TextBox6, "GodownNo", "GodownName", "Godown", G_Con, "")
        Sk_FrmSelection = New Sk_FrmSelectionJK
        sql = Nothing
    End Sub
    Private Sub TxtIngodown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIngodown.GotFocus
        On Error Resume Next

        Bkcolor = TxtIngodown.BackColor
        TxtIngodown.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' Unlike TextBox8, Escape has no special target here; every key goes straight to Keyb.
    ''' </summary>
    Private Sub TxtIngodown_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtIngodown.KeyDown
        On Error Resume Next

        Keyb(e)
    End Sub
    Private Sub TxtIngodown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIngodown.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = Chr(Asc(e.KeyChar) - 32)
        End If
        Dim sql As String
        If Asc(e.KeyChar) = 13 Then
            If TxtIngodown.Text.Trim = "" Or SK_Strvalidate(TxtIngodown, TextBox6, "GodownNo", "GodownName", "Godown", G_Con, "") = False Then
                sql = "Select GodownName As B From Godown Order By GodownName"
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Sk_selectionwindow(TxtIngodown, sql, "GODOWN LIST", G_Con, BtnINProcOk, Nothing, Nothing)

                SK_Strvalidate(TxtIngodown, TextBox6, "GodownNo", "GodownName", "Godown", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        Sk_FrmSelection = New Sk_FrmSelectionJK
        sql = Nothing
    End Sub
    Private Sub TxtIngodown_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIngodown.LostFocus
        On Error Resume Next
        TxtIngodown.BackColor = Bkcolor
    End Sub
    Private Sub TxtIngodown_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIngodown.TextChanged
        ' This handler has no On Error Resume Next, so an error while clearing TextBox6 is raised
        ' normally.
        If TxtIngodown.Text.Trim = "" Then TextBox6.Text = ""
    End Sub
    Private Sub TxtIngodown_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtIngodown.Validating
        On Error Resume Next

        If SK_Strvalidate(TxtIngodown, TextBox6, "GodownNo", "GodownName", "Godown", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub
#End Region
#Region "Receiver"
    ''' <summary>
    ''' Same lookup cycle again, with TextBox7 as the companion box and BtnOutProdOk as the control
    ''' argument.
    ''' </summary>
    Private Sub TxtOutgodown_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutgodown.DoubleClick
        On Error Resume Next

        Dim sql As String = "Select GodownName As B From Godown Order By GodownName"
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Sk_selectionwindow(TxtOutgodown, sql, "GODOWN LIST", G_Con, BtnOutProdOk, Nothing, Nothing)
        SK_Strvalidate(TxtOutgodown, TextBox7, "GodownNo", "GodownName", "Godown", G_Con, "")
        Sk_FrmSelection = New Sk_FrmSelectionJK
        sql = Nothing
    End Sub
    Private Sub TxtOutgodown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutgodown.GotFocus
        On Error Resume Next

        Bkcolor = TxtOutgodown.BackColor
        TxtOutgodown.BackColor = Color.Lime
    End Sub
    Private Sub TxtOutgodown_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOutgodown.KeyDown
        On Error Resume Next

        Keyb(e)
    End Sub
    Private Sub TxtOutgodown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutgodown.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = Chr(Asc(e.KeyChar) - 32)
        End If
        Dim sql As String
        If Asc(e.KeyChar) = 13 Then
            If TxtOutgodown.Text.Trim = "" Or SK_Strvalidate(TxtOutgodown, TextBox7, "GodownNo", "GodownName", "Godown", G_Con, "") = False Then
                sql = "Select GodownName As B From Godown Order By GodownName"
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Sk_selectionwindow(TxtOutgodown, sql, "GODOWN LIST", G_Con, BtnOutProdOk, Nothing, Nothing)

                SK_Strvalidate(TxtOutgodown, TextBox7, "GodownNo", "GodownName", "Godown", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        Sk_FrmSelection = New Sk_FrmSelectionJK
        sql = Nothing
    End Sub
    Private Sub TxtOutgodown_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutgodown.LostFocus
        On Error Resume Next
        TxtOutgodown.BackColor = Bkcolor
    End Sub
    Private Sub TxtOutgodown_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutgodown.TextChanged
        ' The test uses Text without Trim, so a name made only of spaces does not clear TextBox7,
        ' unlike the other godown boxes.
        If TxtOutgodown.Text = "" Then TextBox7.Text = ""
    End Sub
    Private Sub TxtOutgodown_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtOutgodown.Validating
        On Error Resume Next

        If SK_Strvalidate(TxtOutgodown, TextBox7, "GodownNo", "GodownName", "Godown", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Remarks box; it is highlighted the same way as the lookup boxes.
    ''' </summary>
    Private Sub TextBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        On Error Resume Next

        Bkcolor = TextBox5.BackColor
        TextBox5.BackColor = Color.Lime
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next

        Keyb(e)
        ' NMasterCall receives the key event, the form, the box, the caret position, the selection
        ' length and the strings "remarks" and "processing". A new Sk_FrmNmaster is assigned right
        ' after every key down.
        NMasterCall(e, Me, TextBox5, G_Con, TextBox5.SelectionStart, TextBox5.SelectionLength, "remarks", "processing", "")
        Sk_FrmNmaster = New Sk_FrmNmasterJK

        ' On Escape, focus goes to Accept only when a product is entered and the quantity is
        ' non-zero. For example, TxtQty "5" with a product goes to Accept, while "0" or
        ' non-numeric text (Val gives 0) goes to Reject.
        If e.KeyCode = Keys.Escape Then
            If Txtproduct.Text.Trim <> "" And Val(TxtQty.Text) <> 0 Then
                BtnAccept.Focus()
            Else : BtnReject.Focus()
            End If
        End If
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next

        ' Every key typed in the remarks box is passed to KeyF.
        KeyF(e)
    End Sub
    Private Sub TextBox5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.LostFocus
        On Error Resume Next
        TextBox5.BackColor = Bkcolor
    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
    End Sub
    ''' <summary>
    ''' Opens the multi-column picker of active parties with account type 30 and then re-checks the
    ''' picked name against Party.
    ''' </summary>
    Private Sub TxtWmanager_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtWmanager.DoubleClick
        On Error Resume Next

        ' District RIGHT JOIN (Party LEFT JOIN groupaccount) keeps every matching Party row, even
        ' one with no district or no account group. Only parties with accounttype 30 and status
        ' 'Continue' are listed, sorted by name.
        Dim sql As String = "Select Party.Pcode As Pcode,Party.Pname As Party,Party.city As City,District.Districtname As Dist, " &
        "Party.dlno As dlno,Party.Address1 As Ad1 , Party.Address2 As Ad2 ,Party.state As State ,Party.Pincode As Pin, " &
        "Party.bstno as Bstno,Party.cstno As Cstno,Party.prefby As prefby, Party.Phone1 As Ph1,Party.Phone2 As Ph2, " &
        "Party.Phone3 As Ph3,Party.faxno As fax,Party.email As Email,groupaccount.groupname As Acc , " &
        "Party.contactperson As Cperson From District Right Outer Join (Party Left Outer Join groupaccount on Party.accounttype = groupaccount.groupaccno) on Party.Partydistrict = District.Districtno  where accounttype = 30 and status ='Continue' Order By Party.Pname"
        ' The query selects 19 columns, and the names, widths and visibility flags each list 19
        ' entries in the same order. Adding or removing a selected column means changing all three
        ' lists together.
        Dim ColNames As String = "Code, Manager Name, City, District, DlNo, Address, Address, State, PINCode, BST No, CST No, Prefered By, Phone, Phone, Phone, FAX No, EMail, Account Group, Contact Person"
        Dim ColWidths As String = "800, 3000, 2500, 2500, 1500, 2000, 2000, 2500, 1500, 1500, 1500, 2500, 1500, 1500, 1500, 1500, 2500, 2000, 2500"
        Dim ColVisbility As String = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
        Sk_MultiColSelectionWindow(TxtWmanager, sql, G_Con, RadNetRate, ColNames, ColWidths, ColVisbility, 1, 0, Nothing,
             "Work Manager Details", 0, 0, "", 0, Nothing, "", "", 0, "", 0)

        ' Checks the chosen name against Party (PCode/Pname) and hands over TxtWmanagerno as the
        ' companion code box.
        SK_Strvalidate(TxtWmanager, TxtWmanagerno, "PCode", "Pname", "Party", G_Con, "")
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        sql = Nothing
        ColNames = Nothing
        ColWidths = Nothing
        ColVisbility = Nothing
    End Sub
    Private Sub TxtWmanager_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtWmanager.GotFocus
        On Error Resume Next

        Bkcolor = TxtWmanager.BackColor
        TxtWmanager.BackColor = Color.Lime
    End Sub
    Private Sub TxtWmanager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtWmanager.KeyDown
        On Error Resume Next

        ' Escape sends focus back to Txtproduct before Keyb handles the key.
        If e.KeyCode = Keys.Escape Then Txtproduct.Focus()
        Keyb(e)
    End Sub
    Private Sub TxtWmanager_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtWmanager.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        Dim sql As String
        Dim ColNames As String
        Dim ColWidths As String
        Dim ColVisbility As String
        If Asc(e.KeyChar) = 13 Then
            ' Unlike the godown boxes there is no separate empty-text test; whether the list opens
            ' depends only on the SK_Strvalidate result.
            If SK_Strvalidate(TxtWmanager, TxtWmanagerno, "PCode", "Pname", "Party", G_Con, "") = False Then
                sql = "Select Party.Pcode As Pcode,Party.Pname As Party,Party.city As City,District.Districtname As Dist, " &
             "Party.dlno As dlno,Party.Address1 As Ad1 , Party.Address2 As Ad2 ,Party.state As State ,Party.Pincode As Pin, " &
             "Party.bstno as Bstno,Party.cstno As Cstno,Party.prefby As prefby, Party.Phone1 As Ph1,Party.Phone2 As Ph2, " &
             "Party.Phone3 As Ph3,Party.faxno As fax,Party.email As Email,groupaccount.groupname As Acc , " &
             "Party.contactperson As Cperson From District Right Outer Join (Party Left Outer Join groupaccount on Party.accounttype = groupaccount.groupaccno) on Party.Partydistrict = District.Districtno  where accounttype = 30 and status ='Continue' Order By Party.Pname"
                ColNames = "Code, Manager Name, City, District, DlNo, Address, Address, State, PINCode, BST No, CST No, Prefered By, Phone, Phone, Phone, FAX No, EMail, Account Group, Contact Person"
                ColWidths = "800, 3000, 2500, 2500, 1500, 2000, 2000, 2500, 1500, 1500, 1500, 2500, 1500, 1500, 1500, 1500, 2500, 2000, 2500"
                ColVisbility = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
                ' The same picker as the double-click path, except that Txtproduct is the control
                ' argument here instead of RadNetRate.
                Sk_MultiColSelectionWindow(TxtWmanager, sql, G_Con, Txtproduct, ColNames, ColWidths, ColVisbility, 1, 0, Nothing,
                     "Work Manager Details", 0, 0, "", 0, Nothing, "", "", 0, "", 0)

                SK_Strvalidate(TxtWmanager, TxtWmanagerno, "PCode", "Pname", "Party", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        sql = Nothing
        ColNames = Nothing
        ColWidths = Nothing
        ColVisbility = Nothing
    End Sub
    Private Sub TxtWmanager_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtWmanager.LostFocus
        On Error Resume Next
        TxtWmanager.BackColor = Bkcolor
    End Sub
    Private Sub TxtWmanager_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtWmanager.TextChanged
        ' A blank manager name resets the code to "0", not "", so the companion box keeps a
        ' numeric value.
        If TxtWmanager.Text.Trim = "" Then TxtWmanagerno.Text = "0"
    End Sub
    Private Sub TxtWmanager_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtWmanager.Validating
        ' There is no On Error Resume Next here, so an error raised inside SK_Strvalidate is not
        ' suppressed in this handler.
        If SK_Strvalidate(TxtWmanager, TxtWmanagerno, "PCode", "Pname", "Party", G_Con, "") = False Then e.Cancel = True
    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The flag is set before MyBase.WndProc handles the close, so the close sequence runs with
        ' validation already off. Every other message passes through unchanged.
        If m.Msg = &H10 Then ' WM_CLOSE
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable ' Then we disable validation
            ' so the form closes
        End If
        MyBase.WndProc(m)
    End Sub
    Private Sub Txtothercost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOtherCost.TextChanged

    End Sub
    ''' <summary>
    ''' Escape jumps straight to BtnAccept. Other keys are not forwarded to Keyb here.
    ''' </summary>
    Private Sub Txtothercost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOtherCost.KeyDown
        If e.KeyCode = Keys.Escape Then
            BtnAccept.Focus()
        End If
    End Sub
    Private Sub TxtInQtyxxx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInQtyxxx.TextChanged
    End Sub
    ''' <summary>
    ''' On Enter, lists the stock batches of the input product, with column headers that include
    ''' every godown name, and copies the chosen rate into TxtInProRate.
    ''' </summary>
    Private Sub TxtInQtyxxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInQtyxxx.KeyPress
        If Asc(e.KeyChar) = 13 Then  ' CHECK FOR ENTER BUTTON PRESS 
            Dim TB1 As String = ""
            Dim coltype1 As String = "" : Dim sql2 As String = "" : Dim ss As String = ""
            ' Nothing happens unless an input product number is present in TxtInPNo1.
            If TxtInPNo1.Text.Trim <> "" Then
                sql2 = "select godownname from godown order by godownname"
                Dim Recordset = New Recordset
                Recordset.Open(sql2, G_Con, CursorTypeEnum.adOpenStatic)
                Dim tt As String = ""
                ' Builds a comma-separated list of godown names with no leading comma. For
                ' example, rows A, B and C give "A,B,C".
                While Recordset.EOF = False
                    If tt = "" Then
                        tt = Recordset.Fields("godownname").Value
                    Else
                        tt = tt & "," & Recordset.Fields("godownname").Value
                    End If
                    Recordset.MoveNext()
                End While
                Recordset.Close()
                ' The base grid has four headers with matching widths and type codes. Godown names
                ' are appended only to the headers, so with two godowns TB1 has six entries while
                ' coltype1 and ss keep four.
                TB1 = "BATCH NO,NET RATE, QTY,EXP DATE"
                coltype1 = "1500,1000,1000,2000"
                ss = "1,7,7,1"
                ' When the Godown table is empty, the header stays at the four base columns.
                If tt <> "" Then
                    TB1 = "BATCH NO,NET RATE, QTY,EXP DATE" & "," & tt
                End If
                ' Val turns the product number into a number inside the SQL. Format shows netrate
                ' with 2 to 4 decimals (12.5 becomes "12.50") and quantity with 3 to 5 decimals (2
                ' becomes "2.000").
                sql2 = "SELECT stock.batchno,Format( stock.netrate,'########0.00##') as netrate , " & _
                "Format(stock.quantity,'##0.000##') as qty ,stock.expdate " & _
                "FROM stock WHERE stock.pno1 = (" & Val(TxtInPNo1.Text) & ")"
                Dim Rate As String = ""
                ' Rate is read back after the window closes. If it is still empty, Val gives 0 and
                ' TxtInProRate shows 0.
                jk_AdittionalItemSelectionWindow1(TxtInProBatchNo, sql2, G_Con, TxtInQty, TB1, coltype1, ss, 0, 0, Nothing, "BATCH LIST", 1, 1, sql2, 0, Nothing, "", "", 0, "", 0, Rate, "", 0, "", "")
                TxtInProRate.Text = Val(Rate)
            End If
        End If
    End Sub
    Private Sub txtPrdChargeJrlAc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrdChargeJrlAc.TextChanged
    End Sub
    ''' <summary>
    ''' On Enter with no matching account, shows the active parties with account type 10 or 11 and
    ''' then saves the chosen account code under the PRODCONVWMJRLACNO key in parameter2.
    ''' </summary>
    Private Sub txtPrdChargeJrlAc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrdChargeJrlAc.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
        If Asc(e.KeyChar) = 13 Then
            Dim tb1 As String = ""
            If SK_Strvalidate(txtPrdChargeJrlAc, txtPrdChargeJrlAcNo, "PCode", "Pname", "Party", G_Con, "") = False Then
                ' Three columns are selected in this order: party name, group name, party code.
                ' The name and width lists must match this order.
                tb1 = "Select Party.pname,groupaccount.groupname,Party.pcode  From Party Left Outer Join groupaccount on Party.accounttype = groupaccount.groupaccno where accounttype in (10,11)And status ='Continue' Order By Party.Pname"
                Dim ColNames As String = ""
                Dim ColWidths As String = ""
                ColNames = "Acount Name, Account Group, Account Group"
                ColWidths = "3000, 2500, 1500"
                Dim ColVisbility As String = "1,1,1"
                Sk_MultiColSelectionWindow(txtPrdChargeJrlAc, tb1, G_Con, TxtInProduct, ColNames, ColWidths, ColVisbility, 0, 0, Nothing, "Product Conversion Journal Account", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtPrdChargeJrlAc, txtPrdChargeJrlAcNo, "PCode", "Pname", "Party", G_Con, "")

                ' The old row is deleted before the insert, so this code leaves at most one
                ' PRODCONVWMJRLACNO row. For example, code 57 stores "57", while a code of 0 or
                ' less only removes the setting.
                If Val(txtPrdChargeJrlAcNo.Text) > 0 Then
                    tb1 = "Delete from parameter2  where ucase(fieldname1)='PRODCONVWMJRLACNO'"
                    G_Con.Execute(tb1)
                    tb1 = "insert into parameter2 (fieldname1,fieldvalue1)values('PRODCONVWMJRLACNO'," & Val(txtPrdChargeJrlAcNo.Text) & ")"
                    G_Con.Execute(tb1)
                Else
                    tb1 = "Delete from parameter2  where ucase(fieldname1)='PRODCONVWMJRLACNO'"
                    G_Con.Execute(tb1)
                End If
            Else
                ' When the typed name already matches, KeyF handles the key and parameter2 is left
                ' untouched; the setting is only written after a list pick.
                KeyF(e)
            End If
        End If
        ' The multi-column selection form is replaced on every key press, whether or not a list
        ' was shown.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub
    Private Sub txtPrdChargeJrlAc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrdChargeJrlAc.Validating
        ' Blocks leaving the box while the name has no match in Party.
        If SK_Strvalidate(txtPrdChargeJrlAc, txtPrdChargeJrlAcNo, "PCode", "Pname", "Party", G_Con, "") = False Then e.Cancel = True
    End Sub
    Private Sub txtPrdChargeJrlAc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrdChargeJrlAc.KeyDown
        On Error Resume Next

        ' Escape sends focus back to Txtproduct before Keyb handles the key.
        If e.KeyCode = Keys.Escape Then Txtproduct.Focus()
        Keyb(e)
    End Sub
    Private Sub txtPrdChargeJrlAc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrdChargeJrlAc.LostFocus
        On Error Resume Next

        txtPrdChargeJrlAc.BackColor = Bkcolor
    End Sub
    Private Sub txtPrdChargeJrlAc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrdChargeJrlAc.GotFocus
        On Error Resume Next

        ' Uses the same shared Bkcolor save-and-restore as the other lookup boxes.
        Bkcolor = txtPrdChargeJrlAc.BackColor
        txtPrdChargeJrlAc.BackColor = Color.Lime
    End Sub
    Private Sub MTxtexpdate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MTxtexpdate.MaskInputRejected
    End Sub
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs jkMemoryCleaner.FlushMem once, after the form has closed.
        Dim mc As jkMemoryCleaner = New jkMemoryCleaner
        mc.FlushMem()
    End Sub
    Private Sub MTxtdate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MTxtdate.MaskInputRejected
    End Sub
End Class
