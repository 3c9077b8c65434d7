' Drives a data-entry window for one BMR protocol detail. Text1 holds a serial number checked and
' saved against the Sno and ProtocolName columns of BMR, and Text2 holds a protocol picked from
' batchtable. Step, type, print-position and report-file fields feed a grid, with buttons to
' delete, accept, fill the grid and close. Nearly all work is handed to Sk_ and SK_ helpers that
' take single controls or the whole form, so the form's controls are the state they share. Every
' handler here that uses a connection opens its own ADODB connection from PmsConMfg and closes it
' at its end. Input is keyboard-driven: Enter advances through KeyF or opens a pick list for a
' blank or unknown value, Escape jumps to a fixed next field once the value is acceptable, and
' each Validating handler sets e.Cancel to hold focus on a bad value.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ADODB
Friend Class Sk_FrmProtocolBMRdetail
    Inherits System.Windows.Forms.Form
    Dim AllowResize As Boolean = True
    ''' <summary>
    ''' Command1 deletes only after a Yes/No confirmation, passing the whole form to
    ''' Sk_DeleteBMRdetailSno rather than single values; with On Error Resume Next any failure
    ''' inside is skipped without a message.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        On Error Resume Next

        Dim response As String
        response = MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If response = vbYes Then
            Sk_DeleteBMRdetailSno(Me)
        End If
    End Sub

    ''' <summary>
    ''' Every command button uses this same pair of handlers: a red background while it has focus
    ''' and the OLE colour value 65280 restored when focus leaves, so the focused button is visible
    ''' during keyboard-only use.
    ''' </summary>
    Private Sub Command1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
        Command1.BackColor = System.Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Escape on Command1, Command2, Command3 or Command7 sends focus back to Text1 at the start of
    ''' the entry; Command4, Command5 and Command6 have no KeyDown handler, so Escape does nothing
    ''' there.
    ''' </summary>
    Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
    End Sub

    ''' <summary>
    ''' Accept passes the form to Sk_AcceptBMRdetailSno with no confirmation and no On Error, unlike
    ''' delete and close, so an exception it raises is not suppressed here.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Sk_AcceptBMRdetailSno(Me)
    End Sub

    Private Sub Command2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.GotFocus
        Command2.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.LostFocus
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
    End Sub

    ''' <summary>
    ''' After a Yes, AutoValidate is disabled before Close so that a field whose Validating handler
    ''' sets e.Cancel cannot stop the form from closing; answering No leaves the form as it was.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error Resume Next

        Dim response As MsgBoxResult
        response = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Protocol Step")
        If response = MsgBoxResult.Yes Then
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

    Private Sub Command3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.GotFocus
        Command3.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.LostFocus
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
    End Sub

    ''' <summary>
    ''' Command4 and Command7 only send focus to their report-file fields, Text5 and Text11; the
    ''' TextChanged handlers below make them tab stops only while those fields are empty.
    ''' </summary>
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        Text5.Focus()
    End Sub

    Private Sub Command4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.GotFocus
        Command4.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.LostFocus
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
    End Sub

    ''' <summary>
    ''' Command5 passes the form to Sk_FillBMRdetailGrid; it is also the control passed with the
    ''' print-position list from Text10.
    ''' </summary>
    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        Sk_FillBMRdetailGrid(Me)

    End Sub

    Private Sub Command5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command5.GotFocus
        Command5.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command5.LostFocus
        Command5.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
    End Sub

    ''' <summary>
    ''' Opens a new SK_FrmStepmaster through SK_MasterForm with Text3 as the field argument;
    ''' Command6 is a tab stop only while Text3 is empty.
    ''' </summary>
    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        SK_MasterForm(Text3, New SK_FrmStepmaster, 0)
    End Sub

    Private Sub Command6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command6.GotFocus
        Command6.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command6.LostFocus
        Command6.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
    End Sub

    Private Sub Command7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
        Text11.Focus()
    End Sub

    Private Sub Command7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command7.GotFocus
        Command7.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command7.LostFocus
        Command7.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
    End Sub

    Private Sub Command7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command7.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The form is shown and DoEvents run before Text2.Focus because Focus has no effect on a
    ''' control whose form is not yet visible; only after that is SK_PrepareBMRdetailForm called.
    ''' </summary>
    Private Sub Sk_FrmProtocolBMRdetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Me.Show()
        System.Windows.Forms.Application.DoEvents()
        Text2.Focus()
        SK_PrepareBMRdetailForm(Me)
        ' With CausesValidation cleared, clicking the close button does not fire Validating on the
        ' field being left, so an invalid field cannot keep the user from reaching Close.
        Command3.CausesValidation = False
    End Sub

    ''' <summary>
    ''' Each key press handled at form level is passed with Check1 to RejectValidate.
    ''' </summary>
    Private Sub Sk_FrmProtocolBMRdetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        RejectValidate(e, Check1)
    End Sub

    ''' <summary>
    ''' After the form closes, Text1 and its companion Text9 go once more to SK_CheckMultiIntSno
    ''' against Sno and ProtocolName of BMR, on a connection opened just for this call; errors are
    ''' ignored by On Error Resume Next.
    ''' </summary>
    Private Sub Sk_FrmProtocolBMRdetail_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next

        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text9, "Sno", "ProtocolName", "BMR", cn)
        cn.Close()
    End Sub

    Private Sub dg_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-click and Enter on the grid both call Sk_RemoveBMRdetailGridItem with the form; the
    ''' double-click path ignores errors, the Enter path does not.
    ''' </summary>
    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        On Error Resume Next

        Sk_RemoveBMRdetailGridItem(Me)
    End Sub

    ''' <summary>
    ''' 13 is the carriage-return code produced by the Enter key.
    ''' </summary>
    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Sk_RemoveBMRdetailGridItem(Me)
        End If
    End Sub
    ''' <summary>
    ''' F9 in the grid returns to the type field Text4 and Escape goes to the accept button; F9 in
    ''' Text3 is the way into the grid.
    ''' </summary>
    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.F9 Then Text4.Focus()
        If e.KeyCode = Keys.Escape Then Command2.Focus()
    End Sub

    Private Sub Option1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Enter in each option button goes to KeyF, the same helper the text fields use for Enter, so
    ''' the buttons fit into the keyboard sequence.
    ''' </summary>
    Private Sub Option1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Option1.KeyPress
        If Asc(e.KeyChar) = 13 Then
            KeyF(e)
        End If
    End Sub

    Private Sub Option2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option2.CheckedChanged

    End Sub

    Private Sub Option2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Option2.KeyPress
        If Asc(e.KeyChar) = 13 Then
            KeyF(e)
        End If
    End Sub

    Private Sub Option3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged

    End Sub

    Private Sub Option3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Option3.KeyPress
        If Asc(e.KeyChar) = 13 Then
            KeyF(e)
        End If
    End Sub

    Private Sub Option4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option4.CheckedChanged

    End Sub

    Private Sub Option4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Option4.KeyPress
        If Asc(e.KeyChar) = 13 Then
            KeyF(e)
        End If
    End Sub

    Private Sub Option5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option5.CheckedChanged

    End Sub

    Private Sub Option5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Option5.KeyPress
        If Asc(e.KeyChar) = 13 Then
            KeyF(e)
        End If
    End Sub

    Private Sub Option6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option6.CheckedChanged

    End Sub

    Private Sub Option6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Option6.KeyPress
        If Asc(e.KeyChar) = 13 Then
            KeyF(e)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change of Text1, including each typed digit and text set by code, and opens a
    ''' connection each time. The order is check with Text9, save through SK_SavemultiIntSno, then
    ''' reload through Sk_GetBMRdetailSno; the save result is not tested here. There is no error
    ''' trap, so a failed Open raises out of the event.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text9, "Sno", "ProtocolName", "BMR", cn)
        SK_SavemultiIntSno(Text1, "Sno", "BMR", cn)
        Sk_GetBMRdetailSno(Me)
        cn.Close()
        Exit Sub

    End Sub

    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' A connection is opened for every key, but only Escape uses it. Escape asks
    ''' Sk_MultiIntNoCreatable whether the number may be used; if not, the message shows whatever
    ''' user holds after that call and focus stays. If it may and the save succeeds, the detail is
    ''' loaded only when Check2 is set, and Check2 is then cleared so the load runs once per
    ''' setting. Focus then moves to Text3.
    ''' </summary>
    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Dim user As String
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "ProtocolName", "BMR", cn, user) Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & user & " ???", MsgBoxStyle.Information)
                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "BMR", cn) Then
                    If Check2.Checked Then
                        Sk_GetBMRdetailSno(Me)
                        Check2.Checked = False
                    End If
                    Text3.Focus()
                End If
            End If
        End If
        cn.Close()
    End Sub

    ''' <summary>
    ''' All three helpers get the same KeyPressEventArgs in this order, so a change one makes to
    ''' KeyChar or Handled is seen by the ones after it.
    ''' </summary>
    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        SK_SerialNoValidate(e, Check2)
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Dim SqlStr As String
        Dim Estr As String
        Dim hstr As String
        Dim wstr As String

        ' JK_PrevMultiIntSno receives every released key code with Text1 and the BMR table, and
        ' runs before the F2 check below.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Protocolname", "[BMR]", cn, Nothing, "", 0)

        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            ' The three comma lists match the five SELECT columns one to one. For example, the
            ' second column, Protocolname, is shown under PROTOCOL NAME with width entry 3000 and
            ' flag 1. Adding a column means adding one entry to each list.
            Estr = "NO,PROTOCOL NAME,NO OF STEPS,STRUCTURE FILE,PRODUCTION FILE"
            wstr = "1000,3000,2000,3000,3000"
            hstr = "1,1,1,1,1"
            SqlStr = "SELECT BMR.Sno, BMR.Protocolname, BMR.noofsteps, BMR.StructureReportFile, BMR.ProdReportFile" & _
                    " FROM BMR"
            ' Text1 is passed in two control positions and SqlStr in two query positions, so keep
            ' each pair in step if the lookup changes.
            Sk_MultiColSelectionWindow(Text1, SqlStr, cn, Text1, Estr, wstr, hstr, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SqlStr, 0, Nothing, "", "", 0, "", 0)
        End If
        cn.Close()
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Does the same checks as the Escape path in Text1_KeyDown but reports through e.Cancel
    ''' instead of moving focus. Cancel starts False, so only a reserved number or a failed save
    ''' keeps focus in Text1.
    ''' </summary>
    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Dim user As String
        Dim Cancel As Boolean
        If Not Sk_MultiIntNoCreatable(Text1, "Sno", "ProtocolName", "BMR", cn, user) Then
            MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & user & " ???", MsgBoxStyle.Information)
            Cancel = True
        Else
            If Not SK_SavemultiIntSno(Text1, "Sno", "BMR", cn) Then
                Cancel = True
            Else
                If Check2.Checked Then
                    Sk_GetBMRdetailSno(Me)
                    Check2.Checked = False
                End If
            End If
        End If
        cn.Close()
        e.Cancel = Cancel

    End Sub

    Private Sub Text10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text10.TextChanged

    End Sub

    ''' <summary>
    ''' Double-click offers two fixed print positions, DEFAULT and NEW PAGE, given as one
    ''' comma-separated string. A fresh Sk_FrmSelectionJK is stored in the shared Sk_FrmSelection
    ''' before the list opens.
    ''' </summary>
    Private Sub Text10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text10.DoubleClick
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        lstrSql = "DEFAULT,NEW PAGE"
        Sk_SelectionwindowTx(Text10, lstrSql, "PRINT POSITION", Command5)
    End Sub

    Private Sub Text10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text10.GotFocus
        Text10.SelectAll()
        Text10.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text10.KeyDown
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Keyb sees every key first; Escape then moves to Text5 when the field is blank or
            ' passes Sk_BMRStepPosValidate, and otherwise focus stays.
            If Text10.Text.Trim = vbNullString Or Sk_BMRStepPosValidate(Text10) Then Text5.Focus()
        End If
    End Sub

    Private Sub Text10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text10.KeyPress
        ' Lower-case a to z (codes 97 to 122) become capitals as typed, and a typed apostrophe
        ' (39) is replaced by Chr(0). The same two lines recur in Text11, Text2, Text3, Text4 and
        ' Text5.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        If Asc(e.KeyChar) = 39 Then e.KeyChar = Chr(0)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        ' Enter with a blank or rejected value opens the list instead of advancing; only an
        ' accepted value lets KeyF handle the key.
        If Asc(e.KeyChar) = 13 Then
            If Text10.Text.Trim = vbNullString Or Not Sk_BMRStepPosValidate(Text10) Then
                lstrSql = "DEFAULT,NEW PAGE"
                Sk_SelectionwindowTx(Text10, lstrSql, "PRINT POSITION", Command5)
            Else
                KeyF(e)
            End If
        End If
    End Sub

    Private Sub Text10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text10.LostFocus
        Text10.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
    End Sub

    Private Sub Text10_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text10.Validating
        Dim Cancel As Boolean
        ' Unlike Escape, validation does not pass a blank field by itself: a blank Text10 passes
        ' only if Sk_BMRStepPosValidate accepts it.
        If Not Sk_BMRStepPosValidate(Text10) Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub Text11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text11.TextChanged
        ' Command7 is a tab stop only while Text11 is empty or all spaces; once text is typed,
        ' tabbing skips the button.
        If Text11.Text.Trim = vbNullString Then Command7.TabStop = True Else Command7.TabStop = False
    End Sub

    Private Sub Text11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text11.GotFocus
        Text11.SelectAll()
        Text11.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text11.KeyDown
        Keyb(e)
    End Sub

    Private Sub Text11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text11.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        If Asc(e.KeyChar) = 39 Then e.KeyChar = Chr(0)
        KeyF(e)
    End Sub

    Private Sub Text11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text11.LostFocus
        Text11.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
    End Sub

    Private Sub Text11_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text11.Validating
        Dim Cancel As Boolean
        Dim RepName As String
        RepName = Text11.Text.Trim
        ' The trimmed name is checked by Sk_ValidReportFile and, when accepted, written back
        ' without surrounding spaces; a rejected name keeps focus in Text11.
        If Sk_ValidReportFile(RepName) Then
            Text11.Text = RepName
        Else
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub Text2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.TextChanged

    End Sub

    ''' <summary>
    ''' Lists batchtablename values from batchtable under PROTOCOLS LIST with Text3 as the following
    ''' control, then checks whatever Text2 now holds against the same table with Text7 as
    ''' companion.
    ''' </summary>
    Private Sub Text2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.DoubleClick
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        lstrSql = "Select batchtablename As B From batchtable Order By batchtablename"
        Sk_Selectionwindow(Text2, lstrSql, "PROTOCOLS LIST", cn, Text3, Nothing, Nothing)
        SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", cn, "")
        cn.Close()
    End Sub

    Private Sub Text2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.GotFocus
        Text2.SelectAll()
        ' Text1 is made a tab stop again whenever Text2 gains focus, undoing any earlier removal
        ' so the user can tab back to the serial number.
        If Text1.TabStop = False Then Text1.TabStop = True
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape goes to Text3 when Text2 is blank or matches a batchtablename; the connection
            ' is opened for every key even though only Escape uses it.
            If Text2.Text.Trim = vbNullString Or SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", cn, "") Then Text3.Focus()
        End If
        cn.Close()
        Exit Sub

    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        If Asc(e.KeyChar) = 39 Then e.KeyChar = Chr(0)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        If Asc(e.KeyChar) = 13 Then

            ' Enter on a blank or unknown protocol opens the list and checks the value again
            ' afterwards; only a known protocol lets KeyF advance.
            If Text2.Text.Trim = vbNullString Or Not SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", cn, "") Then
                lstrSql = "Select batchtablename As B From batchtable Order By batchtablename"
                Sk_Selectionwindow(Text2, lstrSql, "PROTOCOLS LIST", cn, Text3, Nothing, Nothing)
                SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", cn, "")
            Else
                KeyF(e)
            End If
        End If
        cn.Close()
    End Sub

    Private Sub Text2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.LostFocus
        Text2.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
    End Sub

    Private Sub Text2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Dim Cancel As Boolean
        ' The two checks run in order: the protocol must exist in batchtable, and only then is the
        ' Text1 and Text2 pair tested with Sk_DuplicateProtocolBMRdetail.
        If Not SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", cn, "") Then
            Cancel = True
        Else
            If Sk_DuplicateProtocolBMRdetail(Text1.Text, Text2.Text) Then
                MsgBox("Duplicate Protocol BMR Detail Not Allowed ???", MsgBoxStyle.Information)
                Cancel = True
                ' Text2 is focused from inside its own Validating, alongside e.Cancel, so focus
                ' stays on the protocol field.
                Text2.Focus()
            End If
        End If
        cn.Close()
        e.Cancel = Cancel
    End Sub

    Private Sub Text3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.TextChanged
        ' Same pattern as Text11: Command6, which opens the step master, is a tab stop only while
        ' Text3 is empty.
        If Text3.Text.Trim = vbNullString Then Command6.TabStop = True Else Command6.TabStop = False
    End Sub

    Private Sub Text3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.DoubleClick
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)

        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        lstrSql = "Select Sname As B From BMRSteps Order By Sname"
        ' Lists Sname values from BMRSteps under MFG STEPS LIST with Text4 as the following
        ' control, then checks the result with Text12 as companion.
        Sk_Selectionwindow(Text3, lstrSql, "MFG STEPS LIST", cn, Text4, Nothing, Nothing)
        SK_Strvalidate(Text3, Text12, "Sno", "Sname", "BMRSteps", cn, "")
        cn.Close()

    End Sub

    Private Sub Text3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.GotFocus
        Text3.SelectAll()
        Text3.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.Open(PmsConMfg)

        Keyb(e)
        ' F9 enters the grid only when it has at least one row, so with an empty grid the key does
        ' nothing here. Escape then goes straight to Text5, past Text4 and Text10.
        If e.KeyCode = System.Windows.Forms.Keys.F9 Then If dg.RowCount > 0 Then dg.Focus()
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Text3.Text.Trim = vbNullString Or SK_Strvalidate(Text3, Text12, "Sno", "Sname", "BMRSteps", cn, "") Then
                Text5.Focus()
            End If
        End If
        cn.Close()
    End Sub

    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        Dim cn As ADODB.Connection

        cn = New ADODB.Connection
        cn.Open(PmsConMfg)


        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        If Asc(e.KeyChar) = 39 Then e.KeyChar = Chr(0)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        If Asc(e.KeyChar) = 13 Then
            ' Enter follows the Text2 rule: a blank or unknown step opens the list, and a known
            ' one lets KeyF advance.
            If Text3.Text.Trim = vbNullString Or Not SK_Strvalidate(Text3, Text12, "Sno", "Sname", "BMRSteps", cn, "") Then
                lstrSql = "Select Sname As B From BMRSteps Order By Sname"
                Sk_Selectionwindow(Text3, lstrSql, "MFG STEPS LIST", cn, Text4, Nothing, Nothing)
                SK_Strvalidate(Text3, Text12, "Sno", "Sname", "BMRSteps", cn, "")
            Else
                KeyF(e)
            End If
        End If
        cn.Close()
        Exit Sub
    End Sub

    Private Sub Text3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.LostFocus
        Text3.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
    End Sub

    Private Sub Text3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text3.Validating
        Dim cn As ADODB.Connection
        Dim Cancel As Boolean

        cn = New ADODB.Connection
        cn.Open(PmsConMfg)

        ' Unlike Text3_KeyDown, a blank Text3 is not passed by itself; it passes only if
        ' SK_Strvalidate returns true for it.
        If Not SK_Strvalidate(Text3, Text12, "Sno", "Sname", "BMRSteps", cn, "") Then
            Cancel = True
        End If
        cn.Close()
        e.Cancel = Cancel
    End Sub

    Private Sub Text4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.TextChanged

    End Sub

    Private Sub Text4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.DoubleClick
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        ' The type is picked from a fixed three-item list, EQUIPMENTS, REQUISITION and MFG
        ' PROCEDURE, with Text10 passed as the following control.
        lstrSql = "EQUIPMENTS,REQUISITION,MFG PROCEDURE"
        Sk_SelectionwindowTx(Text4, lstrSql, "BMR TYPE LIST", Text10)
    End Sub

    Private Sub Text4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.GotFocus
        Text4.SelectAll()
        Text4.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape from Text4 goes to Text5, past Text10, when the type is blank or accepted by
            ' Sk_BMRStepTypeValidate.
            If Text4.Text.Trim = vbNullString Or Sk_BMRStepTypeValidate(Text4) Then
                Text5.Focus()
            End If
        End If
    End Sub

    Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        If Asc(e.KeyChar) = 39 Then e.KeyChar = Chr(0)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim lstrSql As String
        If Asc(e.KeyChar) = 13 Then
            ' Enter with a blank or rejected type reopens the fixed list; otherwise KeyF handles
            ' the key.
            If Text4.Text.Trim = vbNullString Or Not Sk_BMRStepTypeValidate(Text4) Then
                lstrSql = "EQUIPMENTS,REQUISITION,MFG PROCEDURE"
                Sk_SelectionwindowTx(Text4, lstrSql, "BMR TYPE LIST", Text10)
            Else
                KeyF(e)
            End If
        End If
    End Sub

    Private Sub Text4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.LostFocus
        Text4.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
    End Sub

    Private Sub Text4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text4.Validating
        Dim Cancel As Boolean
        ' A blank Text4 passes validation only if Sk_BMRStepTypeValidate accepts it.
        If Not Sk_BMRStepTypeValidate(Text4) Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub Text5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.TextChanged
        ' Command4 is a tab stop only while Text5 is empty.
        If Text5.Text.Trim = vbNullString Then Command4.TabStop = True Else Command4.TabStop = False
    End Sub

    Private Sub Text5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.GotFocus
        Text5.SelectAll()
        Text5.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        Dim RepName As String
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            RepName = Text5.Text.Trim
            ' Escape needs Sk_ValidReportFile to accept the trimmed name. It then writes the
            ' trimmed name back and goes to Command2 if the grid has rows, or to Command3 if it
            ' has none.
            If Sk_ValidReportFile(RepName) Then
                Text5.Text = RepName
                If dg.RowCount > 0 Then Command2.Focus() Else Command3.Focus()
            End If
        End If
    End Sub

    Private Sub Text5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        If Asc(e.KeyChar) = 39 Then e.KeyChar = Chr(0)
        KeyF(e)
    End Sub

    Private Sub Text5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.LostFocus
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(12648447)
    End Sub

    Private Sub Text5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text5.Validating
        Dim Cancel As Boolean
        Dim RepName As String
        ' LTrim with RTrim removes only spaces from both ends, whereas String.Trim in the Escape
        ' path also removes other whitespace such as tabs.
        RepName = LTrim(RTrim(Text5.Text))
        If Sk_ValidReportFile(RepName) Then
            Text5.Text = RepName
        Else
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub

End Class
