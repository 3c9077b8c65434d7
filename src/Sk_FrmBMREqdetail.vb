' Runs an equipment-detail entry form: a serial number in Text1 is checked against table BMREq, a
' protocol name in Text2 against batchtable, an equipment name in Text4 against Eqmaster, and grid
' dg plus a hidden panel Frame11 of upper-case fields complete the entry. Handlers that call the
' lookup helpers open a new ADODB connection from PmsConMfg, pass it along with table and column
' names, and close it before returning. Escape moves focus forward from Text1 to Text3, Text5 and
' the Accept or Close button, and the buttons send it back to Text1. Validating handlers keep
' focus in Text1, Text2 or Text4 until their helper accepts the value. Option Compare Text makes
' the file's = string tests ignore case.
Option Compare Text
Imports ADODB
Partial Friend Class Sk_FrmBMREqdetail
	Inherits System.Windows.Forms.Form
''' <summary>
''' Asks for confirmation before passing the whole form to Sk_DeleteBMREqdetailSno, so the delete
''' routine reads whatever the form's fields hold at that moment.
''' </summary>
Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
    On Error Resume Next
    Dim jposAns As String = String.Empty
    ' jposAns is a String here, so the dialog result is converted before it is compared with
    ' vbYes. Only Yes reaches the delete; No or a closed dialog does nothing.
    jposAns = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
    If jposAns = vbYes Then
        Sk_DeleteBMREqdetailSno(Me)
    End If
End Sub
Private Sub Command1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
    On Error Resume Next
    Command1.BackColor = Color.Lime

End Sub
Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
    On Error Resume Next
    ' 27 is the Escape key code. On every button, Escape sends focus back to the serial-number box
    ' instead of moving forward.
    If e.KeyCode = 27 Then
        Text1.Focus()
    End If

End Sub
Private Sub Command1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
    On Error Resume Next
    Command1.BackColor = Color.Lime

End Sub
''' <summary>
''' Accept runs without a confirmation prompt and without On Error Resume Next, so an error raised
''' inside Sk_AcceptBMREqdetailSno reaches the caller.
''' </summary>
Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
    Sk_AcceptBMREqdetailSno(Me)

End Sub
Private Sub Command2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
    On Error Resume Next
    If e.KeyCode = 27 Then
        Text1.Focus()
    End If

End Sub
Private Sub Command3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click
    On Error Resume Next
    ' The dialog title is passed only here. The delete prompt above uses the default title.
    Dim jposAns As MsgBoxResult = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Equipment Detail")
    If jposAns = vbYes Then
        ' Closing a form validates the active control first. Text1, Text2 and Text4 set e.Cancel
        ' when their value is rejected, which would otherwise stop the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Close()
    End If

End Sub
Private Sub Command3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
    On Error Resume Next
    If e.KeyCode = 27 Then
        Text1.Focus()
    End If

End Sub
''' <summary>
''' Rebuilds dg from the form's current state. Text4's selection window sends focus here after an
''' equipment name is picked.
''' </summary>
Private Sub Command5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command5.Click
    Sk_FillBMREqdetailGrid(Me)
End Sub
Private Sub Sk_FrmBMREqdetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Errors during preparation are skipped, so the form still opens with whatever
    ' SK_PrepareBMREqdetailForm managed to set.
    On Error Resume Next
    SK_PrepareBMREqdetailForm(Me)
    ' Lets a click on Close go through without first firing the focused box's Validating handler,
    ' so a rejected entry cannot trap the user.
    Command3.CausesValidation = False
    ' Text1 is left out of the tab order only until Text2 first gets focus; Text2_GotFocus turns
    ' it back on.
    Text1.TabStop = False
    Text2.Select()
End Sub
Private Sub Sk_FrmBMREqdetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    On Error Resume Next
    ' The form-level key press passes each character to RejectValidate together with Check1.
    Call RejectValidate(e, Check1)
End Sub
Private Sub Sk_FrmBMREqdetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    On Error Resume Next
    ' Opens a connection only to run SK_CheckMultiIntSno on the serial number before the form goes
    ' away. With On Error Resume Next, a failure here does not cancel the close.
    Dim RsSno As ADODB.Connection = New ADODB.Connection
    ' The two empty strings are the user name and password, and -1 is ADODB's unspecified connect
    ' option, so credentials come from PmsConMfg alone.
    RsSno.Open(PmsConMfg, "", "", -1)
    Call SK_CheckMultiIntSno(Text1, Text9, "Sno", "ProtocolName", "BMREq", RsSno)
    RsSno.Close()
    GC.Collect()
End Sub
''' <summary>
''' Runs on every change to Text1, keystrokes included, and opens and closes a connection each time.
''' The order is check, then save the number, then load the record through Sk_GetBMREqdetailSno.
''' There is no error trap, so a failed open or helper call raises straight to the caller.
''' </summary>
Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    Call SK_CheckMultiIntSno(Text1, Text9, "Sno", "ProtocolName", "BMREq", Rs)
    Call SK_SavemultiIntSno(Text1, "Sno", "BMREq", Rs)
    Sk_GetBMREqdetailSno(Me)
    Rs.Close()
End Sub
Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
    On Error Resume Next
    Text1.SelectAll()
    Text1.BackColor = Color.Lime

End Sub
Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
    On Error Resume Next

    ' Starts as the machine name and is passed to Sk_MultiIntNoCreatable. The message below quotes
    ' whatever it holds after that call.
    Dim userfield24 As String = String.Empty
    userfield24 = My.Computer.Name
    Dim Rs As ADODB.Connection = New ADODB.Connection

    Rs.Open(PmsConMfg, "", "", -1)

    ' In Text1, Escape accepts the number instead of leaving it. If the number cannot be created,
    ' focus stays put. If it saves, focus moves on to Text3.
    If e.KeyCode = Keys.Escape Then
        If Sk_MultiIntNoCreatable(Text1, "Sno", "ProtocolName", "BMREq", Rs, userfield24) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & userfield24 & " ???", MsgBoxStyle.Information)
            Text1.Focus()
            ' Jumps over the save so that the connection is still closed at lastline.
            GoTo lastline
        End If
        If SK_SavemultiIntSno(Text1, "Sno", "BMREq", Rs) = True Then
            ' Check2 acts as a one-shot flag: the record is loaded once and the flag is cleared,
            ' so a later Escape saves without reloading. Check2 is also handed to
            ' SK_SerialNoValidate in Text1_KeyPress.
            If Check2.Checked Then
                Sk_GetBMREqdetailSno(Me)
                Check2.Checked = False
            End If
            Text3.Focus()
        End If
    End If
lastline:
    Rs.Close()

End Sub
Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
    ' KeyF runs before the serial-number check and KeyValidate after it, all on the same event
    ' args, so each one sees any change the earlier one made to the key.
    Call KeyF(e)
    Call SK_SerialNoValidate(e, Check2)
    Call KeyValidate(e)
End Sub
Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
    On Error Resume Next
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    ' Runs on every key release, not only F2, and passes the raw key code together with
    ' placeholder date, text and number arguments.
    Call JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Protocolname", "BMREq", Rs, Date.MinValue, "", 0)
    If e.KeyCode = System.Windows.Forms.Keys.F2 Then
        Dim tmp, tmp1, tmp2 As String
        Dim tmp3 As String
        ' The heading list, the two number lists and the SELECT each have 13 entries, matched by
        ' position, so a new column needs an entry in all four. Because of that pairing, heading
        ' REMARKS1 sits over column Remarks, REMARKS2 over Remarks1, and so on.
        tmp = "NO,PROTOCOL NAME,N.ITEMS,REMARKS1,REMARKS2,REMARKS3,REMARKS4,REMARKS5,REMARKS6,REMARKS7,REMARKS8,REMARKS9,REMARKS10"
        tmp1 = "1000,2000,1000,5000,5000,5000,5000,5000,5000,5000,5000,5000,5000"
        tmp2 = "1,1,1,1,1,1,1,1,1,1,1,1,1"
        tmp3 = "SELECT BMREq.Sno, BMREq.Protocolname, BMREq.nitems, BMREq.Remarks, BMREq.Remarks1, BMREq.Remarks2, BMREq.Remarks3, BMREq.Remarks4, BMREq.Remarks5, BMREq.Remarks6, BMREq.Remarks7, BMREq.Remarks8, BMREq.Remarks9 FROM BMREq Order By BMREq.Sno"
        ' The chosen value goes back into Text1, and the rows come from every BMREq entry ordered
        ' by Sno.
        Call Sk_MultiColSelectionWindow(Text1, tmp3, Rs, Text1, tmp, tmp1, tmp2, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, tmp3, 0, Nothing, "", "", 0, "", 0)
    End If
    Rs.Close()

End Sub
Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
    ' Here userfield24 is not given the machine name before Sk_MultiIntNoCreatable runs, unlike in
    ' Text1_KeyDown.
    Dim userfield24 As String
    Dim cancl As Boolean
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    ' Performs the same create-then-save checks as Text1_KeyDown's Escape branch. Here a failure
    ' cancels validation, so focus cannot leave Text1 until a number is accepted or saved.
    If Sk_MultiIntNoCreatable(Text1, "Sno", "ProtocolName", "BMREq", Rs, userfield24) = False Then
        MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & userfield24 & " ???", MsgBoxStyle.Information)
        cancl = True
        e.Cancel = True
        GoTo lastline
    End If
    If SK_SavemultiIntSno(Text1, "Sno", "BMREq", Rs) = False Then
        e.Cancel = True
        GoTo lastline
    End If
    ' Loads the record only while Check2 is set, then clears it, as on Escape.
    If Check2.Checked Then
        Sk_GetBMREqdetailSno(Me)
        Check2.Checked = False
    End If
lastline:
    Rs.Close()
End Sub
Private Sub Text2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.DoubleClick
    On Error Resume Next

    Dim Y As String
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    ' A fresh Sk_FrmSelectionJK is assigned before every call to Sk_Selectionwindow in this file,
    ' so each list starts from a new instance.
    Sk_FrmSelection = New Sk_FrmSelectionJK
    Y = "Select batchtablename As B From batchtable Order By batchtablename"
    ' Lists every batchtablename for the user to pick one into Text2, with Text3 given as the next
    ' control. SK_Strvalidate then checks the pick and passes Text7 along with column Sno.
    Sk_Selectionwindow(Text2, Y, "PROTOCOLS LIST", Rs, Text3, Nothing, Nothing)
    Call SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", Rs, "")
    Rs.Close()
End Sub
Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
    Call Sk_RemoveBMREqdetailGridItem(Me)
End Sub
Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
    ' Keys.Enter is 13, the same value Asc returns for a carriage return, so Enter in the grid
    ' removes an item just as a double-click does.
    If Asc(e.KeyChar) = Keys.Enter Then
        Call Sk_RemoveBMREqdetailGridItem(Me)
    End If
End Sub
Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
    ' F9 without Shift matches this test and the next one. The later Focus call wins, so the final
    ' stop is Text4.
    If e.Shift = 2 And e.KeyCode = Keys.A Or e.Shift = 0 And e.KeyCode = Keys.F9 Then
        Text3.Focus()
    End If
    Dim Control As Object = e.Control
    If (e.KeyCode = Keys.A And Control) Or (e.KeyCode = Keys.F9) Then
        Text4.Focus()
    End If
    ' Escape from the grid moves to Accept, with no check on how many rows it holds.
    If e.KeyCode = Keys.Escape Then
        Command2.Focus()
    End If
End Sub
Private Sub Text2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.GotFocus
    On Error Resume Next
    Text2.SelectAll()

    If Text1.TabStop = False Then
        Text1.TabStop = True
    End If
    Text2.BackColor = Color.Lime

End Sub
''' <summary>
''' Escape leaves Text2 only when it is blank or SK_Strvalidate accepts it. VB's Or evaluates both
''' sides, so the lookup runs even when the box is blank.
''' </summary>
Private Sub Text2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
    On Error Resume Next

    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    Call Keyb(e)


    If e.KeyCode = 27 Then
        If Text2.Text.Trim = "" Or SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", Rs, "") = True Then
            Text3.Focus()
        End If
    End If
    Rs.Close()

End Sub
Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
    Dim Y As String = String.Empty
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    ' Codes 97 to 122 are a to z. For example, b (98) becomes B before it reaches the box.
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
    ' Enter on a blank or unknown protocol opens the protocol list. Enter on a known one goes to
    ' KeyF instead.
    If Asc(e.KeyChar) = 13 Then
        If Text2.Text.Trim = "" Or SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", Rs, "") = False Then
            Y = "Select batchtablename As B From batchtable Order By batchtablename"
            Sk_FrmSelection = New Sk_FrmSelectionJK
            Sk_Selectionwindow(Text2, Y, "PROTOCOLS LIST", Rs, Text3, Nothing, Nothing)
            Call SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", Rs, "")
        Else
            Call KeyF(e)
        End If
    End If
    Rs.Close()
End Sub
Private Sub Text2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
    On Error Resume Next
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    ' The same SK_Strvalidate test used on Escape and Enter; if it fails, focus stays in Text2.
    If SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", Rs, "") = False Then
        e.Cancel = True
    End If
    Rs.Close()
End Sub
Private Sub Text28_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text28.TextChanged
End Sub
Private Sub Text28_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text28.GotFocus
    Text28.SelectAll()
End Sub
''' <summary>
''' The Text28 to Text37 boxes all live on Frame11. Escape from any of them returns to Text5, whose
''' GotFocus hides the frame again.
''' </summary>
Private Sub Text28_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text28.KeyDown
    On Error Resume Next
    Call Keyb(e)
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If

End Sub
Private Sub Text28_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text28.KeyPress
    ' Text28 to Text37 call KeyF before upper-casing, so KeyF sees the key as typed.
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text29_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text29.TextChanged

End Sub
Private Sub Text29_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text29.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If

End Sub
Private Sub Text29_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text29.GotFocus
    Text29.SelectAll()
End Sub
Private Sub Text29_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text29.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.TextChanged

End Sub
Private Sub Text3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.GotFocus
    Text3.SelectAll()
    Text3.BackColor = Color.Lime
End Sub
Private Sub Text3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
    On Error Resume Next
    ' F9 without Shift sends focus from Text3 to the grid. Keyb still runs afterwards on the same
    ' key.
    If e.Shift = 2 And e.KeyCode = Keys.A Or e.Shift = 0 And e.KeyCode = Keys.F9 Then
        dg.Focus()
    End If

    Call Keyb(e)
    Dim Control As Object = ((e.Shift And 2) > 0)
    ' Escape from Text3 goes to Text5 whatever Text3 holds; no lookup guards this field.
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
    Call KeyF(e)
    Call KeyValidate(e)
End Sub
Private Sub Text30_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text30.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text30_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text30.GotFocus
    Text30.SelectAll()
End Sub
Private Sub Text30_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text30.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text31_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text31.TextChanged
End Sub
Private Sub Text31_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text31.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text31_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text31.GotFocus
    Text31.SelectAll()
End Sub
Private Sub Text31_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text31.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text32_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text32.TextChanged
End Sub
Private Sub Text32_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text32.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text32_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text32.GotFocus
    Text32.SelectAll()
End Sub
Private Sub Text32_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text32.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text34_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text34.TextChanged
End Sub
Private Sub Text34_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text34.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text34_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text34.GotFocus
    Text34.SelectAll()
End Sub
Private Sub Text34_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text34.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text35_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text35.TextChanged
End Sub
Private Sub Text35_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text35.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text35_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text35.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text35_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text35.GotFocus
    Text35.SelectAll()
End Sub
Private Sub Text36_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text36.TextChanged
End Sub
Private Sub Text36_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text36.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text36_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text36.GotFocus
    Text36.SelectAll()
End Sub
Private Sub Text36_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text36.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text37_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text37.TextChanged
End Sub
Private Sub Text37_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text37.KeyDown
    If e.KeyCode = 27 Then
        Text5.Focus()
    End If
End Sub
Private Sub Text37_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text37.KeyPress
    Call KeyF(e)
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End If
End Sub
Private Sub Text37_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text37.GotFocus
    Text37.SelectAll()
End Sub
Private Sub Text4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.TextChanged
    On Error Resume Next
    ' Command9, which opens the equipment master form, is reachable by Tab only while Text4 is
    ' blank.
    If Text4.Text.Trim = "" Then
        Command9.TabStop = True
    Else
        Command9.TabStop = False
    End If
End Sub
Private Sub Text4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.DoubleClick
    On Error Resume Next
    Dim S As String = String.Empty
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    S = ""
    S = "Select name As B From Eqmaster Order By name"
    Sk_FrmSelection = New Sk_FrmSelectionJK
    ' The equipment list fills Text4 and names Command5 as the next control. SK_Strvalidate then
    ' checks the pick against Eqmaster and passes Text8 along with column Sno.
    Sk_Selectionwindow(Text4, S, "EQUIPMENT LIST", Rs, Command5, Nothing, Nothing)
    SK_Strvalidate(Text4, Text8, "Sno", "name", "Eqmaster", Rs, "")
    Rs.Close()
End Sub
Private Sub Text4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
    On Error Resume Next
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    Call Keyb(e)
    Dim Control As Object = e.Control
    ' Ctrl+A or F9 moves to the grid and raises its cell borders. F9 also matches the test further
    ' down, so the same two steps run twice.
    If (e.KeyCode = Keys.A And Control) Or (e.KeyCode = Keys.F9) Then
        dg.Focus()
        dg.CellBorderStyle = DataGridViewCellBorderStyle.Raised
    End If

    If e.KeyCode = 27 Then
        ' Escape leaves Text4 only when it is blank or a known Eqmaster name. An unknown name
        ' keeps focus here.
        If Text4.Text.Trim = "" Or SK_Strvalidate(Text4, Text8, "Sno", "name", "Eqmaster", Rs, "") = True Then
            Text5.Focus()
        End If
    End If
    If e.KeyCode = Keys.F9 Then
        dg.Focus()
        dg.CellBorderStyle = DataGridViewCellBorderStyle.Raised
    End If
    Rs.Close()

End Sub
Private Sub Text4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.GotFocus
    Text4.SelectAll()
    Text4.BackColor = Color.Lime
End Sub
Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
    On Error Resume Next
    Dim Y As String
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    ' A new selection form is assigned on every key press in Text4, even when no list is opened.
    Sk_FrmSelection = New Sk_FrmSelectionJK
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        e.KeyChar = UCase(e.KeyChar)
    End If
    ' Enter on a blank or unknown equipment name opens the list. Otherwise KeyF gets the key.
    If Asc(e.KeyChar) = 13 Then
        If Text4.Text.Trim = "" Or SK_Strvalidate(Text4, Text8, "Sno", "name", "Eqmaster", Rs, "") = False Then
            Y = "Select name As B From Eqmaster Order By name"
            Sk_Selectionwindow(Text4, Y, "EQUIPMENT LIST", Rs, Command5, Nothing, Nothing)
            SK_Strvalidate(Text4, Text8, "Sno", "name", "Eqmaster", Rs, "")
        Else
            Call KeyF(e)
        End If
    End If
    Rs.Close()

End Sub
Private Sub Text4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text4.Validating
    On Error Resume Next
    Dim Rs As ADODB.Connection = New ADODB.Connection
    Rs.Open(PmsConMfg, "", "", -1)
    ' Keeps focus in Text4 until SK_Strvalidate accepts the name.
    If SK_Strvalidate(Text4, Text8, "Sno", "name", "Eqmaster", Rs, "") = False Then
        e.Cancel = True
    End If
    Rs.Close()
End Sub
Private Sub Text5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.TextChanged
End Sub
Private Sub Text5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.GotFocus
    On Error Resume Next
    Text5.SelectAll()
    ' Hides the extra-field panel whenever Text5 gets focus, including when Escape from one of the
    ' panel's boxes returns here.
    Frame11.Visible = False
    Text5.BackColor = Color.Lime
End Sub
Private Sub Text5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
    On Error Resume Next
    Call Keyb(e)
    Dim Control As Object = e.Control
    ' Ctrl+Insert shows Frame11 at a fixed position and size, then focuses Text37 as its first
    ' field.
    If e.KeyCode = Keys.Insert Then
        If Control Then
            With Frame11
                .Height = 4095
                .Top = 1740
                .Left = 60
                .Width = 11655
                .Visible = True
                Text37.Focus()
            End With
        End If
    End If
    If e.KeyCode = Keys.Escape Then
        ' The grid has no new-row placeholder because AllowUserToAddRows is False. This test
        ' therefore needs one or more equipment rows; with none, focus goes to Close.
        If dg.Rows.Count > 0 Then
            Command2.Focus()
        Else
            Command3.Focus()
        End If
    End If
End Sub
Private Sub Text5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
    If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
        ' Upper-cases by subtracting 32 from the code, so a (97) becomes A (65). KeyF runs after
        ' this, so it sees the upper-case key, which is the reverse of the order in Text28 to
        ' Text37.
        e.KeyChar = Chr(Asc(e.KeyChar) - 32)
    End If
    Call KeyF(e)
End Sub
Private Sub Text2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
End Sub
Private Sub Command9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command9.Click
    ' Opens a new equipment master form through SK_MasterForm and passes Text4 along with it.
    Dim F6 As New SK_frmEqmaster
    Call SK_MasterForm(Text4, F6, 0)
End Sub
Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick
End Sub
Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Runs after Closing has already checked the serial number and closed its own connection.
    Dim clean As New jkMemoryCleaner
    Call clean.FlushMem()
End Sub
Private Sub Text4_MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.MarginChanged

End Sub
Private Sub Text2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.LostFocus
    ' On losing focus, Text2 and Text4 go from the Lime they get on focus to the OLE color
    ' &HC0FFFF, while Text3 goes back to white.
    Text2.BackColor = ColorTranslator.FromOle(&HC0FFFF)
End Sub
Private Sub Text4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.LostFocus
    Text4.BackColor = ColorTranslator.FromOle(&HC0FFFF)
End Sub
Private Sub Text5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.LostFocus
End Sub
Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub
Private Sub Text3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.LostFocus
    On Error Resume Next
    ' Text3 also selects its whole text on leaving, not only on entering.
    Text3.SelectAll()
    Text3.BackColor = Color.White
End Sub
Private Sub Text5_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.HandleCreated
    ' Sets Text5's starting color once its window handle exists. GotFocus later turns it Lime, and
    ' its LostFocus handler leaves the color as it is.
    Text5.BackColor = Color.White
End Sub


End Class
