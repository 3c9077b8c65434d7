' Drives a batch manufacturing record entry form over the ProdBMR table, with the record number
' typed in Text1 and a production start entry chosen in Text3. Most work is handed to shared
' module routines, which are passed the form itself (Me) or its controls and read and fill its
' fields. Changing or validating Text1 reserves or reloads a record. Picking in Text3 fills Text12
' and Text14, whose change handlers fetch further details, and then loads three more detail sets.
' Handlers that use the database open a new ADODB connection on PmsConMfg and close it before
' returning. Option Compare Text makes every = and <> string test in this file ignore case.
Option Compare Text

Imports ADODB
Imports System.DateTime
Imports System.Data
Imports Microsoft.Office.Interop.Access
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Friend Class Sk_FrmProdStartBMRdetail
    Inherits System.Windows.Forms.Form
    Dim AllowResize As Boolean = True

    ''' <summary>
    ''' Shows only the grid passed in and hides the other two, so Label22, Label23 and Label24 act
    ''' as tabs over dg1, dg2 and dg3. The labels are brought to the front after the grid so it does
    ''' not cover them and they stay clickable.
    ''' </summary>
    Private Sub ShowBMRDetailGrid(ByVal activeGrid As DataGridView)
        dg1.Visible = (activeGrid Is dg1)
        dg2.Visible = (activeGrid Is dg2)
        dg3.Visible = (activeGrid Is dg3)
        activeGrid.BringToFront()
        Label22.BringToFront()
        Label23.BringToFront()
        Label24.BringToFront()
    End Sub
    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        ' Fires on every change to Text1, including changes made by code. The three helpers run in
        ' a fixed order: the number is checked against Text5 and column Pno1, then saved through
        ' SK_SavemultiIntSno, then the record is loaded into the form. Because of On Error Resume
        ' Next, a failing Open or helper call still moves on to the next statement.
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Call SK_CheckMultiStrSno(Text1, Text5, "Sno", "Pno1", "[ProdBMR]", cn)
        Call SK_SavemultiIntSno(Text1, "Sno", "[ProdBMR]", cn)
        Call Sk_GetProdMFGRecord(Me)
        cn.Close()
    End Sub

    Private Sub Text6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text6.TextChanged

    End Sub

    Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim Ans As String
        ' MsgBox returns a MsgBoxResult, which is stored here in a String and then compared with
        ' vbYes. Command4_Click uses the same pattern.
        Ans = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If Ans = vbYes Then
            Call Sk_DeleteProdMFGRecord(Me)
        End If
    End Sub

    Private Sub MaskEdBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Command1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
        Command1.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        ' OLE colours are laid out as &HBBGGRR, so &HFF00 is pure green. Every command button
        ' turns red on focus and goes back to this green when focus leaves.
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        Call Sk_AcceptProdMFGRecord(Me)
    End Sub

    Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        ' Escape on any of the four command buttons sends focus back to the record number in
        ' Text1.
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim Ans1 As MsgBoxResult
        Ans1 = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Batch Manufacturing Record")
        If Ans1 = vbYes Then
            ' Validation is switched off before closing, so a Validating handler that sets
            ' e.Cancel, such as Text1_Validating, cannot hold the form open.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

    Private Sub Command3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        Dim myans As String
        myans = MsgBox("Print Preview ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If myans = vbYes Then
            ' Text1.Text selects the record to preview, and Sk_ProdBMRPreviewSql is given "Sno" as
            ' its key column.
            Sk_ReportPreview(PmsConMfg, "ProdBMR", Text1.Text, Sk_ProdBMRPreviewSql("Sno"))
        End If
    End Sub

    Private Sub Command4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.GotFocus
        Command2.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.LostFocus
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.GotFocus
        Command3.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.LostFocus
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.GotFocus
        Command4.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.LostFocus
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Sk_FrmProdStartBMRdetail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form is shown and DoEvents is pumped first, so it is on screen and can take focus
        ' before Text3 is focused and SK_PrepareProdBMRForm fills it.
        Me.Show()
        System.Windows.Forms.Application.DoEvents()
        Text3.Focus()
        Call SK_PrepareProdBMRForm(Me)
        ' With CausesValidation off, clicking Close does not trigger validation of the focused
        ' field. Without this, a number rejected in Text1 would also block the Close button.
        Command3.CausesValidation = False
        ' Only dg1 stays visible at start, which matches ShowBMRDetailGrid(dg1). The hand cursor
        ' marks the three labels as clickable tabs.
        dg2.Visible = False
        dg3.Visible = False
        Label22.Cursor = Cursors.Hand
        Label23.Cursor = Cursors.Hand
        Label24.Cursor = Cursors.Hand

        Label22.BringToFront()
        Label23.BringToFront()
        Label24.BringToFront()
    End Sub

    Private Sub Sk_FrmProdStartBMRdetail_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Every key press that reaches the form is passed to RejectValidate along with Check7.
        Call RejectValidate(eventArgs, Check7)
    End Sub

    Private Sub Sk_FrmProdStartBMRdetail_Closed(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' When the form closes, the current number and Text5 are handed to SK_CheckMultiIntSno
        ' once more. The table name is passed here without the square brackets used everywhere
        ' else in this form.
        Call SK_CheckMultiIntSno(Text1, Text5, "Sno", "Pno1", "ProdBMR", cn)
        cn.Close()
    End Sub

    Private Sub MaskEdBox1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.ValueChanged

    End Sub

    Private Sub MaskEdBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.GotFocus
        MaskEdBox1.Select()
        MaskEdBox1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Sk_FrmProdStartBMRdetail_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Form-level key down goes to the shared Keyb routine, as the KeyDown handlers of several
        ' text boxes also do.
        Call Keyb((eventArgs))
    End Sub

    Private Sub MaskEdBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        If Asc(e.KeyChar) = 13 Then
        End If
        ' Every key, Enter included, is passed on to KeyF.
        Call KeyF(e)
    End Sub

    Private Sub MaskEdBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.LostFocus
        MaskEdBox1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub MaskEdBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
        On Error Resume Next

    End Sub

    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries the modifier flags in its high word (Shift &H10000, Control &H20000, Alt
        ' &H40000). Integer division by &H10000 therefore gives a VB6-style shift mask: for
        ' Ctrl+F2, KeyData is &H20071 and Shift is 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error Resume Next
        Dim CompName As String = String.Empty
        ' CompName starts as this machine's name and is passed into Sk_MultiIntNoCreatable. The
        ' message then shows whatever the variable holds after that call.
        CompName = My.Computer.Name
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Escape runs the same reserve-and-save checks as Text1_Validating. On success it loads
        ' the record if Check8 is set, then moves focus to Accept (Command2).
        If eventArgs.KeyCode = Keys.Escape Then
            If Sk_MultiIntNoCreatable(Text1, "Sno", " ", "[ProdBMR]", cn, CompName) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & CompName & " ???", MsgBoxStyle.Information)
                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "[ProdBMR]", cn) Then
                    If Check8.Checked Then
                        Call Sk_GetProdMFGRecord(Me)
                        ' Check8 is a one-shot flag. Once the record has been loaded it is
                        ' cleared, so a later Validating or Escape on the same number does not
                        ' reload the record over the user's edits.
                        Check8.Checked = False 'General
                    End If
                    Command2.Focus()
                End If
            End If
            ' This test runs after the branches above. An empty Text3 therefore overrides any
            ' focus move to Command2 and sends focus to Close instead.
            If Text3.Text = "" Then
                Command3.Focus()
            End If
        End If
        cn.Close()
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error Resume Next
        ' The key goes through three routines in turn: KeyF, then SK_SerialNoValidate, which
        ' receives Check8 (the flag tested in Text1_KeyDown and Text1_Validating), then
        ' KeyValidate.
        Call KeyF(eventArgs)
        Call SK_SerialNoValidate(eventArgs, Check8)
        Call KeyValidate(eventArgs)
    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)

        ' JK_PrevMultiIntSno receives every released key code, not only F2, along with Text1 and
        ' the ProdBMR table.
        Call JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "Pno1", "[ProdBMR]", cn)

        Dim S1 As String
        Dim S2 As String
        Dim S3 As String
        Dim s4 As String
        If eventArgs.KeyCode = Keys.F2 Then
            ' The caption, width and flag lists are matched by position, with 13 entries in each.
            ' Adding or removing a column means editing all three lists in step.
            S1 = "NO, Date, PRODUCT NAME, BATCH NO, BATCH SIZE, MFG Date, EXP Date, BMR NO, prod S.NO, prod S.Date, COMMENCE Date, COMPLETE Date, PROTOCOL NAME"
            S2 = "1000, 1200, 3000, 2000, 1500, 1200, 1200, 1500, 1500, 1500, 1500, 1500, 2000"
            S3 = "1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1"
            s4 = Sk_BatchRecordRSource("PRodBMR")
            ' The source string s4 is passed twice: once as the row source and again in a later
            ' argument. The chosen value is written back into Text1.
            Call Sk_MultiColSelectionWindow(Text1, s4, cn, Text1, S1, S2, S3, 0, 0, Nothing, "LIST Of ALL PREVIOUS ENTRIES", 0, 1, s4, 0, Nothing)
        End If
        cn.Close()
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Dim CompName As String
        ' Unlike Text1_KeyDown, CompName is not preset here, so the message shows only what
        ' Sk_MultiIntNoCreatable leaves in it. Setting e.Cancel keeps focus in Text1 while the
        ' number is refused or cannot be saved.
        If Sk_MultiIntNoCreatable(Text1, "Sno", "", "[ProdBMR]", cn, CompName) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & CompName & " ???", MsgBoxStyle.Information)
            e.Cancel = True
        Else
            If SK_SavemultiIntSno(Text1, "Sno", "[ProdBMR]", cn) = False Then
                e.Cancel = True
            Else
                If Check8.Checked = True Then
                    Call Sk_GetProdMFGRecord(Me)
                    Check8.Checked = False 'General
                End If
            End If
        End If
        cn.Close()
    End Sub

    Private Sub Text12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text12.TextChanged
        ' Each change to Text12, whether typed or set by code, reloads the detail through
        ' Sk_GetBMRPrddetail, using the raw text as the key.
        Call Sk_GetBMRPrddetail(Me, Text12.Text)
    End Sub

    Private Sub Text12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text12.GotFocus
        ' Whenever Text12 gets focus, focus moves straight on to Text3.
        Text3.Focus()
    End Sub

    Private Sub Text14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text14.TextChanged
        ' Text14 reloads its detail on every change, so clearing it in Text3_TextChanged also runs
        ' Sk_GetBMRProdnodetail with "".
        Call Sk_GetBMRProdnodetail(Me, Text14.Text)
    End Sub

    Private Sub Text14_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text14.GotFocus
        Text14.SelectAll()
    End Sub

    Private Sub Text14_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text14.KeyDown
        Call Keyb((eventArgs))
    End Sub

    Private Sub Text14_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text14.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Codes 97 to 122 are the letters a to z and are replaced with their capitals, for example
        ' "b" (98) becomes "B" (66). The same mapping is repeated in the other text boxes'
        ' KeyPress handlers.
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub Text15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text15.TextChanged

    End Sub

    Private Sub Text15_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text15.GotFocus
        On Error Resume Next
        Text15.SelectAll()
    End Sub

    Private Sub Text15_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text15.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error Resume Next
        Call Keyb((eventArgs))
    End Sub

    Private Sub Text15_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text15.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub Text16_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text16.TextChanged

    End Sub

    Private Sub Text16_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text16.GotFocus
        On Error Resume Next
        Text16.SelectAll()
    End Sub

    Private Sub Text16_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text16.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error Resume Next
        Call Keyb((eventArgs))
    End Sub

    Private Sub Text16_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text16.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub Text17_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text17.GotFocus
        On Error Resume Next
        Text17.SelectAll()
    End Sub

    Private Sub Text17_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text17.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error Resume Next
        Call Keyb((eventArgs))
    End Sub

    Private Sub Text17_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text17.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub Text3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.TextChanged
        ' Blanking Text3 resets Text12 to "0" and Text14 to "", and each assignment fires that
        ' box's TextChanged handler and its detail lookup.
        If Text3.Text.Trim = "" Then
            Text12.Text = 0
            Text14.Text = ""
        End If
    End Sub

    Private Sub Text3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.DoubleClick
        On Error Resume Next
        Dim S1 As String
        Dim S2 As String
        Dim S3 As String
        Dim S4 As String
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Double-click always opens the product picker, without first checking Text3. The 12
        ' captions, widths and flags are matched by position, as in Text3_KeyPress.
        S1 = Sk_ProdStartRSource(0)
        S2 = "PROD START NO, S Date, PRODUCT NAME, GROUP NAME, BATCH NO, BATCH SIZE, MFG Date, EXP Date, BMR NO, COMMENCE Date, COMPLETE Date, PROTOCOL NAME"
        S3 = "2000, 1200, 3000, 2000, 2000, 1500, 1200, 1200, 2000, 1850, 1850, 2000"
        S4 = "1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1"
        Call Sk_MultiColSelectionWindow(Text3, S1, cn, Text3, S2, S3, S4, 1, 0, Nothing, "LIST Of PRODUCTS In MFG PROCESS", 0, 0, "", 0, Nothing)
        ' After a pick, the validate call fills Text14 and Text12 from Text3. Then the
        ' requirement, equipment and manufacturing details load in that order, all through the
        ' form.
        Call SK_Prodstartvalidate(Text14, Text12, Text3)
        Call SK_ProdBMRReqdetail(Me)
        Call Sk_GetProdBMREqdetail(Me)
        Call Sk_GetProdBMRMFGdetail(Me)
        cn.Close()
    End Sub

    Private Sub Text3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.GotFocus
        Text3.SelectAll()
        Text3.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error Resume Next
        Call Keyb((eventArgs))
        If eventArgs.KeyCode = Keys.Escape Then
            ' Escape leaves the product field and moves focus to Text6.
            Text6.Focus()
        End If
    End Sub

    Private Sub Text3_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        Dim S1 As String
        Dim S2 As String
        Dim S3 As String
        Dim S4 As String
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Upper-casing runs before the apostrophe test. The apostrophe (39) is then replaced by
        ' character code 0, so it is not passed on as typed.
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        If KeyAscii = 39 Then
            KeyAscii = 0
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        If KeyAscii = 13 Then
            ' Enter opens the picker only when Text3 is blank or SK_Prodstartvalidate rejects its
            ' value. A valid product instead hands the key to KeyF.
            If (Text3.Text.Trim = "") Or SK_Prodstartvalidate(Text14, Text12, Text3) = False Then
                S1 = Sk_ProdStartRSource(0)
                S2 = "PROD START NO, S Date, PRODUCT NAME, GROUP NAME, BATCH NO, BATCH SIZE, MFG Date, EXP Date, BMR NO, COMMENCE Date, COMPLETE Date, PROTOCOL NAME"
                S3 = "2000, 1200, 3000, 2000, 2000, 1500, 1200, 1200, 2000, 1850, 1850, 2000"
                S4 = "1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1"
                Call Sk_MultiColSelectionWindow(Text3, S1, cn, Text3, S2, S3, S4, 1, 0, Nothing, "LIST OF PRODUCTS IN MFG PROCESS", 0, 0, "", 0, Nothing)
                Call SK_Prodstartvalidate(Text14, Text12, Text3)
                Call SK_ProdBMRReqdetail(Me)
                Call Sk_GetProdBMREqdetail(Me)
                Call Sk_GetProdBMRMFGdetail(Me)
            Else
                Call KeyF(eventArgs)
            End If
        End If
        ' KeyAscii holds the value after the changes above, so this second test sees Enter
        ' whichever branch ran, and focus always goes to Text7.
        If KeyAscii = 13 Then
            Text7.Focus()
        End If
        cn.Close()
    End Sub

    Private Sub Text3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.LostFocus
        ' &HC0FFFF in the BGR layout is red 255, green 255, blue 192, a pale yellow. Text3 gets
        ' this colour when it loses focus, rather than the white used by the other fields.
        Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text3.Validating

    End Sub


    Private Sub Text5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.TextChanged

    End Sub

    Private Sub Text5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.GotFocus
        Text5.SelectAll()
    End Sub

    Private Sub Text5_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub Text5_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        Call Keyb((eventArgs))
    End Sub

    Private Sub Text6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text6.GotFocus
        Text6.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text6_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text6.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        ' As in Text3, an apostrophe is swapped for character code 0 after upper-casing. Text6
        ' does not pass keys to KeyF.
        If KeyAscii = 39 Then
            KeyAscii = 0
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
    End Sub

    Private Sub Text6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text6.LostFocus
        Text6.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text7.TextChanged

    End Sub

    Private Sub Text7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text7.GotFocus
        Text7.SelectAll()
        Text7.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text7_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text7.KeyDown
        Call Keyb((eventArgs))
        If eventArgs.KeyCode = Keys.Escape Then
            ' Escape goes to Accept (Command2) only when a product has been chosen in Text3, and
            ' otherwise to Close (Command3).
            If Not Text3.Text.Trim = "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
    End Sub

    Private Sub Text7_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text7.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        If KeyAscii = 39 Then
            KeyAscii = 0
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub Text7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text7.LostFocus
        Text7.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text8.TextChanged

    End Sub

    Private Sub Text8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text8.GotFocus
        Text8.SelectAll()
        Text8.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text8_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text8.KeyDown
        Call Keyb((eventArgs))
    End Sub

    Private Sub Text8_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text8.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(CStr(Chr(KeyAscii).ToString.ToUpper)))
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        If KeyAscii = 39 Then
            KeyAscii = 0
            eventArgs.KeyChar = ChrW(KeyAscii)
        End If
        ' Enter in Text8 jumps straight to Accept instead of going through KeyF.
        If KeyAscii = 13 Then
            Command2.Focus()
        End If
    End Sub

    Private Sub Text8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text8.LostFocus
        Text8.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Label22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label22.Click
        ' Label22, Label23 and Label24 switch to dg1, dg2 and dg3 respectively.
        ShowBMRDetailGrid(dg1)
    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click
        ShowBMRDetailGrid(dg2)
    End Sub

    Private Sub Label24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label24.Click
        ShowBMRDetailGrid(dg3)
    End Sub

End Class
