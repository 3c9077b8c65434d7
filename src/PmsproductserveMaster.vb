' Maintains the ProductServe table through one WinForms form: a number box picks a record, text
' boxes hold its name, rate, PRODPACK code, tax plan, ITC and GST category, and a grid lists rows
' whose trimmed name is not null. Any change to txtSno.Text reloads the fields through
' rKGetPrevProductServeNo. That reload also switches BtnAccept between "&Accept" and "&Modify" and
' enables BtnDelete only for stored rows. rKAcceptProductServeNo and rKDeleteProductServeNo write
' through the shared G_Con ADO connection and then rebuild the grid. Option Compare Text makes
' every = and <> string test in the file ignore case, and most procedures run under On Error
' Resume Next, so a failing statement is skipped and the rest still runs.
Option Compare Text
Public Class PmsproductserveMaster
    ''' <summary>
    ''' Shared by all the highlighted boxes: each GotFocus stores its box's colour here before
    ''' painting it Lime, and that box's LostFocus puts it back. It therefore relies on one box
    ''' losing focus before another gains it; Nothing means no colour has been saved yet.
    ''' </summary>
    Dim BkColor
    Private Sub PmsproductserveMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' The number check runs only when SK_UnloadForm returns True; otherwise e.Cancel keeps the
        ' form open. In both cases BkColor is cleared and a collection is forced.
        If SK_UnloadForm(CheckBox1, "Reject ???") = True Then
            Call SK_CheckMultiStrSno(txtSno, Textbox1, "ITEMNO", " ", "ProductServe", G_Con)
        Else
            e.Cancel = True
        End If
        BkColor = Nothing
        GC.Collect()
    End Sub
    Private Sub PmsproductserveMaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Assigning the proposed number raises txtSno_TextChanged, which loads any stored row for
        ' it and sets the button captions.
        txtSno.Text = SK_NewMultiIntSNo("ITEMNO", "ProductServe", G_Con, "", "")
        ' Keeps the number box out of the tab order until txtSname_Enter puts it back.
        txtSno.TabStop = False
        ' Lets focus move to Reject without running txtSno_Validating, which would otherwise
        ' cancel while the number is refused, so the form can always be left.
        BtnReject.CausesValidation = False
        ' Delete stays off until rKGetPrevProductServeNo finds a stored row for the number.
        BtnDelete.Enabled = False
        Call rKproductServeGrid()
    End Sub
    Private Sub txtSname_Enter(sender As Object, e As System.EventArgs) Handles txtSname.Enter
        On Error Resume Next
        If txtSno.TabStop = False Then
            txtSno.TabStop = True
        End If
    End Sub
    Private Sub txtSname_GotFocus(sender As Object, e As System.EventArgs) Handles txtSname.GotFocus
        On Error Resume Next
        txtSname.SelectAll()
        ' Saved so txtSname_LostFocus can restore it.
        BkColor = txtSname.BackColor
        txtSname.BackColor = Color.Lime
    End Sub
    Private Sub txtSname_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSname.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F2 Then
            ' F2 jumps to the first grid cell; with an empty grid the Item call fails, and On
            ' Error Resume Next lets focus still move to the grid.
            dg.CurrentCell = dg.Item(0, 0)
            dg.Focus()
        End If
        Call Keyb(e)
        ' After Keyb, PageDown (Keys.Next) goes to Accept, or to Reject when no name is typed,
        ' because rKAcceptProductServeNo refuses a blank name.
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub
    Private Sub txtSname_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSname.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are a to z, so lowercase ASCII letters are uppercased before KeyF sees
        ' them; all other characters pass unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        Call KeyF(e)
    End Sub
    Private Sub txtSname_LostFocus(sender As Object, e As System.EventArgs) Handles txtSname.LostFocus
        On Error Resume Next
        ' Falls back to an empty Color when nothing was saved, for example when LostFocus fires
        ' without an earlier GotFocus.
        txtSname.BackColor = IIf(IsNothing(BkColor), New Color, BkColor)
    End Sub
    Private Sub txtSname_TextChanged(sender As Object, e As System.EventArgs) Handles txtSname.TextChanged

    End Sub
    Private Sub txtHsnNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtHsnNo.GotFocus
        On Error Resume Next
        txtHsnNo.SelectAll()
        BkColor = txtHsnNo.BackColor
        txtHsnNo.BackColor = Color.Lime
    End Sub
    Private Sub txtHsnNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtHsnNo.KeyDown
        On Error Resume Next
        Call Keyb(e)
        If e.KeyCode = Keys.Next Then
            ' Tests the name box rather than this one, since the name is the field the save
            ' insists on.
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If

        End If
    End Sub
    Private Sub txtHsnNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtHsnNo.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        Call KeyF(e)
    End Sub
    Private Sub txtHsnNo_LostFocus(sender As Object, e As System.EventArgs) Handles txtHsnNo.LostFocus
        On Error Resume Next
        txtHsnNo.BackColor = IIf(IsNothing(BkColor), New Color, BkColor)
    End Sub
    Private Sub txtHsnNo_TextChanged(sender As Object, e As System.EventArgs) Handles txtHsnNo.TextChanged
    End Sub
    Private Sub txtHsnNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtHsnNo.Validating
        On Error Resume Next
    End Sub
    Private Sub BtnReject_Click(sender As Object, e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        Call Me.Close()
    End Sub
    Private Sub BtnAccept_Click(sender As Object, e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        Call rKAcceptProductServeNo()
    End Sub
    Private Sub txtSno_GotFocus(sender As Object, e As System.EventArgs) Handles txtSno.GotFocus
        On Error Resume Next
        txtSno.SelectAll()
        BkColor = txtSno.BackColor
        txtSno.BackColor = Color.Lime
    End Sub
    Private Sub txtSno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyDown
        On Error Resume Next
        Dim MyUsers As String
        MyUsers = ""
        If e.KeyCode = Keys.Escape Then
            ' MyUsers is filled during the check and shown in the message; on False, focus stays
            ' in the number box and nothing is saved.
            If Sk_MultiIntNoCreatable(txtSno, "ITEMNO", " ", "ProductServe", G_Con, MyUsers) = False Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & MyUsers & " ???", MsgBoxStyle.Information) : txtSno.Focus()
            Else
                If SK_SavemultiIntSno(txtSno, "ITEMNO", "ProductServe", G_Con) = True Then
                    ' CheckBox1 acts as a one-shot flag: when ticked, the row is reloaded once and
                    ' the tick is cleared.
                    If CheckBox1.Checked = True Then
                        Call rKGetPrevProductServeNo()
                        CheckBox1.Checked = False
                    End If
                    BtnAccept.Focus()
                End If
            End If
            ' Runs after either branch, so a blank name sends focus to Reject even when Accept was
            ' just focused.
            If txtSname.Text = "" Then
                BtnReject.Focus()
            End If
        End If
        If e.KeyCode = Keys.F2 Then
            dg.Focus()
        End If
        MyUsers = Nothing
    End Sub
    Private Sub txtSno_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSno.KeyPress
        On Error Resume Next
        Call KeyF(e)
        Call SK_SerialNoValidate(e, CheckBox1)
        Call KeyValidate(e)
    End Sub
    Private Sub txtSno_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyUp
        On Error Resume Next
        Call JK_PrevMultiIntSno(e.KeyCode, txtSno, "ITEMNO", "", "ProductServe", G_Con, Date.MinValue, "", 0)
    End Sub
    Private Sub txtSno_LostFocus(sender As Object, e As System.EventArgs) Handles txtSno.LostFocus
        On Error Resume Next
        txtSno.BackColor = IIf(IsNothing(BkColor), New Color, BkColor)
    End Sub
    Private Sub txtSno_TextChanged(sender As Object, e As System.EventArgs) Handles txtSno.TextChanged
        On Error Resume Next
        ' Runs on every change, whether typed or assigned from code in Load, the save, the delete
        ' or the grid edit. Each new number therefore reloads the fields at once.
        Call SK_CheckMultiStrSno(txtSno, Textbox1, "ITEMNO", "ITEMNAME", "ProductServe", G_Con)
        Call SK_SavemultiIntSno(txtSno, "ITEMNO", "ProductServe", G_Con)
        Call rKGetPrevProductServeNo()
    End Sub
    Private Sub txtSno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtSno.Validating
        On Error Resume Next
        Dim MyUsers As String
        MyUsers = ""
        ' Cancelling keeps focus in the number box; Reject is still reachable because it does not
        ' cause validation.
        If Sk_MultiIntNoCreatable(txtSno, "ITEMNO", "", "ProductServe", G_Con, MyUsers) = False Then
            MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & MyUsers & " ???", MsgBoxStyle.Information) : e.Cancel = True
        Else
            If SK_SavemultiIntSno(txtSno, "ITEMNO", "ProductServe", G_Con) = False Then
                e.Cancel = True
            Else
                If CheckBox1.Checked = True Then
                    Call rKGetPrevProductServeNo()
                    CheckBox1.Checked = False
                End If
            End If
        End If
        MyUsers = Nothing
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        Call rKDeleteProductServeNo()
    End Sub
    Private Sub BtnAccept_Enter(sender As Object, e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        ' Red marks the focused button; its Leave handler restores the colour.
        BtnAccept.BackColor = Color.Red
    End Sub
    Private Sub BtnAccept_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape from any of the three buttons returns to the number box.
            txtSno.Focus()
        End If
    End Sub
    Private Sub BtnAccept_Leave(sender As Object, e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        ' The same OLE colour value is restored on leaving each of the three buttons.
        BtnAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnDelete_Enter(sender As Object, e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = Color.Red
    End Sub
    Private Sub BtnDelete_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub
    Private Sub BtnDelete_Leave(sender As Object, e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnReject_Enter(sender As Object, e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = Color.Red
    End Sub
    Private Sub BtnReject_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub
    Private Sub BtnReject_Leave(sender As Object, e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub txtRate_GotFocus(sender As Object, e As System.EventArgs) Handles txtRate.GotFocus
        On Error Resume Next
        txtRate.SelectAll()
        BkColor = txtRate.BackColor
        txtRate.BackColor = Color.Lime
    End Sub
    Private Sub txtRate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown
        On Error Resume Next
        Call Keyb(e)
        If e.KeyCode = Keys.Next Then
            If Trim(txtSname.Text) = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If

        End If
    End Sub
    Private Sub txtRate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        On Error Resume Next
        Call KeyValidate(e)
        Call KeyF(e)
    End Sub
    Private Sub txtRate_LostFocus(sender As Object, e As System.EventArgs) Handles txtRate.LostFocus
        On Error Resume Next
        txtRate.BackColor = IIf(IsNothing(BkColor), New Color, BkColor)
        ' Formats with at least two and at most four decimals: "5" becomes 5.00, "3.14159" becomes
        ' 3.1416, and non-numeric text gives 0.00 through Val.
        txtRate.Text = Format(Val(txtRate.Text), "########0.00##")
    End Sub
    ''' <summary>
    ''' Checks, in order, that the number is not blank, not the text "0", the name is not blank, the
    ''' name is at most 60 characters and the name is unused (SK_DplRecord gets the number and the
    ''' trimmed name). The first failure shows a message, focuses the box and exits before any
    ''' database work. Otherwise it opens the row for the number, adds one if none exists, writes
    ''' every field and commits.
    ''' </summary>
    Sub rKAcceptProductServeNo()
        On Error Resume Next
        Dim SqlStr As String, RsRec As ADODB.Recordset, RecCount As Integer, tstr As String
        SqlStr = "" : RecCount = 0
        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter ProductServe No. !!!", MsgBoxStyle.Information) : txtSno.Focus() : Exit Sub
        End If
        If txtSno.Text.Trim = "0" Then
            MsgBox("ProductServe No. Cannot Be Zero ???", MsgBoxStyle.Information) : txtSno.Focus() : Exit Sub
        End If
        If txtSname.Text.Trim = "" Then
            MsgBox("Please Enter The ProductServe Name ???", MsgBoxStyle.Information) : txtSname.Focus() : Exit Sub
        End If
        ' Length is taken before trimming, so 58 letters plus three trailing spaces count as 61
        ' and are refused.
        If txtSname.Text.Length > 60 Then
            MsgBox("ProductServe Name Cannot Be More Than 60 Characters ???", MsgBoxStyle.Information) : txtSname.Focus() : Exit Sub
        End If
        If SK_DplRecord("ITEMNO", "ITEMNAME", "ProductServe", txtSno.Text, txtSname.Text.Trim, G_Con) = True Then
            MsgBox("Duplicate ProductServe Name Not Allowed ???", MsgBoxStyle.Information) : txtSname.Focus() : Exit Sub
        End If

        RsRec = New ADODB.Recordset

        ' Val makes the key numeric, for example "12" gives 12, so ITEMNO is compared as a number.
        SqlStr = "Select * from ProductServe where ITEMNO = " & Val(txtSno.Text) & "" : SqlStr = SqlStr & ""
        ' Cursor type 3 (static) makes RecordCount available at once; 0 means the number is new,
        ' and RecCount then chooses both AddNew and the commit call.
        RsRec.Open(SqlStr, G_Con, 3, 2) : RecCount = RsRec.RecordCount
        If RecCount = 0 Then
            RsRec.AddNew()
        End If
        If RecCount = 0 Then
            ' ITEMNO is written only for a new row, so an existing key is never rewritten here.
            RsRec.Fields("ITEMNO").Value = Trim(txtSno.Text)
        End If
        If txtSname.Text.Trim <> "" Then
            RsRec.Fields("ITEMNAME").Value = txtSname.Text.Trim & ""
        End If
        RsRec.Fields("RATE").Value = txtRate.Text.Trim
        RsRec.Fields("PRODPACK").Value = txtHsnNo.Text.Trim
        RsRec.Fields("TAXPLAN").Value = txttaxplanName.Text.Trim
        ' ITEMNO ELIGIBLE is not the rule here: ITC ELIGIBLE gives 1, ITC NOT ELIGIBLE gives 2,
        ' and anything else, blank included, gives 1. rKGetPrevProductServeNo maps 1 and 2 back to
        ' the same texts.
        tstr = txtItc.Text.Trim.ToUpper
        If tstr = "ITC ELIGIBLE".ToUpper Then
            RsRec.Fields("ITC").Value = 1
        Else
            If tstr = "ITC NOT ELIGIBLE".ToUpper Then
                RsRec.Fields("ITC").Value = 2
            Else
                RsRec.Fields("ITC").Value = 1
            End If
        End If

        ' GST APPLICABLE gives 1, NIL RATED 2, EXEMPTED 3, NON GST 4 and ZERO RATED 5; unknown or
        ' blank text falls back to 1. For example, "exempted" gives 3 because the text is
        ' uppercased and compared without case.
        tstr = txtpcat.Text.Trim.ToUpper
        If tstr = "GST APPLICABLE".ToUpper Then
            RsRec.Fields("GSTPRODCATEGORY").Value = 1
        Else
            If tstr = "NIL RATED".ToUpper Then
                RsRec.Fields("GSTPRODCATEGORY").Value = 2
            Else
                If tstr = "EXEMPTED".ToUpper Then
                    RsRec.Fields("GSTPRODCATEGORY").Value = 3
                Else
                    If tstr = "NON GST".ToUpper Then
                        RsRec.Fields("GSTPRODCATEGORY").Value = 4
                    Else
                        If tstr = "ZERO RATED".ToUpper Then
                            RsRec.Fields("GSTPRODCATEGORY").Value = 5
                        Else
                            RsRec.Fields("GSTPRODCATEGORY").Value = 1
                        End If

                    End If

                End If
            End If

        End If
        ' A new row is committed with Update; an existing one with UpdateBatch(1), which affects
        ' only the current record.
        If RecCount = 0 Then
            RsRec.Update()
        Else
            RsRec.UpdateBatch(1)
        End If
        If RecCount = 0 Then
            RsRec.Update()
        Else
            RsRec.UpdateBatch(1)
        End If
        If IsNothing(RsRec) = False Then RsRec.Close()
        P_MasterStr = txtSname.Text.Trim
        Call rKproductServeGrid()
        ' The caption comes from rKGetPrevProductServeNo. "&Accept" means a new row was just
        ' added, so the next free number is proposed (its TextChanged clears the fields) and entry
        ' continues at the name; after a modify, focus returns to the number.
        If BtnAccept.Text = "&Accept" Then
            txtSno.Text = SK_NewMultiIntSNo("ITEMNO", "ProductServe", G_Con, "", "")
            txtSname.Focus()
        Else
            txtSno.Focus()
        End If
        SqlStr = Nothing : RecCount = Nothing
        RsRec = Nothing
    End Sub
    ''' <summary>
    ''' Deletes the row matching the number box and rebuilds the grid. It then reloads the form for
    ''' the same number, which now finds nothing, so the caption returns to "&amp;Accept" and Delete
    ''' is disabled.
    ''' </summary>
    Sub rKDeleteProductServeNo()
        On Error Resume Next
        Dim SqlStr As String, RsRec As ADODB.Recordset, RecCount As Integer
        Dim ledgn As Integer
        SqlStr = "" : RecCount = 0
        RsRec = New ADODB.Recordset
        SqlStr = "Select * from ProductServe where val(ITEMNO) = " & Val(txtSno.Text) & ""
        RsRec.Open(SqlStr, G_Con, 3, 2) : RecCount = RsRec.RecordCount
        If RecCount > 0 Then
            ' Delete(1) removes only the current row; with no match nothing is deleted, but the
            ' refresh and reload below still run.
            RsRec.Delete(1)
        End If
        If IsNothing(RsRec) = False Then RsRec.Close()
        rKproductServeGrid()
        ledgn = CInt(txtSno.Text)
        ' Blanking first makes the next assignment a real text change, so TextChanged fires for
        ' the unchanged number and the form reflects the deletion.
        txtSno.Text = ""
        txtSno.Text = CStr(ledgn)
        txtSname.Focus()
        ledgn = 0 : SqlStr = Nothing : RecCount = Nothing
        RsRec = Nothing
    End Sub
    ''' <summary>
    ''' Clears the editable boxes, then looks up the current number. A hit fills them, enables
    ''' Delete and captions Accept "&amp;Modify". A miss leaves them blank, disables Delete and
    ''' restores "&amp;Accept", the caption rKAcceptProductServeNo reads after saving.
    ''' </summary>
    Sub rKGetPrevProductServeNo()
        On Error Resume Next
        Dim QryRecSet As ADODB.Recordset, SqlStr As String, RecCount As Integer
        Dim ledn As Integer
        SqlStr = "" : RecCount = 0
        txtSname.Text = ""
        txtRate.Text = ""
        txtHsnNo.Text = ""
        txttaxplanName.Text = ""
        txtItc.Text = ""
        QryRecSet = New ADODB.Recordset
        SqlStr = "Select * from ProductServe where ITEMNO = " & Val(txtSno.Text) & ""
        QryRecSet.Open(SqlStr, G_Con, 3, 2) : RecCount = QryRecSet.RecordCount
        If RecCount > 0 Then
            BtnDelete.Enabled = True : BtnAccept.Text = "&Modify"

            If IsDBNull(QryRecSet.Fields("ITEMNAME").Value) = False Then
                txtSname.Text = QryRecSet.Fields("ITEMNAME").Value
            Else
                txtSname.Text = ""
            End If

            ' Uses the same pattern as txtRate_LostFocus, so a stored 12.5 shows as 12.50.
            txtRate.Text = Format(QryRecSet.Fields("RATE").Value, "########0.00##")
            If IsDBNull(QryRecSet.Fields("PRODPACK").Value) = False Then
                txtHsnNo.Text = QryRecSet.Fields("PRODPACK").Value
            Else
                txtHsnNo.Text = ""
            End If
            If IsDBNull(QryRecSet.Fields("TAXPLAN").Value) = False Then
                txttaxplanName.Text = QryRecSet.Fields("TAXPLAN").Value
            Else
                txttaxplanName.Text = ""
            End If
            ' Codes other than 1 and 2 leave the box blank, which makes txtItc_Validating offer
            ' the list again.
            If QryRecSet.Fields("ITC").Value = 1 Then
                txtItc.Text = "ITC ELIGIBLE"
            Else
                If QryRecSet.Fields("ITC").Value = 2 Then
                    txtItc.Text = "ITC NOT ELIGIBLE"
                Else
                    txtItc.Text = ""
                End If

            End If
            ' A NULL category becomes 0; like any code outside 1 to 5 it shows as GST APPLICABLE,
            ' matching the save side's default of 1.
            ledn = IIf(IsDBNull(QryRecSet.Fields("GSTPRODCATEGORY").Value) = True, 0, QryRecSet.Fields("GSTPRODCATEGORY").Value)
            If ledn = 1 Then
                txtpcat.Text = "GST APPLICABLE"
            Else
                If ledn = 2 Then
                    txtpcat.Text = "NIL RATED"
                Else
                    If ledn = 3 Then
                        txtpcat.Text = "EXEMPTED"
                    Else
                        If ledn = 4 Then
                            txtpcat.Text = "NON GST"
                        Else
                            If ledn = 5 Then
                                txtpcat.Text = "ZERO RATED"
                            Else
                                txtpcat.Text = "GST APPLICABLE"
                            End If

                        End If

                    End If
                End If

            End If
            ledn = 0
        Else
            BtnDelete.Enabled = False : BtnAccept.Text = "&Accept"
        End If
        If IsNothing(QryRecSet) = False Then QryRecSet.Close()
        SqlStr = Nothing : RecCount = Nothing
        QryRecSet = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds the grid sorted by ITEMNAME. Columns 0 to 4 hold ITEMNO, ITEMNAME, RATE, PRODPACK
    ''' and TAXPLAN, the order rKEditUnitNameRecordGrid reads them back in.
    ''' </summary>
    Sub rKproductServeGrid()
        On Error Resume Next
        Dim SqlStr As String, RsRec As ADODB.Recordset, RecCount, LedN As Integer
        ' The grid is unbound before Rows.Clear because DataGridView only accepts Rows.Add when no
        ' DataSource is set.
        dg.DataSource = Nothing : dg.Rows.Clear() : LedN = 0
        SqlStr = "" : RecCount = 0
        RsRec = New ADODB.Recordset
        SqlStr = "Select ITEMNO ,ITEMNAME,RATE,PRODPACK,TAXPLAN from ProductServe where ltrim(rtrim(ITEMNAME)) is not null order By ITEMNAME"
        RsRec.Open(SqlStr, G_Con, 3, 2) : RecCount = RsRec.RecordCount
        If RecCount > 0 Then
            Do While RsRec.EOF = False
                dg.Rows.Add()
                ' Index of the row just added: 0 after the first Add, 1 after the second.
                LedN = dg.RowCount - 1

                dg.Item(0, LedN).Value = RsRec.Fields("ITEMNO").Value
                ' NULL name, PRODPACK and TAXPLAN values are shown as empty strings; RATE is
                ' copied as it comes.
                If IsDBNull(RsRec.Fields("ITEMNAME").Value) = False Then
                    dg.Item(1, LedN).Value = RsRec.Fields("ITEMNAME").Value
                Else
                    dg.Item(1, LedN).Value = ""
                End If
                dg.Item(2, LedN).Value = RsRec.Fields("RATE").Value
                If IsDBNull(RsRec.Fields("PRODPACK").Value) = False Then
                    dg.Item(3, LedN).Value = RsRec.Fields("PRODPACK").Value
                Else
                    dg.Item(3, LedN).Value = ""
                End If
                If IsDBNull(RsRec.Fields("TAXPLAN").Value) = False Then
                    dg.Item(4, LedN).Value = RsRec.Fields("TAXPLAN").Value
                Else
                    dg.Item(4, LedN).Value = ""
                End If
                RsRec.MoveNext()
                If RsRec.EOF Then Exit Do
                LedN = 0
            Loop
        End If
        If IsNothing(RsRec) = False Then RsRec.Close()
        RecCount = 0 : SqlStr = Nothing
        RsRec = Nothing
    End Sub
    Private Sub txttaxplanName_DoubleClick(sender As Object, e As System.EventArgs) Handles txttaxplanName.DoubleClick
        On Error Resume Next
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim Sqlstring As String
        Sqlstring = "Select distinct taxname As B From taxplan Order By taxname"
        Call Sk_Selectionwindow(txttaxplanName, Sqlstring, "TAX NAME LIST", G_Con, txtpcat, Nothing, Nothing)
        ' Runs the same SK_Strvalidate check on the picked name, with txttaxplanno and the taxplan
        ' columns, that txttaxplanName_Validating uses to decide whether to cancel.
        Call SK_Strvalidate(txttaxplanName, txttaxplanno, "applicablefor", "taxname", "taxplan", G_Con, "")
        Sqlstring = Nothing
    End Sub
    Private Sub txttaxplanName_GotFocus(sender As Object, e As System.EventArgs) Handles txttaxplanName.GotFocus
        On Error Resume Next
        txttaxplanName.SelectAll()
        BkColor = txttaxplanName.BackColor
        txttaxplanName.BackColor = Color.Lime
    End Sub
    Private Sub txttaxplanName_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txttaxplanName.KeyDown
        On Error Resume Next
        Call Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub
    Private Sub txttaxplanName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txttaxplanName.KeyPress
        On Error Resume Next
        Dim SqlStr As String
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper

        If Asc(e.KeyChar) = 13 Then
            ' Or evaluates both sides, so SK_Strvalidate runs even for a blank box. A blank or
            ' failing name opens the list instead of moving on; only a passing name reaches KeyF.
            If txttaxplanName.Text.Trim = "" Or Not SK_Strvalidate(txttaxplanName, txttaxplanno, "applicablefor", "taxname", "taxplan", G_Con, "") Then

                Sk_FrmSelection = New Sk_FrmSelectionJK
                SqlStr = "Select distinct taxname As B From taxplan Order By taxname"
                Call Sk_Selectionwindow(txttaxplanName, SqlStr, "TAX NAME LIST", G_Con, txtItc, Nothing, Nothing)
                Call SK_Strvalidate(txttaxplanName, txttaxplanno, "applicablefor", "taxname", "taxplan", G_Con, "")
                SqlStr = Nothing
            Else
                Call KeyF(e)
            End If
        End If
    End Sub
    Private Sub txttaxplanName_LostFocus(sender As Object, e As System.EventArgs) Handles txttaxplanName.LostFocus
        On Error Resume Next
        txttaxplanName.BackColor = IIf(IsNothing(BkColor), New Color, BkColor)
    End Sub
    ''' <summary>
    ''' Copies the grid's current row into the edit boxes so it can be changed and saved again.
    ''' </summary>
    Sub rKEditUnitNameRecordGrid()
        Dim LedN As Integer
        On Error Resume Next
        LedN = dg.CurrentRow.Index
        ' Rows whose number cell is empty or 0 are ignored.
        If Val(dg.Item(0, LedN).Value) = 0 Then Exit Sub
        If IsDBNull(dg.Item(0, LedN).Value) = False Then
            ' Setting the number first raises txtSno_TextChanged, which reloads the stored row,
            ' ITC and category included. The grid's name, rate, PRODPACK and tax plan values then
            ' overwrite the matching boxes.
            txtSno.Text = Val(dg.Item(0, LedN).Value)
        End If
        If IsDBNull(dg.Item(1, LedN).Value) = False Then
            txtSname.Text = dg.Item(1, LedN).Value
        End If
        If IsDBNull(dg.Item(2, LedN).Value) = False Then
            txtRate.Text = dg.Item(2, LedN).Value
        End If
        If IsDBNull(dg.Item(3, LedN).Value) = False Then
            txtHsnNo.Text = dg.Item(3, LedN).Value
        End If
        If IsDBNull(dg.Item(4, LedN).Value) = False Then
            txttaxplanName.Text = dg.Item(4, LedN).Value
        End If
        txtSname.Focus()
        LedN = 0
    End Sub
    Private Sub dg_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg.CellMouseDoubleClick
        On Error Resume Next
        Call rKEditUnitNameRecordGrid()
    End Sub
    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Return Then
            ' Keeps Enter from further processing by the grid, so only the edit action runs.
            e.SuppressKeyPress = True
            Call rKEditUnitNameRecordGrid()
        End If
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub
    Private Sub txttaxplanName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txttaxplanName.Validating
        On Error Resume Next
        ' Cancelling holds focus here until the tax name passes SK_Strvalidate.
        If Not SK_Strvalidate(txttaxplanName, txttaxplanno, "applicablefor", "taxname", "taxplan", G_Con, "") Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtItc_DoubleClick(sender As Object, e As System.EventArgs) Handles txtItc.DoubleClick
        On Error Resume Next
        Dim Sqlstring As String

        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' The comma-separated choices are the two texts that rKAcceptProductServeNo maps to codes
        ' 2 and 1 respectively... more precisely, ITC ELIGIBLE to 1 and ITC NOT ELIGIBLE to 2.
        Sqlstring = "ITC ELIGIBLE,ITC NOT ELIGIBLE"
        Call Sk_SelectionwindowTx(txtItc, Sqlstring, "LIST OF INPUT TAX CREDIT", BtnAccept)
        Sqlstring = Nothing
    End Sub
    Private Sub txtItc_GotFocus(sender As Object, e As System.EventArgs) Handles txtItc.GotFocus
        On Error Resume Next
        BkColor = txtItc.BackColor
        txtItc.BackColor = Color.Lime
    End Sub

    Private Sub txtItc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtItc.KeyPress
        On Error Resume Next
        Dim SqlStr As String

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper

        ' Enter on a blank box opens the list; any text goes on to KeyF unchecked here.
        If Asc(e.KeyChar) = 13 Then
            If txtItc.Text.Trim = "" Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                SqlStr = "ITC ELIGIBLE,ITC NOT ELIGIBLE"
                Call Sk_SelectionwindowTx(txtItc, SqlStr, "LIST OF INPUT TAX CREDIT", BtnAccept)
                SqlStr = Nothing
            Else
                Call KeyF(e)
            End If
        End If
    End Sub
    Private Sub txtItc_LostFocus(sender As Object, e As System.EventArgs) Handles txtItc.LostFocus
        On Error Resume Next
        txtItc.BackColor = IIf(IsNothing(BkColor), New Color, BkColor)
    End Sub
    Private Sub txtItc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtItc.Validating
        On Error Resume Next
        Dim SqlStr As String

        SqlStr = txtItc.Text.Trim.ToUpper
        ' Any other text, blank included, reopens the list. The event is never cancelled, so focus
        ' can still leave with other text, which the save stores as ITC code 1.
        If SqlStr <> "ITC ELIGIBLE" And SqlStr <> "ITC NOT ELIGIBLE" Then
            Sk_FrmSelection = New Sk_FrmSelectionJK
            SqlStr = "ITC ELIGIBLE,ITC NOT ELIGIBLE"
            Call Sk_SelectionwindowTx(txtItc, SqlStr, "LIST OF INPUT TAX CREDIT", BtnAccept)
            SqlStr = Nothing
        End If
        SqlStr = Nothing
    End Sub

    Private Sub txtpcat_DoubleClick(sender As Object, e As System.EventArgs) Handles txtpcat.DoubleClick
        On Error Resume Next
        Dim Sqlstring As String

        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' These five texts are exactly those rKAcceptProductServeNo turns into GST category codes
        ' 1 to 5.
        Sqlstring = "GST APPLICABLE,NIL RATED,EXEMPTED,NON GST,ZERO RATED"
        Call Sk_SelectionwindowTx(txtpcat, Sqlstring, "TO SET DEFAULT VALUE GST AAPLICABLE", BtnAccept)
        Sqlstring = Nothing
    End Sub
    Private Sub txtpcat_GotFocus(sender As Object, e As System.EventArgs) Handles txtpcat.GotFocus
        On Error Resume Next
        BkColor = txtpcat.BackColor
        txtpcat.BackColor = Color.Lime
    End Sub

    Private Sub txtpcat_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtpcat.KeyPress
        On Error Resume Next
        Dim SqlStr As String

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        If Asc(e.KeyChar) = 13 Then
            SqlStr = txtpcat.Text.Trim.ToUpper
            ' With SqlStr empty, the bracketed test is true because an empty string differs from
            ' NIL RATED, so the list opens exactly when the box is blank on Enter.
            If SqlStr = "" And (SqlStr = "GST APPLICABLE" Or SqlStr <> "NIL RATED" Or SqlStr <> "EXEMPTED" Or SqlStr <> "NON GST" Or SqlStr <> "ZERO RATED") Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                SqlStr = "GST APPLICABLE,NIL RATED,EXEMPTED,NON GST,ZERO RATED"
                Call Sk_SelectionwindowTx(txtpcat, SqlStr, "TO SET DEFAULT VALUE GST AAPLICABLE", txttaxplanName)
                SqlStr = Nothing
            Else
                Call KeyF(e)
            End If
        Else

        End If
        SqlStr = Nothing
    End Sub
    Private Sub txtpcat_LostFocus(sender As Object, e As System.EventArgs) Handles txtpcat.LostFocus
        On Error Resume Next
        txtpcat.BackColor = IIf(IsNothing(BkColor), New Color, BkColor)
    End Sub

    Private Sub txtpcat_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtpcat.Validating
        On Error Resume Next
        Dim SqlStr As String

        SqlStr = txtpcat.Text.Trim.ToUpper

        ' Text outside the five categories reopens the list, which then moves on to the tax plan
        ' box; the event is not cancelled.
        If SqlStr <> "GST APPLICABLE" And SqlStr <> "NIL RATED" And SqlStr <> "EXEMPTED" And SqlStr <> "NON GST" And SqlStr <> "ZERO RATED" Then
            Sk_FrmSelection = New Sk_FrmSelectionJK
            SqlStr = "GST APPLICABLE,NIL RATED,EXEMPTED,NON GST,ZERO RATED"
            Call Sk_SelectionwindowTx(txtpcat, SqlStr, "TO SET DEFAULT VALUE GST AAPLICABLE", txttaxplanName)
            SqlStr = Nothing
        End If
        SqlStr = Nothing
    End Sub

    Private Sub txtRate_TextChanged(sender As Object, e As System.EventArgs) Handles txtRate.TextChanged

    End Sub

    Private Sub JK_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed is raised only when FormClosing did not cancel, so the cleaner runs once the
        ' close is confirmed.
        Dim memClr As New jkMemoryCleaner() : memClr.FlushMem()
    End Sub
End Class
