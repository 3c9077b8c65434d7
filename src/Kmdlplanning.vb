' Backs a planning form with database routines for the prplanning and batchtable tables. Each
' routine takes the form as a late-bound object and reads or writes its Text1, Text2, Combo1,
' MaskEdBox1/2, Check1, Command1 and dg controls. K_AddCombo_Planning fills Combo1 with batch
' table names, and K_Find_BatchSize copies the chosen table's unit into Text2. K_Read_Planning
' loads a record and sets Command1 to Modify or Accept; K_EditAdd_Planning then updates or
' inserts. Most routines open their own connection from PmsConMfg; the Insert-key, delete and
' paging routines use the module-level scon or G_Con, and Option Compare Text makes string
' comparisons here case-insensitive.
Option Compare Text
Imports ADODB
Imports System.Data.OleDb
Module Kmdlplanning
    ''' <summary>
    ''' Looks up the batch size unit for the table named in Combo1 and writes it into Text2. When no
    ''' row matches, or any step fails under On Error Resume Next, Text2 keeps its previous value.
    ''' </summary>
    Public Sub K_Find_BatchSize(kfrmplanning)
        On Error Resume Next
        On Error Resume Next

        Dim kmyrecscount As Integer

        Dim kmycon As New OleDbConnection
        Dim kmyrs As New DataTable
        Dim kmydt As New DataTable
        Dim kmyda As New OleDbDataAdapter

        Dim kmysql As String
        Dim kmycmd As New OleDbCommand

        With kfrmplanning

            kmycon.ConnectionString = PmsConMfg
            kmycon.Open()

            kmysql = "select batchsizeunit from batchtable where batchtablename=?"
            kmyda = New OleDbDataAdapter(kmysql, kmycon)
            ' OleDb binds parameters by position to the ? placeholder, so the "@batchtablename"
            ' name is only a label.
            kmyda.SelectCommand.Parameters.AddWithValue("@batchtablename", .Combo1.Text)
            kmyda.Fill(kmyrs)

            kmyrecscount = kmyrs.Rows.Count
            If Val(kmyrecscount) > 0 Then

                ' Only the first matching row is used if several batch tables share the name.
                .Text2.Text = kmyrs.Rows(0).Item("batchsizeunit")

            End If

            kmycon.Close()

        End With

    End Sub
    ''' <summary>
    ''' Resets both dates to today in dd/MM/yyyy form, empties Text2 and unticks Check1, while Text1
    ''' and Combo1 keep their current values.
    ''' </summary>
    Public Sub K_Clear_Planning(kfrmplanning)
        On Error Resume Next

        With kfrmplanning
            .MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")

            .MaskEdBox2.Text = Format(Today, "dd/MM/yyyy")

            Dim ssotype As String = .Combo1.ToString()


            .Text2.Text = ""

            .Check1.Checked = False
        End With

    End Sub
    ''' <summary>
    ''' Validates the form, then saves it as a prplanning row keyed by the serial number in Text1.
    ''' It updates the row when that number already exists and inserts it otherwise. The first empty
    ''' field stops the save with a message and moves focus to that field. Dates are parsed from the
    ''' mask text with CDate, which follows the current culture, and are written as yyyy-MM-dd
    ''' literals; only protocolname is passed as a parameter.
    ''' </summary>
    Public Sub K_EditAdd_Planning(kfrmplanning)
        Dim kmyrecscount As Integer
        Dim Kpcode

        Dim kmycon As New OleDbConnection
        Dim kmycmd As New OleDbCommand
        Dim kmyrs As New DataTable
        Dim kmydt As New DataTable
        Dim kmyda As New OleDbDataAdapter
        Dim kmysql As String

        On Error GoTo Err_pro

        kmycon.ConnectionString = PmsConMfg

        With kfrmplanning

            'validation

            If .Text1.Text.Trim = "" Then
                MsgBox("Please Enter The SNo !", MsgBoxStyle.Information)
                .Text1.Focus()
                Exit Sub
            End If
            If .MaskEdBox1.Text.Trim = "" Then
                MsgBox("Please Enter The Sdate !", MsgBoxStyle.Information)
                .MaskEdBox1.Focus()
                Exit Sub
            End If
            If .MaskEdBox2.Text.Trim = "" Then
                MsgBox("Please Enter The pdate !", MsgBoxStyle.Information)
                .MaskEdBox2.Focus()
                Exit Sub
            End If
            ' This tests the caption text of Check1; its checked state is read separately into kb
            ' below.
            If .Check1.Text.Trim = "" Then
                MsgBox("Please Enter The completed !", MsgBoxStyle.Information)
                .Check1.Focus()
                Exit Sub
            End If
            If .Combo1.Text.Trim = "" Then
                MsgBox("Please Enter The protocolname !", MsgBoxStyle.Information)
                .Combo1.Focus()
                Exit Sub
            End If
            If .Text2.Text.Trim = "" Then
                MsgBox("Please Enter The batchsize !", MsgBoxStyle.Information)
                .Text2.Focus()
                Exit Sub
            End If

            Dim kb As Boolean

            ' kb is concatenated into the SQL, where VB renders a Boolean as True or False, so the
            ' database must accept those words as boolean literals.
            If .Check1.Checked = True Then kb = True Else kb = False

            kmycon.Open()
            ' Val keeps the concatenated where clause numeric: "12abc" becomes 12 and non-numeric
            ' text becomes 0.
            kmysql = "select * from prplanning where sno=" & Val(.Text1.Text)
            kmyda = New OleDbDataAdapter(kmysql, kmycon)
            kmyda.Fill(kmyrs)

            kmyrecscount = kmyrs.Rows.Count
            Kpcode = Val(.Text1.Text)

            ' Existence decides the statement: with sno 5 already stored, row 5 is updated;
            ' otherwise a new row with sno 5 is inserted.
            If Val(kmyrecscount) > 0 Then

                'Update Record
                kmysql = "Update prplanning set sdate='" & Format(CDate(.MaskEdBox1.Text), "yyyy-MM-dd") & "',pdate='" & Format(CDate(.MaskEdBox2.Text), "yyyy-MM-dd") & "',batchsize=" & Val((.Text2.Text)) & ", completed=" & kb & ",protocolname=? where sno =" & Val(.Text1.Text)

            Else
                'insert record
                kmysql = "Insert Into prplanning(sno,sdate,pdate,batchsize, completed, protocolname) values( " & Val(.Text1.Text) & ", '" & Format(CDate(.MaskEdBox1.Text), "yyyy-MM-dd") & "','" & Format(CDate(.MaskEdBox2.Text), "yyyy-MM-dd") & "'," & Val(.Text2.Text) & "," & kb & ",? )"

            End If

            ' Each statement has exactly one ? (protocolname), so this single parameter with the
            ' trimmed Combo1 text serves both.
            kmycmd = New OleDbCommand(kmysql, kmycon)
            kmycmd.Parameters.AddWithValue("@protocolname", .Combo1.Text.Trim)
            kmycmd.ExecuteNonQuery()



            ' Both branches focus Text1, so the Accept/Modify caption set by K_Read_Planning does
            ' not change where focus goes after saving.
            If .Command1.Text = "&Accept" Then

                .Text1.Focus()

            Else
                .Text1.Focus()

            End If
        End With

        kmycon.Close()
        Exit Sub
' Shows the error, then Resume Next continues at the statement after the failing one, so a failed
' save still reaches the focus and close steps.
Err_pro:
        MsgBox(Err.Description)
        Resume Next
    End Sub
    ''' <summary>
    ''' Proposes the next serial number as the largest stored sno plus one, or 1 when the table is
    ''' empty and max returns null. For example, a maximum of 41 puts "42" in Text1.
    ''' </summary>
    Public Sub K_Increament_Planning(kfrmplanning)
        On Error Resume Next

        Dim kmycon As New OleDbConnection
        Dim kmydt As New DataTable
        Dim kmyda As New OleDbDataAdapter
        Dim kmysql As String

        kmycon.ConnectionString = PmsConMfg

        kmycon.Open()

        With kfrmplanning

            ' val() here runs in the database engine, turning max(sno) into a number so the +1
            ' below is arithmetic rather than string joining.
            kmysql = "Select val(max(sno)) As sno from prplanning"


            kmyda = New OleDbDataAdapter(kmysql, kmycon)
            kmyda.Fill(kmydt)

            If Not IsDBNull(kmydt.Rows(0).Item("sno")) Then
                .Text1.Text = kmydt.Rows(0).Item("sno") + 1
            Else
                .Text1.Text = 1
            End If


        End With

        kmycon.Close()
        Resume Next
    End Sub
    ''' <summary>
    ''' Same max-plus-one numbering, but only when K_Keycode equals Keys.Insert; other keys just
    ''' open and close the connection. It assigns a fresh connection to the shared scon on each call
    ''' and has no error handler, so failures reach the caller.
    ''' </summary>
    Public Sub K_Increament_Planning_Insert(ByVal frm As Object, ByRef K_Keycode As Short)
        Dim skey As String = String.Empty
        Dim sda As New OleDbDataAdapter
        Dim sdt As New DataTable


        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        If K_Keycode = Keys.Insert Then
            skey = "Select max(sno) As sno from prplanning"
            sda = New OleDbDataAdapter(skey, scon)
            sda.Fill(sdt)
            If Not IsDBNull(sdt.Rows(0).Item("sno")) Then
                frm.Text1.Text = sdt.Rows(0).Item("sno") + 1
            Else
                frm.Text1.Text = 1
            End If

            sdt.Dispose()

        End If
        scon.Close()


    End Sub
    ''' <summary>
    ''' Appends every batchtablename to Combo1 in alphabetical order through an ADODB recordset. The
    ''' list is not cleared first, so each call adds the names again.
    ''' </summary>
    Public Sub K_AddCombo_Planning(kfrmplanning)
        On Error Resume Next

        Dim kmyrecscount As Integer
        Dim kmyrs As New ADODB.Recordset
        Dim kmyconn As New ADODB.Connection
        Dim ssotype As String

        kmyconn.Open(PmsConMfg)

        ' A static cursor makes RecordCount below return the real row count; forward-only ADO
        ' cursors report -1.
        kmyrs.Open("Select *  from batchtable order  by batchtablename", kmyconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

        With kfrmplanning

            ssotype = .Combo1.ToString()

            kmyrecscount = kmyrs.RecordCount
            If Val(kmyrecscount) > 0 Then
                Do While kmyrs.EOF = False
                    .Combo1.Items.Add(kmyrs.Fields("batchtablename").Value)
                    kmyrs.MoveNext()
                Loop
            End If

        End With
        kmyrs.Close()
        kmyconn.Close()
    End Sub
    ''' <summary>
    ''' Clears the form fields, then loads the prplanning row whose sno equals Kno. On a match,
    ''' Command1 becomes "&amp;Modify"; otherwise it becomes "&amp;Accept", leaving Text1 as typed
    ''' so the user can enter a new record under that number.
    ''' </summary>
    Public Sub K_Read_Planning(kfrmplanning, ByRef Kno)

        On Error Resume Next

        Dim kmyrecscount As Integer

        Dim kmycon As New OleDbConnection
        Dim kmycmd As New OleDbCommand
        Dim kmyrs As New DataTable
        Dim kmydt As New DataTable
        Dim kmyda As New OleDbDataAdapter
        Dim kmysql As String

        kmycon.ConnectionString = PmsConMfg

        kmycon.Open()


        With kfrmplanning


            .MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")

            .MaskEdBox2.Text = Format(Today, "dd/MM/yyyy")

            .Text2.Text = ""

            .Combo1.Text = ""

            .Check1.Checked = False
        End With

        With kfrmplanning

            kmysql = "Select prplanning.* from prplanning where sno=" & Val(Kno)

            kmyda = New OleDbDataAdapter(kmysql, kmycon)
            kmyda.Fill(kmyrs)

            kmyrecscount = kmyrs.Rows.Count

            If Val(kmyrecscount) > 0 Then

                .Text1.Text = kmyrs.Rows(0).Item("sno")
                ' Stored dates go into the mask boxes through default string conversion, so their
                ' displayed format follows the current culture.
                .MaskEdBox1.Text = kmyrs.Rows(0).Item("sdate")
                .MaskEdBox2.Text = kmyrs.Rows(0).Item("pdate")
                .Text2.Text = kmyrs.Rows(0).Item("batchsize")

                If kmyrs.Rows(0).Item("completed") = True Then
                    .Check1.Checked = True
                Else
                    .Check1.Checked = False
                End If

                .Combo1.Text = kmyrs.Rows(0).Item("protocolname")

                .Command1.Text = "&Modify"
            Else
                .Command1.Text = "&Accept"

            End If

            kmycon.Close()
        End With
    End Sub
    ''' <summary>
    ''' After a Yes answer, deletes the row whose sno is in Text1 and puts the value returned by
    ''' SK_NewMultiIntSNo for the Sno column of prplanning into Text1. That helper gets its own
    ''' ADODB connection, while the delete runs on the shared scon; both are closed whatever the
    ''' answer.
    ''' </summary>
    Public Sub K_Delete_Planning(ByVal frm As Object)
        On Error Resume Next
        Dim ksql As String
        Dim ksno As String
        Dim scmd As New OleDbCommand
        Dim kadocon As New ADODB.Connection

        kadocon.Open(PmsConMfg)
        scon.ConnectionString = (PmsConMfg)
        scon.Open()

        Dim msg As String = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)

        If msg = vbYes Then

            'delete
            ksql = "delete * from prplanning where sno=" & Val(frm.Text1.Text)
            scmd = New OleDbCommand(ksql, scon)
            scmd.ExecuteNonQuery()
            ksno = frm.Text1.Text
            frm.Text1.Text = ""
            frm.Text1.Text = ksno
            'sno incerment
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "prplanning", kadocon, "", "")
        End If


        kadocon.Close()
        scon.Close()


    End Sub
    ''' <summary>
    ''' Rebuilds the grid from every prplanning row. Columns 0 to 5 take Sno, sdate, pdate,
    ''' protocolname, batchsize and completed in that order, and any null is shown as 0.
    ''' </summary>
    Public Sub K_Planning_List(frm As Object)
        On Error Resume Next
        ' Detaching the data source comes first because a data-bound grid does not allow
        ' Rows.Clear.
        frm.dg.DataSource = Nothing
        frm.dg.Rows.clear
        Dim kcon As New OleDbConnection
        Dim ksql As String
        Dim kda As New OleDbDataAdapter
        Dim kdt As New DataTable
        kcon.ConnectionString = PmsConMfg
        kcon.Open()
        ksql = "select * from prplanning"
        kda.SelectCommand = New OleDbCommand(ksql, kcon)
        kda.Fill(kdt)
        Dim i As Integer

        If kdt.Rows.Count > 0 Then
            For i = 0 To kdt.Rows.Count - 1
                ' The grid was emptied above, so each new row's index equals i, which the
                ' Item(column, i) writes rely on.
                frm.dg.Rows.Add()
                If Not IsDBNull(kdt.Rows(i).Item("Sno")) Then
                    frm.dg.Item(0, i).value = kdt.Rows(i).Item("Sno")
                Else
                    frm.dg.Item(0, i).value = 0

                End If
                If Not IsDBNull(kdt.Rows(i).Item("sdate")) Then
                    frm.dg.Item(1, i).value = kdt.Rows(i).Item("sdate")
                Else
                    frm.dg.Item(1, i).value = 0
                End If
                If Not IsDBNull(kdt.Rows(i).Item("pdate")) Then
                    frm.dg.Item(2, i).value = kdt.Rows(i).Item("pdate")
                Else
                    frm.dg.Item(2, i).value = 0
                End If
                If Not IsDBNull(kdt.Rows(i).Item("protocolname")) Then
                    frm.dg.Item(3, i).value = kdt.Rows(i).Item("protocolname")
                Else
                    frm.dg.Item(3, i).value = 0
                End If
                If Not IsDBNull(kdt.Rows(i).Item("batchsize")) Then
                    frm.dg.Item(4, i).value = kdt.Rows(i).Item("batchsize")
                Else
                    frm.dg.Item(4, i).value = 0
                End If
                If Not IsDBNull(kdt.Rows(i).Item("completed")) Then
                    frm.dg.Item(5, i).value = kdt.Rows(i).Item("completed")
                Else
                    frm.dg.Item(5, i).value = 0
                End If

            Next
        End If
        kcon.close
    End Sub
    ''' <summary>
    ''' Steps through K_field values of k_table relative to K_sno for PageUp and PageDown, using
    ''' G_Con. It writes the result into the active control and returns it. k_table and K_field go
    ''' into the SQL as written, so they must be plain table and column names. Keys other than
    ''' PageUp and PageDown return K_sno unchanged.
    ''' </summary>
    Public Function K_PageUp_PageDownPlanning(ByRef k_table, ByRef K_field, ByRef K_sno, ByRef K_Keycode, Optional ByRef K_Str = 0)
        On Error Resume Next
        Dim K_NextCode As Object
        Dim Kstr As String
        Dim Krs As New Recordset
        Dim K_Retsno As Integer

        If K_Keycode = Keys.PageUp Or K_Keycode = Keys.PageDown Then
            ' With no current number, PageUp jumps to the smallest value, PageDown to the largest,
            ' and an empty table yields 1. These early returns set the active control's text
            ' whatever its type.
            If Val(K_sno) = 0 Or Trim(K_sno) = "" Then
                Kstr = "Select " & K_field & " from " & k_table & " order by " & K_field

                Krs.Open(Kstr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                If Krs.RecordCount > 0 Then
                    If K_Keycode = Keys.PageUp Then
                        Krs.MoveFirst()
                        K_NextCode = Krs.Fields(K_field).Value
                        Krs.Close()
                        Form.ActiveForm.ActiveControl.Text = K_NextCode
                        Return K_NextCode
                    ElseIf K_Keycode = Keys.PageDown Then
                        Krs.MoveLast()
                        K_NextCode = Krs.Fields(K_field).Value
                        Krs.Close()
                        Form.ActiveForm.ActiveControl.Text = K_NextCode
                        Return K_NextCode
                    End If
                Else
                    K_NextCode = 1
                    Krs.Close()
                    Form.ActiveForm.ActiveControl.Text = K_NextCode
                    Return K_NextCode
                End If
            End If
            ' With stored values 3, 7 and 9 and K_sno 7, PageUp returns 3 and PageDown returns 9.
            ' From K_sno 9, PageDown finds nothing and returns 9.
            If K_Keycode = Keys.PageUp And K_Str = 0 Then
                Kstr = "Select " & K_field & " from " & k_table & " where " & K_field & " < " & Val(K_sno) & " order by " & K_field & " desc"
                Krs.Open(Kstr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

                If Krs.RecordCount > 0 Then
                    Krs.MoveFirst()
                    K_Retsno = Krs.Fields(K_field).Value
                Else
                    K_Retsno = K_sno
                End If
            ElseIf K_Keycode = Keys.PageDown And K_Str = 0 Then
                Kstr = "Select " & K_field & " from " & k_table & " where " & K_field & " > " & Val(K_sno) & " order by " & K_field
                Krs.Open(Kstr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

                If Krs.RecordCount > 0 Then
                    Krs.MoveFirst()
                    K_Retsno = Krs.Fields(K_field).Value
                Else
                    K_Retsno = K_sno
                End If

            ElseIf K_Keycode = Keys.PageUp And K_Str = 1 Then
            ElseIf K_Keycode = Keys.PageDown And K_Str = 1 Then
            End If
            Krs.Close()
            K_NextCode = K_Retsno
        Else
            K_NextCode = K_sno
        End If

        ' At the end, only a TextBox receives the text, unlike the early returns above.
        If TypeOf Form.ActiveForm.ActiveControl Is TextBox Then
            Form.ActiveForm.ActiveControl.Text = K_NextCode
        End If
        Return K_NextCode

    End Function


End Module
