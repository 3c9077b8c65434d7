''' <summary>
''' Keeps the Department table's number and name pairs in step with a form that has a number box
''' (Text1), a name box (Text2), a Command1 button, a grid dg and a K_RejNo field. Several routines
''' propose the next number as max(Sno)+1. K_Read_Department loads the row for Text1's number and
''' sets the button caption, and K_EditAdd_Department then updates or inserts that number and resets
''' K_RejNo to 0. K_DeleteReject_Department deletes the row numbered K_RejNo only while K_RejNo is
''' nonzero. Most routines open their own connection from PmsConMfg, while K_Read_Department and
''' K_Delete_Department use the shared scon.
''' </summary>
Module kmdldept
    ''' <summary>
    ''' Fills Text1 from SK_NewMultiIntSNo over Department's Sno column through an ADODB connection;
    ''' with On Error Resume Next, a failed open still lets the later lines run.
    ''' </summary>
    Public Sub SK_kfrmdeptdetailForm(ByVal frm)
        On Error Resume Next
        Dim scn As New ADODB.Connection
        scn.Open(PmsConMfg)
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "Department", scn, "", "")
        frm.Text2.Text()
        scn.Close()
    End Sub
    
    ''' <summary>
    ''' Only the two boxes are reset; K_RejNo and the Command1 caption keep their values.
    ''' </summary>
    Public Sub K_Clear_Department(ByVal frm)
        On Error Resume Next
        frm.Text1.text = ""
        frm.Text2.text = ""
    End Sub


    
    ''' <summary>
    ''' Saves the form: it looks up Text1's number and then updates that row's name, or inserts a
    ''' new row when none exists; errors jump to the handler, which closes the connection and
    ''' re-raises to the caller.
    ''' </summary>
    Public Sub K_EditAdd_Department(ByVal frm)
        On Error GoTo K_EditAdd_Failed
        
        Dim MG_update1 As Integer
        Dim MS_TMPSTR As String

        Dim MG_CON As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim MS_DATATABLE As DataTable = New DataTable
        Dim MS_COMMAND As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim MS_ADAPTER As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim MS_K As Integer

        MG_CON.ConnectionString = PmsConMfg
        MG_CON.Open()

        ' Val reads leading digits and gives 0 for non-numeric text, so "12abc" targets Sno 12 and
        ' an empty box targets Sno 0.
        MS_TMPSTR = "select * from [Department] where Sno = " & Val(frm.Text1.text)
        MS_ADAPTER = New OleDb.OleDbDataAdapter("" & MS_TMPSTR & "", MG_CON)
        MS_ADAPTER.Fill(MS_DATATABLE)
        MS_K = MS_DATATABLE.Rows.Count()

        MG_update1 = Val(frm.Text1.text)


            ' The name goes in as a parameter so quotes in it cannot break the SQL; the number is
            ' concatenated only after Val has made it numeric.
            If MS_K > 0 Then
            MS_TMPSTR = "update  [Department] set sname = ? where Sno = " & Val(frm.Text1.text) & ""
            MS_COMMAND = New OleDb.OleDbCommand(MS_TMPSTR, MG_CON)
            MS_COMMAND.Parameters.AddWithValue("?", frm.Text2.text)
                MS_COMMAND.ExecuteNonQuery()

            Else
            MS_TMPSTR = "insert into [Department] (sno,sname) values(" & Val(MG_update1) & ",?)"
            MS_COMMAND = New OleDb.OleDbCommand(MS_TMPSTR, MG_CON)
            MS_COMMAND.Parameters.AddWithValue("?", frm.Text2.text)
                MS_COMMAND.ExecuteNonQuery()
            End If

        ' Clearing K_RejNo makes K_DeleteReject_Department skip the row just saved.
        frm.K_RejNo = 0
        MG_CON.Close()
        Exit Sub

K_EditAdd_Failed:
        MG_CON.Close()
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub


    
    ''' <summary>
    ''' Proposes the next number as max(Sno)+1, so a table whose highest number is 7 puts 8 in
    ''' Text1.
    ''' </summary>
    Public Sub K_Increament_Department(ByVal frm)
        On Error Resume Next
        
        Dim MG_CON As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim MS_DATATABLE As DataTable = New DataTable
        Dim MS_COMMAND As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim MS_ADAPTER As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim MS_BUILDER As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder

        Dim MS_K As Integer
        Dim MS_TMPSTR As String

        MG_CON.ConnectionString = PmsConMfg
        MG_CON.Open()


        MS_DATATABLE.Rows.Clear()
        MS_TMPSTR = "select max(Sno) as sno from [Department] "

        MS_ADAPTER = New OleDb.OleDbDataAdapter("" & MS_TMPSTR & "", MG_CON)
        MS_ADAPTER.Fill(MS_DATATABLE)
        MS_K = MS_DATATABLE.Rows.Count()

        ' An aggregate query returns one row even on an empty table, with a null max, which is why
        ' null rather than the row count decides the fallback to 1.
        If MS_K > 0 Then

            If IsDBNull(MS_DATATABLE.Rows(0).Item("sno")) = False Then
                frm.Text1.text = MS_DATATABLE.Rows(0).Item("sno") + 1
            Else
                frm.Text1.text = 1
            End If
        End If
        MG_CON.Close()
    End Sub


    
    ''' <summary>
    ''' K_Keycode is taken ByRef but never changed here.
    ''' </summary>
    Public Sub K_Increament_Department_Insert(ByRef K_Keycode As Short, ByVal frm As Object)
        On Error Resume Next
        Dim MS_K As Integer
        Dim MS_TMPSTR As String

        Dim MS_DATATABLE As DataTable = New DataTable
        Dim MS_COMMAND As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim MS_ADAPTER As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim MS_BUILDER As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder

        Dim MS_CON As OleDb.OleDbConnection = New OleDb.OleDbConnection

        MS_CON.ConnectionString = PmsConMfg
        MS_CON.Open()

        ' 45 is the Insert key code. Other keys open and close the connection without proposing a
        ' number.
        If K_Keycode = 45 Then

            MS_TMPSTR = "select max(Sno) as sno from [Department] "

            MS_ADAPTER = New OleDb.OleDbDataAdapter("" & MS_TMPSTR & "", MS_CON)
            MS_ADAPTER.Fill(MS_DATATABLE)
            MS_K = MS_DATATABLE.Rows.Count()

            If MS_K > 0 AndAlso Not IsDBNull(MS_DATATABLE.Rows(0).Item("sno")) Then
                frm.Text1.Text = MS_DATATABLE.Rows(0).Item("sno") + 1
            Else
                frm.Text1.Text = 1
            End If
            ' The proposed number is kept in K_RejNo so K_DeleteReject_Department can act on it
            ' while it stays nonzero.
            frm.K_RejNo = Val(frm.Text1.Text)
            MS_DATATABLE.Rows.Add()
            MS_DATATABLE.Rows(0).Item("sno") = frm.K_RejNo

                ' The caret moves to the name box, ready for typing before saving.
                frm.Text2.Focus()
            End If
            MS_CON.Close()
    End Sub
    
    Public Sub K_AddCombo_Department()

    End Sub


    ''' <summary>
    ''' Deletes the row numbered K_RejNo only when K_RejNo is nonzero and that row exists, then sets
    ''' K_RejNo to 0; the select still runs when K_RejNo is 0 but changes nothing.
    ''' </summary>
    Public Sub K_DeleteReject_Department(ByVal frm)
        On Error Resume Next
        
        Dim MG_CON As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim MS_DATATABLE As DataTable = New DataTable
        Dim MS_COMMAND As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim MS_ADAPTER As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim MS_BUILDER As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder

        Dim MS_K As Integer
        Dim MS_TMPSTR As String

        MG_CON.ConnectionString = PmsConMfg
        MG_CON.Open()

        MS_TMPSTR = "select * from [Department] where Sno = " & Val(frm.K_RejNo)
        MS_ADAPTER = New OleDb.OleDbDataAdapter("" & MS_TMPSTR & "", MG_CON)
        MS_ADAPTER.Fill(MS_DATATABLE)
        MS_K = MS_DATATABLE.Rows.Count()

        If Not frm.K_RejNo = 0 Then

            If MS_K > 0 Then

                MS_TMPSTR = "delete from Department where sno=" & Val(frm.K_RejNo) & ""
                MS_COMMAND = New OleDb.OleDbCommand(MS_TMPSTR, MG_CON)
                MS_COMMAND.ExecuteNonQuery()
                frm.K_RejNo = 0
            End If
        End If
        MG_CON.Close()
    End Sub


    
    ''' <summary>
    ''' KSort 0 lists the highest numbers first, and KSort 1 lists them without an ORDER BY. Any
    ''' other value leaves the table empty, so the "No Esisting Record" message shows.
    ''' </summary>
    Public Sub K_Department_List(ByVal frm As kfrmdept, Optional ByRef KSort As Integer = 0)
        On Error Resume Next
        Dim K As Integer
        Dim MS_K As Integer
        Dim MS_TMPSTR As String

        Dim MG_CON As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim MS_DATATABLE As DataTable = New DataTable
        Dim MS_COMMAND As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim MS_ADAPTER As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim MS_BUILDER As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder

        MG_CON.ConnectionString = PmsConMfg
        MG_CON.Open()

        ' The grid is unbound before clearing because DataGridView refuses Rows.Clear and Rows.Add
        ' while a DataSource is set; rows are then copied cell by cell into columns 0 and 1.
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()


        If KSort = 0 Then
            MS_TMPSTR = "Select Department.sno As [DEPARTMENT NO],Department.sname As [DEPARTMENT NAME] from Department order by sno desc"
            MS_ADAPTER = New OleDb.OleDbDataAdapter("" & MS_TMPSTR & "", MG_CON)
            MS_ADAPTER.Fill(MS_DATATABLE)

            
        ElseIf KSort = 1 Then

            MS_TMPSTR = "Select Department.sno As [DEPARTMENT NO],Department.sname As [DEPARTMENT NAME] from Department"
            MS_ADAPTER = New OleDb.OleDbDataAdapter("" & MS_TMPSTR & "", MG_CON)
            MS_ADAPTER.Fill(MS_DATATABLE)

        End If

        If MS_DATATABLE.Rows.Count > 0 Then
            For K = 0 To MS_DATATABLE.Rows.Count - 1
                frm.dg.Rows.Add()
                frm.dg(0, K).Value = MS_DATATABLE.Rows(K).Item("DEPARTMENT NO")
                frm.dg(1, K).Value = MS_DATATABLE.Rows(K).Item("DEPARTMENT NAME")
            Next K
            frm.dg.Visible = True
        Else
            MsgBox("No Esisting Record")
        End If
        MS_DATATABLE.Dispose()

        MG_CON.Close()
    End Sub


    
    ''' <summary>
    ''' Loads the row for Text1's number: when found it fills both boxes and captions the button
    ''' "&amp;Modify", otherwise it clears the name and shows "&amp;Accept". The ampersand marks the
    ''' Alt shortcut letter. It opens the shared scon, so scon must already be closed; if Open
    ''' fails, Resume Next carries on with the rest.
    ''' </summary>
    Public Sub K_Read_Department(ByVal frm, ByRef Kno)
        On Error Resume Next
        Dim MS_DATATABLE As DataTable
        Dim MS_BUILDER As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder
        Dim MS_COMMAND As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim MS_ADAPTER As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim MS_TMPSTR As String
        scon.ConnectionString = PmsConMfg
        scon.Open()

        MS_TMPSTR = "select * from [Department] where Sno = " & Val(frm.Text1.Text)
        MS_DATATABLE = New DataTable
        MS_ADAPTER = New OleDb.OleDbDataAdapter(MS_TMPSTR, scon)
        MS_ADAPTER.Fill(MS_DATATABLE)

        If MS_DATATABLE.Rows.Count > 0 Then
            frm.Text1.Text = MS_DATATABLE.Rows(0).Item("sno")
            frm.Text2.Text = MS_DATATABLE.Rows(0).Item("sname")
            frm.Command1.Text = "&Modify"
        Else
            frm.Command1.Text = "&Accept"
            frm.Text2.Text = ""
        End If

        scon.Close()
    End Sub


    ''' <summary>
    ''' Deletes by Text1's number, with the parameter compared to Val(Sno) in SQL. There is no On
    ''' Error, so a failure propagates after Finally closes both connections.
    ''' </summary>
    Public Sub K_Delete_Department(ByVal frm)
        Dim scn As New ADODB.Connection
        Dim n As Integer
        scn.Open(PmsConMfg)


        Try
        Dim MS_TMPSTR As String = String.Empty

        ' The shared scon is replaced with a fresh connection, so other users of scon see this new
        ' object afterwards.
        scon = New OleDb.OleDbConnection(PmsConMfg)

        scon.Open()

        MS_TMPSTR = "Delete from [Department] where Val(Sno) = ?"
        Using sqlcom3 As OleDb.OleDbCommand = New OleDb.OleDbCommand
            sqlcom3.Connection = scon
            sqlcom3.CommandText = MS_TMPSTR
            sqlcom3.Parameters.AddWithValue("?", frm.Text1.Text)
            sqlcom3.ExecuteNonQuery()
        End Using

        ' Converting the text to Integer throws on empty or non-numeric text, but only after the
        ' delete has run.
        n = frm.Text1.Text


        frm.Text1.Text = ""
        ' The number from SK_NewMultiIntSNo is written and then replaced by n, so Text1 ends up
        ' showing the deleted number.
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "Department", scn, "", "")
        frm.Text1.Text = n
        frm.Text1.Focus()
        Finally
        scon.Close()

        scn.Close()
        End Try
    End Sub
End Module
