Option Compare Text
Friend Class SK_FrmStepmaster

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' With On Error Resume Next, a failing save does not stop the next call.
        ' ShowBMRStepsnogrid therefore runs after each save attempt, just as it does after each
        ' delete and on load.
        On Error Resume Next
        AcceptBMRStepsno(Me)
        ShowBMRStepsnogrid(Me)
    End Sub

    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        ' Each of the three buttons turns red while it has focus and lime when focus leaves.
        ' Escape on any of them sends focus back to Text1.
        Command2.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        Command2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' This follows the same pattern as Command2_Click, with the delete routine in place of the
        ' save routine before the grid call.
        On Error Resume Next
        DeleteBMRStepsno(Me)
        ShowBMRStepsnogrid(Me)
    End Sub

    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        Command3.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        Command3.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        If MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "BMR Steps") = MsgBoxResult.Yes Then
            ' Validation is switched off before closing, so a Text1_Validating handler that sets
            ' Cancel cannot keep the form open.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

    Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        Command4.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        Command4.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub SK_FrmStepmaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        RejectValidate(eventArgs, Check1)
    End Sub

    Private Sub SK_FrmStepmaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Assigning Text1.Text here fires Text1_TextChanged. That handler opens its own connection
        ' and runs the check, save and load calls for this first number.
        Text1.Text = SK_NewMultiIntSNo("Sno", "BMRSteps", cn)
        ' The close button skips validation, so it can be clicked while Text1 holds a number that
        ' Text1_Validating would reject.
        Command4.CausesValidation = False
        ' Text1 stays out of the tab order until Text2_Enter turns its tab stop back on.
        Text1.TabStop = False
        cn.Close()
        ShowBMRStepsnogrid(Me)
    End Sub

    Private Sub SK_FrmStepmaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' This is the same check call that Text1_TextChanged makes before saving a new number.
        ' Here it is applied to the number still shown in Text1 when the form closes.
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "BMRSteps", cn)
        cn.Close()
        Dim erd As New jkMemoryCleaner
        erd.FlushMem()
    End Sub

    ''' <summary>
    ''' Each change of the number frees the one reserved before, reserves the new one and loads its
    ''' step.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "BMRSteps", cn)
        SK_SavemultiIntSno(Text1, "Sno", "BMRSteps", cn)
        GetBMRStepsno(Me)
        cn.Close()
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' LTrim and RTrim remove only spaces. A name of "   " therefore counts as empty, and
            ' focus goes to Command4 instead of Command2.
            If LTrim(RTrim(Text2.Text)) <> "" Then
                Command2.Focus()
            Else
                Command4.Focus()
            End If
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(eventArgs)
    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Every key released in Text1 goes to JK_PrevMultiIntSno, together with the key code, the
        ' column and table names and the open connection. F2 additionally opens a picker over the
        ' Sno and Sname columns of every row in BMRSteps.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Sname", "BMRSteps", cn, Date.MinValue, "", 0)
        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            Dim smtt As String = "Select Sno , Sname from BMRSteps"
            ' The headers, widths and flags are passed as comma-separated lists. Each list has two
            ' entries, matching the two selected columns Sno and Sname.
            Sk_MultiColSelectionWindow((Text1), smtt, cn, (Text1), "NO,STEP NAME", "1000,35000", "1,1", (0), (0), Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, smtt, 0, Nothing, "", "", 0, "", 0)
        End If
        cn.Close()
    End Sub

    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim smcname As String = My.Computer.Name
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' The order matters here. The number must first be creatable for this machine name, and
        ' only then is it saved. If either step fails, Cancel is set, which keeps focus in Text1
        ' until another number is entered.
        If Sk_MultiIntNoCreatable((Text1), "Sno", "Sname", "BMRSteps", cn, smcname) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & smcname & " ???", MsgBoxStyle.Information)
            eventArgs.Cancel = True
        ElseIf SK_SavemultiIntSno((Text1), "Sno", "BMRSteps", cn) = False Then
            eventArgs.Cancel = True
        ElseIf Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            GetBMRStepsno(Me)
            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        cn.Close()
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        Text2.SelectAll()
        ' Load turned Text1's tab stop off. The first time Text2 gets focus it is turned back on,
        ' and from then on tabbing can reach Text1.
        If Text1.TabStop = False Then Text1.TabStop = True
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        ' Keyb sees each key first. Escape then moves focus exactly as in Text1_KeyDown.
        Keyb(eventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If LTrim(RTrim(Text2.Text)) <> "" Then
                Command2.Focus()
            Else
                Command4.Focus()
            End If
        End If
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        ' KeyAscii is read before KeyF runs and written back afterwards. Any change KeyF makes to
        ' KeyChar is therefore overwritten by the original key, upper-cased.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyF(eventArgs)
        ' Names are kept in capitals and without single quotes.
        If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = KeyAscii - 32
        If KeyAscii = 39 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A single quote (39) has become 0, and setting Handled drops the key so it never reaches
        ' the text.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ' A step picked in the list is loaded through Text1.
    Private Sub dgF2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgF2.DoubleClick
        On Error Resume Next
        ' The cell in column 0 of the current row is written to Text1, which fires
        ' Text1_TextChanged. If there is no current row, the assignment error is skipped and focus
        ' still moves to Text2.
        Text1.Text = dgF2.Item(0, dgF2.CurrentRow.Index).Value
        Text2.Focus()
    End Sub

    Private Sub dgF2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgF2.KeyDown
        On Error Resume Next
        ' Pressing Enter does what a double-click does. Setting Handled stops the grid from also
        ' acting on Enter, which it would otherwise treat as a move to the next row.
        If e.KeyCode = Keys.Enter Then
            Text1.Text = dgF2.Item(0, dgF2.CurrentRow.Index).Value
            Text2.Focus()
            e.Handled = True
        End If
    End Sub
End Class
