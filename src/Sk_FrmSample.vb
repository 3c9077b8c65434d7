' Keeps the list of sample names stored under one sample number in the SampleStage table; Option
' Compare Text makes the string comparisons here ignore case. The number box drives the form: each
' change to its text runs the number checks and then ReadSample, which refills the grid and sets
' the accept caption to &Accept for a number with no rows or &Modify for one with stored rows.
' Names are typed, upper-cased and added to the grid with OK, and a grid row can be pulled back
' into the name box for editing. Accept replaces all stored rows for the number with the grid
' contents in one transaction, and Delete removes them.
Option Compare Text
Imports System.Data.OleDb
Imports PmsConversionNet4.SK_ModGlobal
Imports PmsConversionNet4.common
Public Class Sk_FrmSample

    Private Sub Sk_FrmSample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Under On Error Resume Next a failing step is passed over and the next one runs.
        On Error Resume Next

        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Setting the text fires TxtSamNO_TextChanged, which runs ReadSample for the new number
        ' before the next line runs.
        TxtSamNO.Text = SK_NewMultiIntSNo("Sno", "SampleStage", cn, "", "")
        ' Delete is switched off after that reload, so the button starts disabled even if
        ' ReadSample found rows and enabled it.
        Cmddelete.Enabled = False
        cn.Close()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        On Error Resume Next

        ' An empty name is never added to the grid. Whichever answer is given, focus goes back to
        ' the name box.
        If Txtsamplename.Text = "" Then
            MsgBox("Please Enter The Sample ???", MsgBoxStyle.YesNo)
            Txtsamplename.Focus()
            Exit Sub
        End If
        dg.Rows.Add()
        ' The row just added is the last one, so its index is the count minus one.
        Dim Con As Integer = dg.Rows.Count - 1
        dg.Item(0, Con).Value = Txtsamplename.Text
        Txtsamplename.Text = ""
        Txtsamplename.Focus()
    End Sub
    Sub SampleAccept(ByVal frm As Object)
        Dim Sqlstring As String = String.Empty
        ' The shared scon is copied into sc because setting the number text fires TextChanged, and
        ' ReadSample then replaces scon. The Finally block must close the connection opened here.
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        Dim sc As OleDbConnection = scon
        Dim tr As OleDbTransaction = Nothing
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Try
        If frm.TxtSamNO.Text.Trim = "" Then
            MsgBox("Please Enter The Sample No ")
            frm.TxtSamNO.Focus()
        Else
            tr = scon.BeginTransaction()
            Using CmdBMR As New OleDbCommand()
                ' Val makes the match numeric. Typed "7" removes rows stored as "7" or "07", so
                ' the old list is fully replaced by the inserts below.
                Sqlstring = "Delete *From SampleStage Where Val(Sno)=?"
                CmdBMR.Connection = scon
                CmdBMR.Transaction = tr
                CmdBMR.CommandText = Sqlstring
                CmdBMR.Parameters.AddWithValue("@Sno", Val(frm.TxtSamNO.Text))
                CmdBMR.ExecuteNonQuery()
            End Using
            ' Rows are inserted in grid order, each with the number exactly as typed. Appending ""
            ' stores an empty cell as an empty name instead of a null.
            For X As Integer = 0 To dg.Rows.Count - 1
                Sqlstring = "Insert Into SampleStage (Sno,Sname)Values (?,?)"
                Using CmdBMR As New OleDbCommand()
                    CmdBMR.Connection = scon
                    CmdBMR.Transaction = tr
                    CmdBMR.CommandText = Sqlstring
                    CmdBMR.Parameters.AddWithValue("@Sno", frm.TxtSamNO.Text)
                    CmdBMR.Parameters.AddWithValue("@Sname", frm.dg(0, X).Value & "")
                    CmdBMR.ExecuteNonQuery()
                End Using
            Next
            tr.Commit()
            ' Clearing tr after the commit keeps the Catch block from rolling back work that is
            ' already committed.
            tr = Nothing

            ' Under the &Accept caption a new number is fetched for the next entry. Assigning it
            ' fires TextChanged, which reloads an empty or existing list. Under &Modify the saved
            ' number stays in the box.
            If BtnAccept.Text = "&Accept" Then
                frm.TxtSamNO.Text = SK_NewMultiIntSNo("Sno", "SampleStage", cn, "", "")
                frm.Txtsamplename.Focus()
            Else
                frm.TxtSamNO.Focus()
            End If
        End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failure before the commit undoes the delete and any inserts done so far.
            If tr IsNot Nothing Then tr.Rollback()
        Finally
            sc.Close()
            cn.Close()
        End Try
    End Sub
    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next

        Dim result As MsgBoxResult = MsgBox("   Accept !!!" + vbCr + _
                                            "Are You Sure ?", _
                                            MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If result = MsgBoxResult.Yes Then
            ' With auto-validation off, TxtSamNO_Validating no longer runs on focus changes, so it
            ' cannot cancel what follows.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            SampleAccept(Me)
        End If

    End Sub
    Private Sub Cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmdclose.Click
        On Error Resume Next

        Dim Result As MsgBoxResult = MsgBox("   Close !!!" + vbCr + _
                                            "Close this window ?", _
                                            MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.Yes Then

            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            Me.Close()
        End If
    End Sub
    Function ReadSample(ByVal frm As Object)
        On Error Resume Next

        Dim Con As Integer = 0
        Dim Sqlstring As String = String.Empty
        Dim TBStock As New DataTable()
        Dim DaStock As New OleDbDataAdapter()
        ' The grid is cleared first, so each call shows only the rows for the current text.
        frm.dg.rows.clear()
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        Sqlstring = "Select " & _
                    "SampleStage.* " & _
                    "From SampleStage " & _
                    "where VAl(SampleStage.Sno) = ?"
        DaStock = New OleDbDataAdapter(Sqlstring, scon)
        DaStock.SelectCommand.Parameters.AddWithValue("@Sno", frm.TxtSamNO.Text)
        TBStock = New DataTable
        DaStock.Fill(TBStock)
        scon.Close()
        ' Finding rows turns the form to edit mode: Delete is enabled and Accept becomes &Modify.
        ' No rows returns it to new-entry mode.
        If TBStock.Rows.Count > 0 Then
            frm.Cmddelete.Enabled = True
            frm.BtnAccept.Text = "&Modify"
            For Each Dr As DataRow In TBStock.Rows
                frm.dg.Rows.Add()
                Con = frm.dg.RowCount - 1
                ' The box takes the stored form of the number from the first row. If that text
                ' differs from what was typed, TextChanged fires, the grid is reloaded, and this pass stops.
                If Con = 0 AndAlso frm.TxtSamNo.Text <> Dr.Item("Sno") & "" Then
                    ' For example, typing "5" when the row is stored as "05" sets the box to "05",
                    ' and the second pass then loads every name.
                    frm.TxtSamNo.Text = Dr.Item("Sno")
                    Exit Function
                End If
                frm.dg(0, Con).Value = Dr.Item("Sname")
            Next
        Else
            frm.Cmddelete.Enabled = False
            frm.BtnAccept.Text = "&Accept"
        End If
    End Function

    Private Sub TxtSamNO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSamNO.TextChanged
        On Error Resume Next

        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)

        ' This runs on every change of the text, each time with its own ADODB connection: first
        ' the check call, then the save call, then the grid reload.
        SK_CheckMultiIntSno(TxtSamNO, Text9, "Sno", "Sname", "SampleStage", cn)
        SK_SavemultiIntSno(TxtSamNO, "Sno", "SampleStage", cn)
        ReadSample(Me)
        cn.Close()
    End Sub

    Private Sub Txtsamplename_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtsamplename.KeyPress
        On Error Resume Next

        ' Character codes 97 to 122 are the lowercase letters, so for example "b" (98) is entered
        ' as "B". Other characters pass through unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        ' Enter (13) moves to OK, so a name can be added straight from the keyboard.
        If Asc(e.KeyChar) = 13 Then btnok.Focus()

    End Sub
    Function SampleDeleteRecord(ByVal frm As Object)
        On Error Resume Next
        Dim Sqlstring As String = String.Empty
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)


        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        ' This delete runs outside a transaction and matches by numeric value, as in SampleAccept.
        Sqlstring = "Delete From SampleStage " & _
            "Where Val(Sno) =?"
        Using CmdBMR As New OleDbCommand()
            CmdBMR.Connection = scon
            CmdBMR.CommandText = Sqlstring
            CmdBMR.Parameters.AddWithValue("@Sno", TxtSamNO.Text)
            CmdBMR.ExecuteNonQuery()
        End Using
        ' Conversion to Integer drops leading zeros, so "05" is restored below as "5".
        Dim Sno As Integer = frm.TxtSamNO.Text
        frm.TxtSamNO.Text = ""
        frm.TxtSamNO.Text = SK_NewMultiIntSNo("Sno", "SampleStage", cn, "", "")
        ' Each assignment that changes the text fires TextChanged. Restoring the deleted number
        ' leaves ReadSample with no rows, so the grid is empty, the caption is &Accept and Delete
        ' is disabled.
        frm.TxtSamNO.Text = Sno
        frm.TxtSamNO.Focus()
        scon.Close()


        cn.Close()
    End Function
    Private Sub Cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmddelete.Click
        On Error Resume Next

        Dim result As MsgBoxResult = MsgBox("   Delete !!!" + vbCr + _
                                            "Are You Sure ?", _
                                            MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If result = MsgBoxResult.Yes Then
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            SampleDeleteRecord(Me)
        End If
    End Sub

    Private Sub Sk_FrmSample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next

        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)

        ' On closing, only the check call runs for the current number. It does not cancel the
        ' close.
        SK_CheckMultiIntSno(TxtSamNO, Text9, "Sno", "Sname", "SampleStage", cn)
        cn.Close()
    End Sub

    Private Sub Txtsamplename_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtsamplename.KeyDown
        On Error Resume Next

        ' F9 jumps to the grid to pick a name for editing, and Escape moves to Close. Escape on
        ' Close returns here.
        If e.KeyCode = Keys.F9 Then dg.Focus()
        If e.KeyCode = Keys.Escape Then Cmdclose.Focus()
    End Sub

    Private Sub btnok_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnok.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) = 13 Then BtnAccept.Focus()
    End Sub

    Private Sub Cmdclose_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cmdclose.KeyDown
        If e.KeyCode = Keys.Escape Then Txtsamplename.Focus()
    End Sub

    Private Sub TxtSamNO_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSamNO.KeyUp
        On Error Resume Next

        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)

        ' Each key release passes its key code to JK_PrevMultiIntSno with a fresh connection.
        JK_PrevMultiIntSno(e.KeyCode, TxtSamNO, "Sno", "Sname", "SampleStage", cn, Nothing, "", 0)
        cn.Close()
    End Sub

    Private Sub TxtSamNO_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSamNO.Validating
        Dim m As String
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)

        ' m is shown as the holder of the number. A number held elsewhere or a failed save cancels
        ' validation and keeps focus in the box.
        If Not Sk_MultiIntNoCreatable(TxtSamNO, "Sno", "Sname", "SampleStage", cn, m) Then
            MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & m & " ???", MsgBoxStyle.Information)
            e.Cancel = True
        ElseIf Not SK_SavemultiIntSno(TxtSamNO, "Sno", "SampleStage", cn) Then
            e.Cancel = True
        Else
            ' Check1 asks for a single reload of the grid. Clearing it keeps later validations
            ' from reloading again.
            If Check1.Checked Then
                ReadSample(Me)
                Check1.Checked = False
            End If
        End If
        cn.Close()
    End Sub

    Private Sub TxtSamNO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSamNO.KeyDown
        On Error Resume Next
        Dim WorkStationid As String = String.Empty
        WorkStationid = My.Computer.Name
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)

        If e.KeyCode = Keys.Escape Then
            ' WorkStationid starts as this machine's name and is shown as the holder in the
            ' message after the call. It fills the slot where Validating passes m.
            If Not SK_MultiIntNoCreatable(TxtSamNO, "Sno", "Sname", "SampleStage", cn, WorkStationid) Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & WorkStationid & " ???", MsgBoxStyle.Information)
                TxtSamNO.Focus()
            Else
                If SK_SavemultiIntSno(TxtSamNO, "Sno", "SampleStage", cn) Then
                    If Check1.Checked Then
                        ReadSample(Me)
                        Check1.Checked = False
                    End If
                    ' Focus moves to the name box only after the number has been saved. If the
                    ' save fails, focus stays put.
                    Txtsamplename.Focus()
                End If
            End If
        End If
        cn.Close()
    End Sub

    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick
    End Sub

    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        ' CurrentRow is Nothing when the grid has no rows, so there is nothing to take back.
        If dg.CurrentRow Is Nothing Then Exit Sub
        Dim sr As Integer = dg.CurrentRow.Index
        If sr < 0 Then Exit Sub
        Txtsamplename.Text = dg.Item(0, sr).Value
        ' The name goes back to the box and leaves the grid. Pressing OK adds it again as the last
        ' row, so an edited name moves to the end of the stored order.
        dg.Rows.RemoveAt(sr)
        Txtsamplename.Focus()
    End Sub

    Private Sub dg_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.Enter
    End Sub

    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        ' Enter on a grid row does the same as a double-click.
        If Asc(e.KeyChar) = 13 Then
            If dg.CurrentRow Is Nothing Then Exit Sub
            Dim sr As Integer = dg.CurrentRow.Index
            If sr < 0 Then Exit Sub
            Txtsamplename.Text = dg.Item(0, sr).Value
            dg.Rows.RemoveAt(sr)
            Txtsamplename.Focus()
        End If
    End Sub

    Private Sub TxtSamNO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSamNO.KeyPress
        ' Enter moves focus to the name box. The number box's Validating still runs on leaving it,
        ' unless auto-validation has been turned off.
        If Asc(e.KeyChar) = 13 Then Txtsamplename.Focus()
    End Sub
End Class
