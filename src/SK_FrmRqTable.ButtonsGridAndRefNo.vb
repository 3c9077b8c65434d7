' Handles the events of a data-entry form: keyboard navigation between fields, focus highlighting,
' button actions, and lookups and reservations through ADODB connections opened from PmsConMfg.
' Many handlers open a fresh connection, pass it to module-level helpers and close it before
' returning, so no connection is kept between events. Text1 holds the reference number: its key
' events check, reserve and browse numbers stored under "Sno" in "Rqtable", and closing the form
' runs the same check again. Enter and Escape move focus along a fixed path, and several text
' changes recompute dependent fields. Option Compare Text makes string comparisons here
' case-insensitive, so a caption test such as "&Modify" also matches "&MODIFY".
Option Compare Text

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Partial Friend Class SK_FrmRqTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting Cancel to True keeps focus in Text4 whenever SK_Strvalidate returns False; the
    ''' connection is opened only for this check and closed right after.
    ''' </summary>
    Private Sub Text4_Validate(ByRef Cancel As Boolean)
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)

        If SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", cn, "") = False Then Cancel = True
        cn.Close()
    End Sub

    Private Sub Text5_Change()

    End Sub

    Private Sub Text6_Change()
        ' Emptying Text6 also empties Text23 and Text24, so those two are never left filled while
        ' Text6 is blank.
        If Text6.Text = "" Then
            Text23.Text = ""
            Text24.Text = ""
        End If
    End Sub

    Private Sub Text6_DblClick()
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)
        cn.Close()

        Dim retvalue
    End Sub

    Private Sub Text3_Validate(ByRef Cancel As Boolean)
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)


        ' The check is given Text6 and the open connection; a False result sets Cancel, so focus
        ' cannot leave Text3 until the check passes.
        If Sk_RqProdstartvalidate(Text6, cn) = False Then Cancel = True ' '21.12.2015
        cn.Close()
    End Sub

    Private Sub Text9_Change()

    End Sub

    ''' <summary>
    ''' Gives all four frames one common width, makes the form slightly wider than they are, and
    ''' moves Label11, Text28 and Command5 toward the right edge, making the label and Text28
    ''' visible; Text17 is stretched to just under the frame width.
    ''' </summary>
    Private Sub JK_ReLoadForm()
        Dim Frame1Width As Integer
        Dim Frame3Width As Integer
        Dim Frame4Width As Integer
        Dim Frame2Width As Integer

        Frame1.Width = 12435
        Frame3.Width = 12435
        Frame4.Width = 12435
        Frame2.Width = 12435
        Me.Width = 12625
        Label11.Left = 10800
        Label11.Visible = True
        Text28.Left = 10800
        Text28.Visible = True
        Command5.Left = 11880
        Text17.Width = 11295
    End Sub
    ' '29.11.2015
    Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        ' With On Error Resume Next a failed open or helper error does not stop the handler, so
        ' the later calls and cn.Close still run.
        On Error Resume Next
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)
        ' This runs on every change to Text1, so each edit checks, saves and reloads in this order
        ' through the one connection opened above.
        Call SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", cn)
        SK_SavemultiStrSno(Text1, "Sno", "Rqtable", cn)
        Call Sk_GetPrevRqTableSno(Me)
        cn.Close()

    End Sub

    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        Sk_FillRqTabledetailGrid(Me)
    End Sub

    Private Sub MaskEdBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim Response As MsgBoxResult
        ' DefaultButton2 makes No the default answer, so pressing Enter at the prompt leaves the
        ' form open.
        Response = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
        If Response = MsgBoxResult.Yes Then
            ' Turning off AutoValidate before Close stops the Validating handlers of the focused
            ' field from cancelling the close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable ' To avoid Autovalidate
            Me.Close()
        End If
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Sk_DeleteRqTableSno(Me)
    End Sub

    Private Sub Command1_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Disposed
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Errors raised inside Sk_AcceptRqTableSno are ignored here and never reach the user.
        On Error Resume Next

        Call Sk_AcceptRqTableSno(Me)
    End Sub

    Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        ' Escape on any of the action buttons sends focus back to Text1, where the entry sequence
        ' starts.
        If e.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        If e.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        If e.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        ' The preview receives the form and Text1's current text; every other argument is zero or
        ' an empty string.
        Call SK_RqTablePrintPreview(Me, Text1.Text, 0, "", 0, 0, "")
    End Sub

    Private Sub Command4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        If e.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.GotFocus
        ' Each action button turns red on GotFocus and gets a fixed OLE colour back on LostFocus,
        ' marking which button Enter would press.
        Command2.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.LostFocus
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.GotFocus
        Command3.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.LostFocus
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.GotFocus
        Command4.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.LostFocus
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.GotFocus
        Command5.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.LostFocus
        Command5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        ' 03.10.2015
        On Error Resume Next
        Dim F As New SK_frmRqTableType
        ' Text21, a new instance of SK_frmRqTableType and 0 are handed to SK_MasterForm; errors
        ' are ignored.
        Call SK_MasterForm(Text21, F, 0)
    End Sub


    Private Sub Command6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.GotFocus
        Command6.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command6_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.LostFocus
        Command6.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub SK_FrmRqTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sk_PrepareRqTableForm runs before anything else on load; then Command3 is set not to
        ' cause validation, so clicking it is not blocked by a field that fails its Validate
        ' check.
        Call Sk_PrepareRqTableForm(Me)
        Command3.CausesValidation = False
    End Sub

    Private Sub SK_FrmRqTable_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Every key press that reaches the form is passed with Check1 to RejectValidate.
        Call RejectValidate(e, Check1) '
    End Sub

    Private Sub SK_FrmRqTable_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        On Error Resume Next
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)
        ' On close the same reservation check as in Text1_TextChanged runs again, without a save;
        ' errors are ignored.
        Call SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", cn)
        cn.Close()
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dg1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' If dg has rows, the batch in Text20 is checked against Text11: a valid batch moves focus
        ' to Text5, an invalid one back to Text20; with no rows focus goes to Text4.
        If dg.Rows.Count > 0 Then  '13.09.2016

            Dim R As Boolean
            R = Sk_RqValidBatchno(Text11.Text, Text20.Text) ' 17.03.2016
            If R Then
                Text5.Focus()
            Else
                Text20.Focus()

            End If
        ElseIf dg.Rows.Count <= 0 Then
            Text4.Focus()
        End If
    End Sub

    Private Sub dg1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        ' Key code 13 is Enter; this repeats the double-click routing of dg1_DoubleClick from the
        ' keyboard.
        If Asc(e.KeyChar) = 13 Then
            If dg.Rows.Count > 0 Then  '13.09.2016

                Dim R As Boolean
                R = Sk_RqValidBatchno(Text11.Text, Text20.Text) ' 17.03.2016
                If R Then
                    Text5.Focus()

                Else
                    Text20.Focus()

                End If
            ElseIf dg.Rows.Count <= 0 Then
                Text4.Focus()
            End If
        End If
    End Sub

    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Escape returns focus to Text20.
        If e.KeyCode = Keys.Escape Then Text20.Focus()
    End Sub

    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        On Error Resume Next
        ' A double-click on dg removes an item through Sk_RemoveRqTabledetailGridItem; Enter in dg
        ' does the same below.
        Call Sk_RemoveRqTabledetailGridItem(Me) ' '21.12.2015
    End Sub

    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            Call Sk_RemoveRqTabledetailGridItem(Me)
        End If
    End Sub

    Private Sub Text1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        ' Selecting all text on focus lets typing replace the old value; the lime background marks
        ' the active field and LostFocus turns it white again.
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        ' A connection is opened on every key press, and cn.Close at the end runs for every key,
        ' not just Escape or Insert.
        On Error Resume Next
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)
        Dim Retvalue As String
        If e.KeyCode = Keys.Escape Then
            ' Escape first validates Text1 against Text14; only then is the number checked for
            ' availability and reserved.
            If Sk_PrfSeriesNoValidate(Text1.Text, Text14.Text) = True Then '
                ' When the number cannot be created, the message shows Retvalue after the call and
                ' focus stays in Text1.
                If Sk_MultiStrNoCreatable(Text1, "Sno", "Prodno", "Rqtable", cn, Retvalue) = False Then
                    Call MsgBox("Please Try Other Ref No !!!" & Chr(13) & "Ref No Reserved By " & Retvalue & " ???", MsgBoxStyle.Information)
                    Text1.Focus()
                Else
                    ' After a successful save, a ticked Check3 loads the previous record once and
                    ' is then cleared, so the next save will not load it again; focus then moves
                    ' on to Text4.
                    If SK_SavemultiStrSno(Text1, "Sno", "Rqtable", cn) = True Then
                        If Check3.Checked = True Then
                            Sk_GetPrevRqTableSno(Me)
                            Check3.Checked = False
                        End If
                        Text4.Focus()
                    End If

                End If
            End If
        End If

        If e.KeyCode = Keys.Insert Then
            ' Insert stamps today's date as dd/MM/yyyy into MaskEdBox1, but only while Command2's
            ' caption is "&Modify".
            If Command2.Text = "&Modify" Then
                MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
            End If
        End If
        cn.Close()
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            MaskEdBox1.Focus()
        End If
        ' Codes 97 to 122 are lowercase a to z, so for example 'b' (98) becomes 'B' before
        ' SK_SerialNoValidate sees the key.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Call SK_SerialNoValidate(e, Check3)
    End Sub

    Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim S As String
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Every released key is passed on with Text14, the date in MaskEdBox1 and Val(Text13), so
        ' this call runs even when F2 is not pressed.
        Call JK_PrevMultiStrSno(e.KeyCode, Text1, Text14.Text, "Sno", "Prodno", "Rqtable", cn, MaskEdBox1.Text, "Sdate", Val(Text13.Text), 0, 0)
        If e.KeyCode = Keys.F2 Then   '  
            Dim MultiColTitle As String, MultiColWidth As String, MultiColMask As String
            Dim MultiColFieldname As String
            ' The 13 titles, 13 widths and 13 mask entries are matched by position, so adding a
            ' column means appending to all three lists.
            MultiColTitle = "NO,DATE,PRODUCT NAME,BATCH NO,BATCH SIZE,MFG DATE,EXP DATE,BMR NO,PROD S.NO,PROD S.DATE,COMMENCE DATE,COMPLETE DATE,PROTOCOL NAME" ' 31.05.2017
            MultiColWidth = "1000,1200,3000,2000,1500,1200,1200,1500,1500,1500,1500,1500,2000"
            MultiColMask = "1,1,1,1,1,1,1,1,1,1,1,1,1"
            Dim NewFlagEnable As Integer
            ' S is built with Text12's numeric value as the flag; the flag is then reset to 0 and
            ' the helper called again to get the field-name list for the window.
            NewFlagEnable = Val(Text12.Text)
            S = Sk_ReqRecordRSource(NewFlagEnable)
            NewFlagEnable = 0
            MultiColFieldname = Sk_ReqRecordRSource(NewFlagEnable)
            Call Sk_MultiColSelectionWindow(Text1, S, cn, Text1, MultiColTitle, MultiColWidth, MultiColMask, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, MultiColFieldname, 0, Nothing, "", "", 0, "", 0) '15.02.2018
        End If

        cn.Close()


    End Sub

    Private Sub Text1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.Validated

    End Sub

    Private Sub Text10_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text10.LostFocus
        On Error Resume Next
        Dim Var As Double  ' as Variant
        ' Text9 gets the percentage by which Text10 exceeds Text5: with Text5 = 200 and Text10 =
        ' 210, Var is 10 and Text9 shows 5.00.
        Var = Val(Text10.Text) - Val(Text5.Text)

        ' If Text5 is zero the Double division raises no error, and reading the non-numeric result
        ' back through Val leaves Text9 at 0.00.
        Text9.Text = Val(Var) / Val(Text5.Text) * 100
        ' The format gives at least two and at most four decimals.
        Text9.Text = Format(Val(Text9.Text), "########0.00##")
        Text10.BackColor = Color.White
    End Sub

    Private Sub Text11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text11.TextChanged

        ' Any change to Text11 overwrites Text5 with the value from Sk_RqProductStdQty, and Text5
        ' is the base for the percentage in Text10_LostFocus.
        Text5.Text = Sk_RqProductStdQty(Me, Text11.Text, Label17.Text) ' Std Qty'02.05.2017
    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame1.Enter

    End Sub

    Private Sub Text10_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text10.GotFocus
        On Error Resume Next
        Text10.SelectAll()
        Text10.BackColor = Color.Lime
    End Sub

    Private Sub Text12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text12.TextChanged
        ' Each change to Text12 reloads its type details through Sk_GetRqTableTypedetail.
        Call Sk_GetRqTableTypedetail(Me)
    End Sub
    Private Sub Text15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text15.TextChanged

        ' Each change to Text15 recomputes through Sk_RqGetGrossWT.
        Call Sk_RqGetGrossWT(Me)
    End Sub

    Private Sub Text15_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text15.GotFocus
        On Error Resume Next

        Text15.SelectAll()
        Text15.BackColor = Color.Lime
    End Sub

    Private Sub Text15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text15.KeyDown
        On Error Resume Next
        Call Keyb(e)
    End Sub

    Private Sub Text15_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text15.KeyPress
        On Error Resume Next
        Call KeyValidate(e)
        Call KeyF(e)
    End Sub

    Private Sub Text15_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text15.LostFocus
        ' On leaving, Text15 is reformatted to two to four decimals, so "12.5" becomes "12.50".
        Text15.Text = Format(Val(Text15.Text), "########0.00##")
        Text15.BackColor = Color.White
    End Sub

    Private Sub Text16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text16.TextChanged

    End Sub

    Private Sub Text16_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text16.GotFocus
        Text16.SelectAll()
        Text16.BackColor = Color.Lime
    End Sub

    Private Sub Text16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text16.KeyDown
        On Error Resume Next
        Call Keyb(e)
    End Sub

    Private Sub Text16_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text16.KeyPress
        On Error Resume Next
        Call KeyValidate(e)
        Call KeyF(e)
    End Sub

    Private Sub Text16_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text16.LostFocus
        On Error Resume Next
        Text16.BackColor = Color.White '13.09.2016
    End Sub

    Private Sub Text17_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text17.TextChanged

    End Sub

    Private Sub Text17_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text17.GotFocus
        On Error Resume Next
        Text17.SelectAll()
        Text17.BackColor = Color.Lime '13.09.2016
    End Sub

    Private Sub Text17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text17.KeyDown
        On Error Resume Next
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)

        Call Keyb(e)

        If e.KeyCode = Keys.Escape Then
            ' Escape from Text17 goes to Command2 when dg has rows and to Command3 (close) when it
            ' is empty.
            If dg.Rows.Count > 0 Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
        cn.Close()
    End Sub

    Private Sub Text17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text17.KeyPress
        On Error Resume Next
        ' Lowercase letters are uppercased in place, like in Text1.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        ' Code 39 is the apostrophe; replacing it with Chr(0) keeps it out of the text.
        If Asc(e.KeyChar) = 39 Then e.KeyChar = Chr(0)
        Call KeyF(e)
    End Sub

    Private Sub Text17_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text17.LostFocus
        Text17.BackColor = Color.White
    End Sub

    Private Sub Text20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text20.TextChanged
        ' Every change to Text20, keystrokes included, reloads batch details through
        ' Sk_GetRqProdBatchdetail.
        Sk_GetRqProdBatchdetail(Me) '08.02.2017
    End Sub

    Private Sub Text20_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text20.DoubleClick
        On Error Resume Next
        Dim sql As String, sql1 As String
        sql = String.Empty
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim MultiColTitle As String, MultiColWidth As String, MultiColMask As String
        MultiColTitle = "BATCH NO,CURR QTY, M.R.P,SALE RATE,PURCH RATE"  ' 30.07.2016
        MultiColWidth = "2000,1200,1500,1500,1500"
        MultiColMask = "1,1,1,1,1"


        ' Lists the Stock batches whose Val(Pno1) equals Text11, quantity with two to four
        ' decimals and prices with exactly two; doubling single quotes keeps an apostrophe in
        ' Text11 from ending the SQL string literal.
        sql = "Select Batchno As batchno , Format(Quantity,'########0.00##') As Qty,Format(mrp,'########0.00') As mrp,Format(salerate,'########0.00') As salerate,Format(Purchaserate,'########0.00') As Purchaserate From Stock Where Val(Pno1) = '" & Replace(Text11.Text, "'", "''") & "'" '01.04.2017
        '02.11.2015
        Call jk_AdittionalItemSelectionWindow1(Text20, sql, Common.G_Con, Text5, MultiColTitle, MultiColWidth, MultiColMask, 0, 0, Nothing, "BATCH LIST", 1, 1, sql, 0, Nothing, "", "", 0, "", 0, "", "", 0, "", "")

        ' After the selection window returns, the chosen batch in Text20 is checked against
        ' Text11.
        Sk_RqValidBatchno(Text11.Text, Text20.Text) ' 17.03.2016
        Sk_RqValidBatchno(Text11.Text, Text20.Text) ' 17.03.2016

    End Sub

    Private Sub Text20_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text20.GotFocus
        Text20.SelectAll()
        Text20.BackColor = Color.Lime
    End Sub

    Private Sub Text20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text20.KeyDown
        On Error Resume Next
        Call Keyb(e)
    End Sub

    Private Sub Text20_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text20.KeyPress
        On Error Resume Next
        Dim sql As String, sql1 As String
        sql = String.Empty
        ' A new selection form instance is assigned on every key press, whether or not the window
        ' is opened.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = VB.UCase(e.KeyChar)
        End If
        ' On Enter the batch window opens when Text20 is blank or fails the batch check; because
        ' Or does not short-circuit, Sk_RqValidBatchno runs even when Text20 is blank.
        If Asc(e.KeyChar) = 13 Then
            '02.05.2017
            If Text20.Text.Trim = "" Or Not Sk_RqValidBatchno(Text11.Text, Text20.Text) Then ' 17.03.2016

                Dim MultiColTitle As String, MultiColWidth As String, MultiColMask As String
                MultiColTitle = "BATCH NO,CURR QTY, M.R.P,SALE RATE,PURCH RATE"  ' 30.07.2016
                MultiColWidth = "2000,1200,1500,1500,1500"
                MultiColMask = "1,1,1,1,1"


                sql = "Select Batchno As batchno , Format(Quantity,'########0.00##') As Qty,Format(mrp,'########0.00') As mrp,Format(salerate,'########0.00') As salerate,Format(Purchaserate,'########0.00') As Purchaserate From Stock Where Val(Pno1) = '" & Replace(Text11.Text, "'", "''") & "'" '01.04.2017  
                '02.11.2015
                Call jk_AdittionalItemSelectionWindow1(Text20, sql, Common.G_Con, Text5, MultiColTitle, MultiColWidth, MultiColMask, 0, 0, Nothing, "BATCH LIST", 1, 1, sql, 0, Nothing, "", "", 0, "", 0, "", "", 0, "", "")

                Sk_RqValidBatchno(Text11.Text, Text20.Text) ' 17.03.2016
            Else
                ' A batch that already passes is checked once more and the window is skipped.
                Sk_RqValidBatchno(Text11.Text, Text20.Text)
            End If

        Else
            ' Keys other than Enter go to KeyF.
            Call KeyF(e)
        End If
    End Sub

    Private Sub Text20_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text20.LostFocus
        ' On leaving, Text20 gets a fixed OLE colour instead of the white used by the other
        ' fields.
        Text20.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
End Class
