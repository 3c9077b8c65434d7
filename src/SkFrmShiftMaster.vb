' Edits ShiftMaster rows (serial number, shift name, from and to times) through a WinForms form
' over OleDb. Any change to txtno, typed or set by code, fires txtno_TextChanged, which calls
' ShiftTimeRead to load the matching row and switch the form between Accept mode for a new number
' and Modify mode for an existing one, with Delete enabled only for an existing one. BtnAccept
' saves by deleting and then re-inserting the row in one transaction, and ShiftMasterDelete
' removes it and then reassigns txtno so the form reloads. Load copies G_Con's connection string
' into ADOStrcnn1 before anything opens a connection. Each non-empty handler runs under On Error
' Resume Next, and Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text

Imports System.Data.OleDb

Public Class SkFrmShiftMaster

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Saves the shown shift as an upsert keyed on Val(Sno): for txtno "7" the row whose Sno
    ''' evaluates to 7 is deleted and a new row 7 is inserted. Val ignores trailing non-digits, so
    ''' "7a" also gives 7, and an empty box gives 0. An empty name or a True result from
    ''' SK_DplRecord stops the save before any write, and each early exit closes con1 itself.
    ''' </summary>
    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        Dim savestr As String = String.Empty
        Dim con1 As OleDbConnection
        con1 = New OleDbConnection(ADOStrcnn1)
        con1.Open()
            If txtshiftname.Text = "" Then
                MsgBox("Please Enter ShiftName ???", MsgBoxStyle.Information)
                txtshiftname.Focus()
                con1.Close()
                Exit Sub
            Else
                If SK_DplRecord("Sno", "ShiftName", "[ShiftMaster]", txtno.Text, txtshiftname.Text, G_Con) Then
                MsgBox("Duplicate ShiftName Name Not Allowed ???", MsgBoxStyle.Information, "Shift Master")
                    txtshiftname.Focus()
                    con1.Close()
                    Exit Sub
                Else
                ' Clears any error left by the checks above, so the Err.Number test below reflects
                ' only the delete and the insert.
                Err.Clear()
                Dim tr As OleDbTransaction = con1.BeginTransaction()
                savestr = "Delete * From ShiftMaster where Val(Sno) = ?"
                Using comm1 As New OleDbCommand
                    comm1.Connection = con1
                    comm1.Transaction = tr
                    comm1.CommandText = savestr
                    comm1.Parameters.AddWithValue("?", Val(txtno.Text))
                    comm1.ExecuteNonQuery()
                End Using
                savestr = "INSERT INTO ShiftMaster (Sno,ShiftName,FromTime,ToTime) Values(?,?,?,?)"
                Using comm As New OleDbCommand
                    comm.Connection = con1
                    comm.Transaction = tr
                    comm.CommandText = savestr
                    comm.Parameters.AddWithValue("?", Val(txtno.Text))
                    comm.Parameters.AddWithValue("?", txtshiftname.Text.Trim)
                    comm.Parameters.AddWithValue("?", dtpfromtime.Text.Trim)
                    comm.Parameters.AddWithValue("?", dtpTotime.Text.Trim)
                    comm.ExecuteNonQuery()
                End Using
                ' Under Resume Next a failing ExecuteNonQuery does not throw, so Err is the only
                ' signal; rolling back also undoes the delete, so the old row survives a failed
                ' insert.
                If Err.Number <> 0 Then
                    MsgBox("Shift Not Saved ???" & Chr(13) & Err.Description, MsgBoxStyle.Information, "Shift Master")
                    tr.Rollback()
                    con1.Close()
                    Exit Sub
                End If
                tr.Commit()
                ' Option Compare Text makes this check case-insensitive. In Accept mode a fresh
                ' number is loaded, and assigning it reloads the form through txtno_TextChanged;
                ' in Modify mode the number stays.
                If BtnAccept.Text = "&Accept" Then
                    txtno.Text = SK_NewMultiIntSNo("Sno", "ShiftMaster", G_Con, "", "")
                    txtshiftname.Focus()
                Else
                    txtno.Focus()
                End If
            End If
            End If
        con1.Close()
    End Sub

    Private Sub SkFrmShiftMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ' The form's OleDb reads and writes go to the database G_Con is open on.
        ADOStrcnn1 = G_Con.ConnectionString
        txtno.Text = SK_NewMultiIntSNo("Sno", "ShiftMaster", G_Con, "", "")
        ' Lets the Close button take focus and be clicked even when another control's validation
        ' fails.
        BtnClose.CausesValidation = False
    End Sub


    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        On Error Resume Next
        Dim ans As MsgBoxResult
        ans = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Shift Master")
        If ans = MsgBoxResult.Yes Then
            ' Stops Close from validating the controls first, so a failed validation cannot block
            ' closing.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Takes the form as Object, so frm's members are resolved late and frm must expose txtno. The
    ''' delete runs on its own connection without a transaction.
    ''' </summary>
    Public Sub ShiftMasterDelete(ByVal frm As Object)
        On Error Resume Next
        Dim master_no As Integer
        Dim DeleteStr As String = String.Empty
        Dim con As OleDbConnection
        con = New OleDbConnection(ADOStrcnn1)
        con.Open()
        DeleteStr = "Delete from [ShiftMaster] where Val(Sno) = ?"
        Using comm As New OleDbCommand
            comm.Connection = con
            comm.CommandText = DeleteStr
            comm.Parameters.AddWithValue("?", Val(frm.txtno.Text))
            comm.ExecuteNonQuery()
        End Using
        ' Each assignment to txtno.Text that changes it fires txtno_TextChanged and so
        ' ShiftTimeRead. Writing back the deleted number last means the final read finds no row,
        ' leaving the form in Accept mode with Delete disabled.
        master_no = frm.txtno.Text
        frm.txtno.Text = ""
        frm.txtno.Text = SK_NewMultiIntSNo("Sno", "ShiftMaster", G_Con, "", "")
        frm.txtno.Text = master_no
        frm.txtno.Focus()
        con.Close()

    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        On Error Resume Next
        Dim ans As String = String.Empty
        ans = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing)
        If ans = vbYes Then
            ShiftMasterDelete(Me)
        End If
    End Sub
    ''' <summary>
    ''' Fields are blanked first, so a missing row leaves them empty, and a stored empty value never
    ''' overwrites the blank. Only the first row of the Val(Sno) match is used.
    ''' </summary>
    Public Sub ShiftTimeRead(ByVal frm As Object)
        On Error Resume Next
        Dim Dt As New DataTable
        Dim adp As OleDbDataAdapter
        Dim ShiftStr As String = String.Empty
        Dim con As OleDbConnection

        con = New OleDbConnection(ADOStrcnn1)
        con.Open()
        frm.txtshiftname.Text = ""
        frm.dtpfromtime.Text = ""
        frm.dtpTotime.Text = ""
        ShiftStr = "Select * from ShiftMaster where Val(Sno) = ?"
        Dt = New DataTable
        adp = New OleDbDataAdapter(ShiftStr, con)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(frm.txtno.Text))
        adp.Fill(Dt)
        ' A found row means an existing shift: Delete is enabled and the accept button becomes
        ' Modify, which BtnAccept uses to decide what follows a save.
        If Dt.Rows.Count > 0 Then
            frm.btndelete.Enabled = True
            frm.BtnAccept.Text = "&Modify"
            If Dt.Rows(0)("ShiftName").ToString <> "" Then
                frm.txtshiftname.Text = Dt.Rows(0)("ShiftName").ToString
            End If
            If Dt.Rows(0)("FromTime").ToString <> "" Then
                frm.dtpfromtime.Text = Dt.Rows(0)("FromTime").ToString
            End If
            If Dt.Rows(0)("ToTime").ToString <> "" Then
                frm.dtpTotime.Text = Dt.Rows(0)("ToTime").ToString
            End If
        Else
            frm.btndelete.Enabled = False
            frm.BtnAccept.Text = "&Accept"
        End If
        Dt.Dispose()
        con.Close()

    End Sub

    ''' <summary>
    ''' Runs on every change of the number, including changes made by code, and calls the two
    ''' serial-number helpers before ShiftTimeRead reloads the fields.
    ''' </summary>
    Private Sub txtno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtno.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(txtno, Text9, "Sno", "ShiftName", "ShiftMaster", G_Con)
        SK_SavemultiIntSno(txtno, "Sno", "ShiftMaster", G_Con)
        ShiftTimeRead(Me)
    End Sub
    Private Sub btndelete_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btndelete.KeyUp

    End Sub
    ''' <summary>
    ''' Every key goes to JK_PrevMultiIntSno first; F2 additionally opens the selection window over
    ''' all shifts ordered by Sno.
    ''' </summary>
    Private Sub txtno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtno.KeyUp
        On Error Resume Next
        Dim Str1, Str2, Str3, SqlStr As String
        JK_PrevMultiIntSno(e.KeyCode, txtno, "Sno", "ShiftName", "ShiftMaster", G_Con, Date.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            ' The four comma-separated headings match the four selected columns in SqlStr.
            Str1 = "SHIFT NO,SHIFT NAME,FROM TIME,TO TIME"
            Str2 = "1000,3000,1200,1200"
            Str3 = "1,1,1"
            SqlStr = "SELECT ShiftMaster.Sno,ShiftMaster.ShiftName, ShiftMaster.FromTime, ShiftMaster.ToTime FROM ShiftMaster Order By ShiftMaster.Sno"
            Sk_MultiColSelectionWindow(txtno, SqlStr, G_Con, txtno, Str1, Str2, Str3, 0, 0, Nothing, "PREVIOUS ALL RECORD", 0, 1, SqlStr, 0, Nothing, "", "", 0, "", 0)
        End If
    End Sub

    Private Sub SkFrmShiftMaster_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        SK_CheckMultiIntSno(Me.txtno, Me.Text9, "Sno", "ShiftName", "ShiftMaster", G_Con)
        GC.Collect()
    End Sub

    Private Sub txtno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtno.KeyPress
        On Error Resume Next
        KeyF(e)
        SK_SerialNoValidate(e, Me.Check2)
        KeyValidate(e)
    End Sub

    Private Sub txtno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtno.KeyDown
        On Error Resume Next
        Dim CompName As String = String.Empty
        CompName = My.Computer.Name
        If e.KeyCode = Keys.Escape Then
            ' Escape commits the typed number: if Sk_MultiIntNoCreatable returns False the user is
            ' told which computer name holds it and focus stays on txtno.
            If Not Sk_MultiIntNoCreatable(Me.txtno, "Sno", "ShiftName", "ShiftMaster", G_Con, CompName) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & CompName & " ???", MsgBoxStyle.Information)
                Me.txtno.Focus()
                Exit Sub
            End If
            If SK_SavemultiIntSno(txtno, "Sno", "ShiftMaster", G_Con) Then
                ' When Check2 is ticked the record is read again and Check2 is cleared, so the
                ' extra read happens once per tick.
                If Check2.Checked Then
                    ShiftTimeRead(Me)
                    Check2.Checked = False
                End If
                txtshiftname.Focus()
            End If
        End If
    End Sub

    Private Sub txtshiftname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtshiftname.TextChanged
    End Sub
    Private Sub txtshiftname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtshiftname.KeyPress
        On Error Resume Next
        ' Converts lowercase a–z (codes 97–122) to uppercase as typed, so 'b' (98) becomes 'B';
        ' every other character passes through unchanged before KeyF runs.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If
        KeyF(e)
    End Sub
    Private Sub dtpfromtime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpfromtime.ValueChanged

    End Sub
    Private Sub dtpfromtime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpfromtime.KeyPress
        On Error Resume Next
        KeyF(e)
    End Sub
    Private Sub dtpTotime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTotime.ValueChanged

    End Sub
    Private Sub dtpTotime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpTotime.KeyPress
        On Error Resume Next
        KeyF(e)
    End Sub

    Private Sub txtno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtno.Validating

    End Sub


End Class
