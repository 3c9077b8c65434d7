' Handles the Washing table: each routine opens its own OleDb connection from PmsConMfg, runs one
' query, copies values to or from the form passed in, and closes the connection. The form is
' late-bound, so it must expose Text1 for the serial number, Text2 for the name, and Command1,
' K_RejNo and dg where those routines use them. Reads show whether the number already exists, and
' K_EditAdd_Wasting then updates or inserts on that basis. Listing fills the form's grid by hand.
Option Compare Text

Imports System.Data.OleDb
Module Kmdlwasting

    Sub K_Clear_Wasting(ByVal frm As Object)
        ' Resume Next lets a form without one of these text boxes skip that assignment and go on.
        On Error Resume Next
        frm.Text1.Text = ""
        frm.Text2.Text = ""
    End Sub
    Sub K_EditAdd_Wasting(ByVal frm As Object)
        ' Unlike the other routines, failures here close the connection, show the message and then
        ' rethrow, so the caller sees the error.
        On Error GoTo K_EditAdd_Err
        Dim K_RcdCount As Integer
        Dim Kno As Integer
        Dim K_cn As New OleDbConnection
        Dim K_dt As New DataTable
        Dim K_cm As New OleDbCommand
        Dim K_da As New OleDbDataAdapter
        Dim K_str As String
        K_cn.ConnectionString = PmsConMfg
        K_cn.Open()
        ' Val reads the leading number, so "12abc" gives 12 and non-numeric text gives 0.
        Kno = Val(frm.Text1.Text)
        K_str = "select * from Washing where sno=" & Kno
        K_da.SelectCommand = New OleDbCommand(K_str, K_cn)
        K_da.Fill(K_dt)
        K_RcdCount = K_dt.Rows.Count
        ' An existing row with this serial number means the record is edited in place; otherwise a
        ' new row is inserted under that number.
        If Val(K_RcdCount) > 0 Then
            K_str = "update [Washing] set Washingname = ?  where sno = " & Kno & ""
            K_cm = New OleDbCommand(K_str, K_cn)
            ' The name is passed as a positional parameter; OleDb binds placeholders by order, so
            ' the single "?" takes this value.
            K_cm.Parameters.AddWithValue("?", frm.Text2.Text)
            K_cm.ExecuteNonQuery()
            ' Clearing K_RejNo means a later K_DeleteReject_Wasting call finds zero and deletes
            ' nothing.
            frm.K_RejNo = 0
        Else
            K_str = "insert into [Washing] (sno,Washingname) values(" & Val(Kno) & ",?)"
            K_cm = New OleDbCommand(K_str, K_cn)
            K_cm.Parameters.AddWithValue("?", frm.Text2.Text)
            K_cm.ExecuteNonQuery()
        End If
        K_dt.Dispose()
        K_cn.Close()
        Exit Sub
K_EditAdd_Err:
        K_cn.Close()
        MsgBox(Err.Description)
        Throw Err.GetException()
    End Sub
    Sub K_Increament_Wasting(ByVal frm As Object)
        ' Under Resume Next a failed open or query is passed over and the next statement still
        ' runs.
        On Error Resume Next
        Dim K_Kount As Integer
        Dim Kno As Integer
        Dim K_cn As New OleDbConnection
        Dim K_dt As New DataTable
        Dim K_cm As New OleDbCommand
        Dim K_da As New OleDbDataAdapter
        Dim K_str As String
        K_cn.ConnectionString = PmsConMfg
        K_cn.Open()
        K_str = "select max(Sno) as sno from [Washing] "
        K_da.SelectCommand = New OleDbCommand(K_str, K_cn)
        K_da.Fill(K_dt)
        K_Kount = K_dt.Rows.Count
        ' MAX over an empty table returns one row holding DBNull, so the Rows.Count test alone
        ' cannot detect an empty table.
        If K_Kount > 0 AndAlso Not IsDBNull(K_dt.Rows(0).Item("sno")) Then
            ' The next serial number is the highest stored plus one, e.g. a maximum of 7 puts "8"
            ' in Text1.
            frm.Text1.Text = K_dt.Rows(0).Item("sno") + 1
        Else
            frm.Text1.Text = 1
        End If
        K_dt.Dispose()
        K_cn.Close()
    End Sub
    Sub K_Increament_Wasting_Insert(ByRef K_Keycode As Short, ByVal frm As Object)
        On Error Resume Next
        Dim K_Kount As Integer
        Dim Kno As Integer
        Dim K_cn As New OleDbConnection
        Dim K_dt As New DataTable
        Dim K_cm As New OleDbCommand
        Dim K_da As New OleDbDataAdapter
        Dim K_str As String
        K_cn.ConnectionString = PmsConMfg
        K_cn.Open()
        ' The next number is proposed only when the key code is 45; any other key just opens and
        ' closes the connection.
        If K_Keycode = 45 Then
            K_str = "select max(Sno) as sno from [Washing] "
            K_da.SelectCommand = New OleDbCommand(K_str, K_cn)
            K_da.Fill(K_dt)
            K_Kount = K_dt.Rows.Count
            If K_Kount > 0 AndAlso Not IsDBNull(K_dt.Rows(0).Item("sno")) Then
                frm.Text1.Text = K_dt.Rows(0).Item("sno") + 1
            Else
                frm.Text1.Text = 1
            End If
            ' Focus moves to the name box so the user can type the name for the proposed number.
            frm.Text2.Focus()
            K_dt.Dispose()
        End If
        K_cn.Close()
    End Sub
    Sub K_AddCombo_Wasting()
        On Error Resume Next
    End Sub
    Sub K_DeleteReject_Wasting(ByVal frm As Object)
        On Error Resume Next
        Dim K_cn As New OleDbConnection
        Dim K_cm As New OleDbCommand
        Dim K_str As String
        K_cn.ConnectionString = PmsConMfg
        K_cn.Open()
        ' Zero means there is nothing to delete, so the routine does nothing.
        If frm.K_RejNo <> 0 Then
            K_str = "delete from Washing where sno=" & frm.K_RejNo
            K_cm = New OleDbCommand(K_str, K_cn)
            K_cm.ExecuteNonQuery()
            frm.K_RejNo = 0
        End If
        K_cn.Close()
    End Sub
    Sub K_Read_Wasting(ByRef Kno As Object, ByVal frm As Object)
        On Error Resume Next
        Dim K_RcdCount As Integer
        Dim K_cn As New OleDbConnection
        Dim K_dt As New DataTable
        Dim K_cm As New OleDbCommand
        Dim K_da As New OleDbDataAdapter
        Dim K_str As String
        K_cn.ConnectionString = PmsConMfg
        K_cn.Open()
        ' The name is cleared first so a failed query does not leave the previous record's name on
        ' screen.
        frm.Text2.Text = ""
        K_str = "Select Washing.* from Washing where sno=" & Val(Kno)
        K_da.SelectCommand = New OleDbCommand(K_str, K_cn)
        K_da.Fill(K_dt)
        K_RcdCount = K_dt.Rows.Count
        If Val(K_RcdCount) > 0 Then
            frm.Text1.Text = K_dt.Rows(0).Item("sno")
            frm.Text2.Text = K_dt.Rows(0).Item("Washingname")
            ' The button caption follows from the lookup: "&Modify" when the number exists,
            ' "&Accept" when it is new.
            frm.Command1.Text = "&Modify"
        Else
            frm.Command1.Text = "&Accept"
            frm.Text2.Text = ""
        End If
        K_dt.Dispose()
        K_cn.Close()
    End Sub
    ''' <summary>
    ''' Deletes the row whose number is in Text1; a non-numeric entry becomes 0 through Val.
    ''' </summary>
    Sub K_Delete_Wasting(ByVal frm As Object)
        On Error Resume Next
        Dim Kno As Integer
        Dim K_cn As New OleDbConnection
        Dim K_cm As New OleDbCommand
        Dim K_str As String
        K_cn.ConnectionString = PmsConMfg
        K_cn.Open()
        Kno = Val(frm.Text1.Text)
        K_str = "delete from Washing where sno=" & Kno
        K_cm = New OleDbCommand(K_str, K_cn)
        K_cm.ExecuteNonQuery()
        K_cn.Close()
    End Sub
    Sub K_Wasting_List(ByVal frm As kfrmWasting, Optional ByRef KSort As Object = 0)
        On Error Resume Next
        Dim K_RcdCount As Integer
        Dim K_cn As New OleDbConnection
        Dim K_dt As New DataTable
        Dim K_cm As New OleDbCommand
        Dim K_da As New OleDbDataAdapter
        Dim K_str As String

        K_cn.ConnectionString = PmsConMfg
        K_cn.Open()
        ' Rows are added by hand below, and a bound grid cannot be cleared that way, so the
        ' binding is removed first.
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()
        ' KSort 0 lists newest numbers first and 1 lists them in ascending order; any other value
        ' runs no query, leaves the table empty and shows the no-record message.
        If KSort = 0 Then
            K_str = "Select Washing.sno As [S NO],Washing.Washingname As[WASHING NAME] from Washing  order by Washing.sno desc"
            K_da.SelectCommand = New OleDbCommand(K_str, K_cn)
            K_da.Fill(K_dt)
        ElseIf KSort = 1 Then
            K_str = "Select Washing.sno As [S NO],Washing.Washingname As[WASHING NAME] from Washing  order by Washing.sno"
            K_da.SelectCommand = New OleDbCommand(K_str, K_cn)
            K_da.Fill(K_dt)
        End If
        If K_dt.Rows.Count > 0 Then
            For K_RcdCount = 0 To K_dt.Rows.Count - 1
                frm.dg.Rows.Add()
                ' Columns are read by their SQL aliases, so the aliases must stay in step with
                ' this loop.
                frm.dg.Item(0, K_RcdCount).Value = K_dt.Rows(K_RcdCount).Item("S NO")
                frm.dg.Item(1, K_RcdCount).Value = K_dt.Rows(K_RcdCount).Item("WASHING NAME")
            Next
            frm.dg.Visible = True
        Else
            MsgBox("No Esisting Record")
        End If
        K_dt.Dispose()
        K_cn.Close()
    End Sub

End Module
