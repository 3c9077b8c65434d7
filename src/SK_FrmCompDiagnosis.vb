' A data-entry form for CompDiagnosis records, keyed by the integer Sno in Text1 with the name in
' Text2, working through the shared connection G_Con. On load Text1 gets a new number and the grid
' is filled. Each change to Text1 runs the number through check, save and then load, in that
' order. Escape or leaving Text1 first tests whether the number can be taken on this computer.
' Command2 accepts, Command3 deletes after a prompt, and Command4 closes; closing asks about
' rejecting, rechecks the number and flushes memory.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class SK_FrmCompDiagnosis
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Hands the whole form to AcceptCompDiagnosisno, which reads its controls to accept the entry.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' On Error Resume Next
        AcceptCompDiagnosisno(Me)
    End Sub
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        ' On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        ' On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' KeyCode 27 is Escape, which sends focus back to the number box from any of the three
        ' buttons.
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim Ans As String
        ' With Option Strict Off the MsgBox result is stored as a string and compared numerically
        ' against vbYes. Only Yes deletes; No does nothing.
        Ans = MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", CInt(vbQuestion + vbYesNo))

        If Ans = vbYes Then
            Call DeleteCompDiagnosisno(Me)
        End If
    End Sub

    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        ' On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        ' On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    ''' <summary>
    ''' Command4 has CausesValidation set to False in Load, so this close is reached even while
    ''' Text1 would fail validation.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        ' On Error Resume Next
        Me.Close()
    End Sub
    Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        ' On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        ' On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command4_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub
    Private Sub SK_FrmCompDiagnosis_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    ''' <summary>
    ''' SK_NewMultiIntSNo supplies the starting number from the Sno column of CompDiagnosis.
    ''' </summary>
    Private Sub SK_FrmCompDiagnosis_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next
        Text1.Text = SK_NewMultiIntSNo("Sno", "CompDiagnosis", G_Con, "", "")
        ' Lets the Close button take focus without first running Text1_Validating.
        Command4.CausesValidation = False
        ' Text1 stays out of the tab order until Text2 is first entered, which turns it back on.
        Text1.TabStop = False
        Call ShowCompDiagnosisnogrid(Me)
    End Sub
    ''' <summary>
    ''' SK_UnloadForm is given Check1 and the prompt "Reject ???"; a False result keeps the form
    ''' open.
    ''' </summary>
    Private Sub SK_FrmCompDiagnosis_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' On Error Resume Next
        Dim Cancel As Boolean = eventArgs.Cancel
        If SK_UnloadForm(Check1, "Reject ???") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Runs the same check on Text1 and Text3 as TextChanged does, one last time as the form goes
    ''' away.
    ''' </summary>
    Private Sub SK_FrmCompDiagnosis_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' On Error Resume Next
        Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Diagnosisname", "CompDiagnosis", G_Con)
    End Sub
    Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.EnterCell
        ' On Error Resume Next
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.Enter
        ' On Error Resume Next
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    ''' <summary>
    ''' Each key typed in the grid goes to Sk_Setsearchtext along with Text1 and Label2, and Frame10
    ''' is then shown so the search stays in view.
    ''' </summary>
    Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent
        ' On Error Resume Next
        Sk_Setsearchtext(MSHFlexGrid3, Text1, Label2, eventArgs.keyAscii, Frame10)
        Frame10.Visible = True
    End Sub
    Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.LeaveCell
        ' On Error Resume Next
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
    End Sub
    ''' <summary>
    ''' The order matters: the number is checked against the name column, then saved or reserved,
    ''' and only after that does GetCompDiagnosisno load the record into the form.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' On Error Resume Next
        Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Diagnosisname", "CompDiagnosis", G_Con)
        Call SK_SavemultiIntSno(Text1, "Sno", "CompDiagnosis", G_Con)
        Call GetCompDiagnosisno(Me)
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        ' On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        ' On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim valid As Boolean
        Dim pcName As String = String.Empty
        pcName = My.Computer.Name

        ' KeyCode 113 is F2, which jumps to the grid for a search.
        If KeyCode = 113 Then
            MSHFlexGrid3.Focus()
        End If

        If KeyCode = 27 Then
            ' ActiveControl is passed here, while Text1_Validating passes Text1 itself; the name
            ' of this computer is passed to the creatable check.
            If Sk_MultiIntNoCreatable(Me.ActiveControl, "Sno", "Diagnosisname", "CompDiagnosis", G_Con, pcName) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & pcName & " ???", MsgBoxStyle.Information)
                valid = True
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "CompDiagnosis", G_Con) = True Then
                    ' When Check2 is checked, the record is loaded once and Check2 is cleared, so
                    ' the next save skips this reload.
                    If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Call GetCompDiagnosisno(Me)
                        Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    ' With no name entered, focus goes to Close; otherwise it goes to Accept.
                    If Text2.Text.Trim = "" Then
                        Command4.Focus()
                    Else
                        Command2.Focus()
                    End If
                End If

            End If
        End If


    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        ' On Error Resume Next
        KeyF(eventArgs)
    End Sub
    ''' <summary>
    ''' On key release, SK_PrevMultiIntSno gets the key event together with Text1 and the table and
    ''' column names.
    ''' </summary>
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        ' On Error Resume Next
        Call SK_PrevMultiIntSno(eventArgs, Text1, "Sno", "Diagnosisname", "CompDiagnosis", G_Con, #1/4/1890#, "")

    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' Uses the same creatable-then-save logic as the Escape branch of KeyDown. If either step
    ''' fails, Cancel keeps focus in Text1 and the focus change is blocked.
    ''' </summary>
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        ' On Error Resume Next
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim pcName As String = String.Empty
        pcName = My.Computer.Name

        If Sk_MultiIntNoCreatable((Text1), "Sno", "Diagnosisname", "CompDiagnosis", G_Con, pcName) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & pcName & " ???", MsgBoxStyle.Information)
            Cancel = True
        Else
            If SK_SavemultiIntSno(Text1, "Sno", "CompDiagnosis", G_Con) = True Then ' Save
                If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    Call GetCompDiagnosisno(Me)
                    Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            Else
                ' A failed save blocks leaving Text1 too, not just a number that cannot be taken.
                Cancel = True
            End If

        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        ' On Error Resume Next

    End Sub
    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        ' On Error Resume Next
        Text2.SelectAll()
        ' The first entry into Text2 puts Text1 back in the tab order, undoing the setting made in
        ' Load.
        If Text1.TabStop = False Then
            Text1.TabStop = True
        End If
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Only Keyb is called; KeyCode is read but nothing else uses it.
        Keyb(eventArgs)
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        ' On Error Resume Next
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
            eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
        End If
        KeyF(eventArgs)
    End Sub
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text2_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.Move
    End Sub
    Private Sub JK_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' This second FormClosed handler runs on every close that the reject prompt lets through.
        Dim MemoryCleanser As jkMemoryCleaner
        ' A fresh jkMemoryCleaner is made on each close, so nothing is kept from one closing to
        ' the next.
        MemoryCleanser = New jkMemoryCleaner
        Call MemoryCleanser.FlushMem()
    End Sub
End Class
