' Event handlers for the problem master form pass button clicks and key presses to GetProblem,
' AcceptProblemMaster, ShowProblemInGrid and DeleteProblem. They also call shared SK_ and JK_
' helpers to check and reserve the number typed in Text1. Every change to Text1 re-runs the number
' checks and then looks up the stored name. Escape, or leaving Text1, runs the creatable and save
' checks, and a failure keeps focus in Text1. Option Compare Text makes string comparisons in this
' file ignore case, and colour changes on the buttons, boxes and grid mark the current control.
Option Compare Text
Imports PmsConversionNet4.common
Imports System.Data.OleDb
Imports ADODB
Imports System.Drawing.Image
Imports System.StringComparer
Imports PmsConversionNet4.SK_ModGlobal
Imports PmsConversionNet4.JK_RModFunctions
Partial Friend Class Dm_FrmProblemMaster
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Call AcceptProblemMaster(Me)

    End Sub


    ''' <summary>
    ''' Enter and Leave on all three buttons swap between two fixed colours so the focused button
    ''' stands out, and On Error Resume Next keeps a colour failure from interrupting the focus
    ''' change.
    ''' </summary>
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub
    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    ''' <summary>
    ''' Escape on any of the buttons sends focus back to the number box.
    ''' </summary>
    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub


    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim Opt As String
        ' The reply is turned into a string and compared with Yes before DeleteProblem runs, and
        ' DeleteProblem rechecks Text1 against Text3 itself.
        Opt = CStr(MsgBox("Delete  !!!" & vbCr & "Are you Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo))
        If Opt = vbYes Then
            DeleteProblem(Me)
        End If
    End Sub


    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub


    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub


    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        Dim Ans As MsgBoxResult
        Ans = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If Ans = MsgBoxResult.Yes Then
            ' Auto-validation is disabled before closing, so Text1_Validating cannot cancel the
            ' close when the current number fails its checks.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If

    End Sub


    Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub


    Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub


    Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub


    Private Sub Dm_FrmProblemMaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The key is read before RejectValidate sees it along with Check1, and that value is
        ' written back afterwards. A NUL character is then marked handled so it is dropped.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Call SK_ModGlobal.RejectValidate(eventArgs, Check1)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Dm_FrmProblemMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Text1 starts with the next number from SK_NewMultiIntSNo, with empty strings passed for
        ' the current number and name.
        Text1.Text = SK_NewMultiIntSNo("Sno", "ProblemMaster", G_Con, "", "")
        ' Without this, clicking Close would first validate Text1, and a failed check could block
        ' the close.
        Command4.CausesValidation = False
        ' Text1 is skipped by Tab until Text2_Enter turns its tab stop back on.
        Text1.TabStop = False
        Call ShowProblemInGrid(Me)
    End Sub


    ''' <summary>
    ''' This handles FormClosing, so it can still cancel. A false result from SK_UnloadForm with
    ''' Check1 keeps the form open; otherwise the number check runs once more before JK_FormClosed.
    ''' </summary>
    Private Sub Dm_FrmProblemMaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean
        If Not SK_UnloadForm(Check1, "Reject ???") Then
            Cancel = True
            eventArgs.Cancel = Cancel
        Else
            Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "ProblemMaster", G_Con)

        End If
    End Sub


    Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.EnterCell
        On Error Resume Next
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.Enter
        On Error Resume Next
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent
        ' Typed characters go to Sk_Setsearchtext together with the grid, Text1, Label2 and
        ' Frame10, and the frame is then shown.
        Call Sk_Setsearchtext(MSHFlexGrid3, Text1, Label2, eventArgs.keyAscii, Frame10)
        Frame10.Visible = True
    End Sub


    Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.LeaveCell
        On Error Resume Next
        ' Leaving a cell resets its colour, so only the current cell keeps the colour set on
        ' entry.
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)

    End Sub


    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' This runs on every change, including assignments from code such as the one after a save.
        ' GetProblem runs last and fills Text2 only when Text1 and Text3 agree.
        Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "ProblemMaster", G_Con)
        Call SK_SavemultiIntSno(Text1, "Sno", "ProblemMaster", G_Con)
        Call GetProblem(Me)
    End Sub


    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        ' Selecting all lets a newly typed number replace the old one.
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub


    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Dim sUser As String = String.Empty
        ' The machine name is passed to the reservation check and shown in its failure message.
        sUser = My.Computer.Name
        Dim KeyCode As Short = eventArgs.KeyCode

        ' F2 moves focus to the grid for searching.
        If KeyCode = System.Windows.Forms.Keys.F2 Then
            MSHFlexGrid3.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape accepts the number. A number not creatable for this machine, or one that
            ' fails to save, stops here and keeps focus in Text1.
            If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "ProblemMaster", G_Con, sUser) = False Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & sUser & " ???", MsgBoxStyle.Information)
                Exit Sub
            End If

            If SK_SavemultiIntSno(Text1, "Sno", "ProblemMaster", G_Con) = False Then
                Exit Sub
            End If
            ' Check2 is cleared only once the number has passed both checks.
            If Check2.CheckState = CheckState.Checked Then
                Check2.CheckState = CheckState.Unchecked
            End If
            ' With no name yet, focus goes to Close; otherwise it goes to Accept.
            If Text2.Text.Trim = "" Then
                Command4.Focus()
            Else
                Command2.Focus()
            End If
        End If
    End Sub


    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' The same read-then-restore pattern as the form's KeyPress handler is used here around
        ' KeyF.
        Call SK_ModGlobal.KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Each key release goes to JK_PrevMultiIntSno with the table and column names. The minimum
        ' date, empty text and zero are passed as fixed extra arguments.
        Call JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "Sname", "ProblemMaster", G_Con, Date.MinValue, "", 0)
    End Sub


    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub


    ''' <summary>
    ''' Runs the same two checks as Escape, and a failure cancels leaving Text1.
    ''' </summary>
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        Dim Cancel As Boolean
        Dim sUser As String = String.Empty
        sUser = My.Computer.Name

        If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "ProblemMaster", G_Con, sUser) = False Then
            MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & sUser & " ???", MsgBoxStyle.Information)
            Cancel = True
        ElseIf SK_SavemultiIntSno(Text1, "Sno", "ProblemMaster", G_Con) = False Then
            Cancel = True
        Else
            If Check2.CheckState = CheckState.Checked Then
                Check2.CheckState = CheckState.Unchecked
            End If
        End If
        ' Cancel stays False only when both checks pass, which lets focus leave Text1.
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
    End Sub


    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        Text2.SelectAll()
        ' Reaching the name box turns Text1's tab stop back on after Load switched it off.
        If Not Text1.TabStop Then
            Text1.TabStop = True
        End If
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub


    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        ' Key handling for the name box is passed to the shared Keyb and KeyF helpers.
        Call Keyb(eventArgs)
    End Sub


    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        Call KeyF(eventArgs)
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
        End If
    End Sub


    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' Runs after the closing handler above, once the close is not cancelled.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' A new cleaner is created just for this single FlushMem call and is not kept.
        Dim jkMC As New jkMemoryCleaner()
        jkMC.FlushMem()
    End Sub
End Class
