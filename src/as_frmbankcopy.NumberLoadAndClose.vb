' Handles the number box, closing and LR date box of a bank copy entry form. Pressing Escape in
' txtNo runs a check against the bankcopy table, then saves the number and optionally loads its
' rows. Closing passes txtNo and txtno1 to a further check, and validation reformats the LR date.
' P_Cl is passed to the check, shown in its message, and cleared on every exit from the key
' handler. Option Compare Text makes all text comparisons here case-insensitive.
Option Compare Text

Partial Public Class as_frmbankcopy
    Inherits System.Windows.Forms.Form

    Private Sub txtNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
        ' A failing lookup or save skips to the end, where P_Cl is cleared, instead of running on
        ' into the steps for a reserved number.
        On Error GoTo ClearCl
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            
            ' When the check returns False, the message names P_Cl as the holder of the number and
            ' focus returns to txtNo, so nothing is saved.
            If Not Sk_MultiIntNoCreatable(Me.txtNo, "sno", " ", "bankcopy", G_Con, P_Cl) Then

                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information)
                Me.txtNo.Focus()
            Else
                If SK_SavemultiIntSno(Me.txtNo, "sno", "bankcopy", G_Con) Then
                    If CheckBox1.Checked Then
                 AS_BankCopy_CallData(CInt(Val(txtNo.Text)), Me, msItem)
                        ' The box is unticked after one load, so a later Escape reloads only if
                        ' the user ticks it again.
                        CheckBox1.Checked = False
                    End If
                    If msItem.RowCount > 0 Then
                msItem.Focus()
                    Else
                        Me.txtInvNo.Focus()
                    End If
                End If
            End If

            ' This runs after either branch, so an empty number box sends focus on to cmdReject.
            If Me.txtNo.Text = "" Then
                Me.cmdReject.Focus()
            End If

        End If
ClearCl:
        P_Cl = vbNullString
    End Sub

    Private Sub invno_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles invno.Disposed

    End Sub

    Private Sub as_frmbankcopy_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        SK_CheckMultiIntSno(Me.txtNo, Me.txtno1, "SNO", "sdate", "bankcopy", G_Con)
    End Sub

    Private Sub txtLRDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLRDate.Validating
        ' Errors from the helpers or CDate are skipped, so an unparsable date leaves the text
        ' unchanged.
        On Error Resume Next
        Dim M As Integer
        If Not IsDate(txtLRDate.Text) Then
            Sk_Fulldate(txtLRDate)
            If Not Sk_IsNullMskDate(txtLRDate, 0) Then
                e.Cancel = True
            End If

            ' Focus moves to cmbType even when leaving the box was cancelled.
            cmbType.Focus()
        Else
            M = Sk_MskDateValidate(txtLRDate, 0)
            ' A result of 1 cancels leaving the box, but the text is still reformatted as
            ' dd/MM/yyyy, padding a one-digit day or month with a zero.
            If M = 1 Then
                e.Cancel = True
            End If
            txtLRDate.Text = Format(CDate(txtLRDate.Text), "dd/MM/yyyy")
        End If
        M = 0
    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Mem As New jkMemoryCleaner
        Mem.FlushMem()
    End Sub

    Private Sub txtCase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCase.TextChanged

    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged

    End Sub
End Class
