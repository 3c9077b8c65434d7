' A Windows Forms entry screen for records in the CompSideeffect table, keyed by the integer
' column Sno with the name column Sname. On load, Text1 receives a number from SK_NewMultiIntSNo
' and the grid is filled by ShowCompSideeffectnogrid. Every change to Text1 runs the check, save
' and get helpers in that order. Escape or leaving Text1 checks whether the number can be used on
' this computer. Command2 accepts, Command3 deletes after a prompt, and Command4 closes. Picking a
' row in dg copies its first cell into Text1. Option Compare Text makes string comparisons in this
' file case-insensitive.
Option Compare Text
Friend Class SK_FrmCompSideEffect


    ''' <summary>
    ''' Accepts the current entry. A save that fails inside AcceptCompSideeffectno is shown to the
    ''' user in a message there.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Any runtime error raised by the call is ignored here, so a failure that
        ' AcceptCompSideeffectno does not report itself leaves no trace.
        On Error Resume Next

        SK_MODCOMPSIDEEFFECT.AcceptCompSideeffectno(Me)

    End Sub

    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        ' OLE colours are stored as blue-green-red, so &H80FF& means red FF, green 80, blue 00,
        ' which is orange; the Leave handler's &HFF00& is pure green.
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        ' Key code 27 is Escape, so pressing Escape on any of the three buttons sends focus back
        ' to the number box.
        If KeyCode = 27 Then
            Text1.Focus()

        End If


    End Sub



    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click


        Dim dResult As String

        dResult = CStr(MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question))

        ' MsgBox returns MsgBoxResult.Yes, whose value is 6. CStr turns it into the string "6",
        ' which compares equal to 6 after numeric conversion, so only a Yes answer deletes.
        If dResult = 6 Then

            SK_MODCOMPSIDEEFFECT.DeleteCompSideeffectno(Me)

        End If


    End Sub

    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error Resume Next

        Dim dResult As MsgBoxResult


        dResult = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)


        If dResult = MsgBoxResult.Yes Then

            ' Validation is turned off before closing so that Text1_Validating cannot cancel the
            ' focus change and block the close when the number is reserved.
            AutoValidate = System.Windows.Forms.AutoValidate.Disable

            Me.Close()


        End If


    End Sub

    Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode


        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub

    Private Sub SK_FrmCompSideEffect_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress


        ' Each key press the form receives is passed with Check1 to RejectValidate. FormClosed
        ' passes the same Check1 to SK_UnloadForm.
        SK_MODGLOBAL.RejectValidate(eventArgs, Check1)

    End Sub

    Private Sub SK_FrmCompSideEffect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Setting Text1 here fires Text1_TextChanged, so the check, save and get for this number
        ' run before the grid is filled.
        Text1.Text = SK_MODGLOBAL.SK_NewMultiIntSNo("Sno", "CompSideeffect", G_Con, "", "")


        ' With CausesValidation off, moving focus to Close does not run Text1_Validating, so the
        ' user can leave a rejected number.
        Command4.CausesValidation = False

        ' Text1 stays out of the tab order until Text2 first gets focus, where Text2_Enter turns
        ' TabStop back on.
        Text1.TabStop = False

        SK_MODCOMPSIDEEFFECT.ShowCompSideeffectnogrid(Me)

    End Sub


    Private Sub SK_FrmCompSideEffect_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' When SK_UnloadForm returns False, the check is skipped. JK_FormClosed handles the same
        ' event separately, so its memory flush still runs.
        If SK_MODGLOBAL.SK_UnloadForm(Check1, "Reject ???") = False Then
            Exit Sub
        End If


        Call SK_MODGLOBAL.SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "CompSideeffect", G_Con)

    End Sub

    Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

    End Sub

    Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
    End Sub

    Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent)

        On Error Resume Next

        ' Any key press in the flex grid makes Frame10 visible.
        Frame10.Visible = True


    End Sub

    Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

    End Sub

    ''' <summary>
    ''' This runs on every change, including typed keys and values set from Load or from dg, so each
    ''' keystroke can save and reload.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged

        Call SK_MODGLOBAL.SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "CompSideeffect", G_Con)

        Call SK_MODGLOBAL.SK_SavemultiIntSno(Text1, "Sno", "CompSideeffect", G_Con)

        SK_MODCOMPSIDEEFFECT.GetCompSideeffectno(Me)

    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim strComputername As String = String.Empty
        ' The machine name is passed to the reservation check and shown in the refusal message.
        strComputername = My.Computer.Name


        If KeyCode = System.Windows.Forms.Keys.F2 Then

            ' F2 jumps to the list. A key press or double-click there loads the chosen row's
            ' number.
            dg.Focus()

        End If

        If KeyCode = 27 Then


            ' If the number cannot be used from this machine, the message is shown and the jump
            ' skips all remaining steps, so focus stays in Text1.
            If SK_MODGLOBAL.Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "CompSideeffect", G_Con, strComputername) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & strComputername & " ???", MsgBoxStyle.Information)

                GoTo Cancel
            End If

            ' A False result from the save leaves focus where it is. On success, the record is
            ' reloaded once if Check2 is set. Focus then goes to Close when the name is blank, or
            ' to Accept when it is filled.
            If SK_MODGLOBAL.SK_SavemultiIntSno(Text1, "Sno", "CompSideeffect", G_Con) = False Then

            Else

                If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then

                    SK_MODCOMPSIDEEFFECT.GetCompSideeffectno(Me)

                    Check2.CheckState = System.Windows.Forms.CheckState.Unchecked

                End If

                If Text2.Text.Trim() = "" Then

                    Command4.Focus()

                Else

                    Command2.Focus()


                End If

            End If

        End If

Cancel:

    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress

        SK_MODGLOBAL.KeyF(eventArgs)

        ' Check2 is handed to SK_SerialNoValidate here. KeyDown and Validating reload the record
        ' only while Check2 is checked, and then clear it.
        SK_MODGLOBAL.SK_SerialNoValidate(eventArgs, Check2)

    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp

        ' Each key release in the number box is passed to SK_PrevMultiIntSno with the same table
        ' and column names used by the other helpers.
        Call SK_MODGLOBAL.SK_PrevMultiIntSno(eventArgs, Text1, "Sno", "Sname", "CompSideeffect", G_Con, #1/4/1890#, "")

    End Sub

    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave

        Text1.BackColor = System.Drawing.Color.White

    End Sub

    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        ' The flag starts as the event's own Cancel value and is written back at the label, so
        ' both failure paths keep focus in Text1.
        Dim Cancel As Boolean = eventArgs.Cancel

        Dim strComputername As String = String.Empty

        strComputername = My.Computer.Name

        If SK_MODGLOBAL.Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "CompSideeffect", G_Con, strComputername) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & strComputername & " ???", MsgBoxStyle.Information)

            Cancel = True
            GoTo Cancel

        End If

        If SK_MODGLOBAL.SK_SavemultiIntSno(Text1, "Sno", "CompSideeffect", G_Con) = False Then
            Cancel = True

        Else

            ' Same success path as Escape in Text1_KeyDown, but without moving focus.
            If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then

                SK_MODCOMPSIDEEFFECT.GetCompSideeffectno(Me)

                Check2.CheckState = System.Windows.Forms.CheckState.Unchecked

            End If

        End If
Cancel:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        On Error Resume Next

    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter

        Text2.SelectAll()

        If Text1.TabStop = False Then

            ' This re-enables tabbing into the number box, which Load removed.
            Text1.TabStop = True

        End If

        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown

        Keyb(eventArgs)


    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress

        ' Codes 97 to 122 are the lowercase letters a to z, so "b" (98) becomes "B". Digits,
        ' punctuation and other characters pass through unchanged.
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then

            eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)

        End If

        SK_MODGLOBAL.KeyF(eventArgs)

    End Sub
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave

        Text2.BackColor = System.Drawing.Color.White


    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown

        ' The RowCount guard avoids reading an empty grid. Any key in the list copies the first
        ' cell of the current row into Text1, which fires TextChanged and loads that record.
        If dg.RowCount > 0 Then
            Text1.Text = dg.CurrentRow.Cells(0).Value.ToString

            Text2.Focus()

            Text2.SelectAll()
        End If

    End Sub
    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick

        If dg.RowCount > 0 Then
            ' Same as the KeyDown path, but on double-click, so the user lands in the name box
            ' with it selected.
            Text1.Text = dg.CurrentRow.Cells(0).Value.ToString

            Text2.Focus()

            Text2.SelectAll()
        End If

    End Sub
    Private Sub JK_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A new jkMemoryCleaner is created and FlushMem is called each time the form closes.
        Dim jkMp As New jkMemoryCleaner
        jkMp.FlushMem()
    End Sub

End Class
