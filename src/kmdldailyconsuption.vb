' Stores and edits daily DM water consumption records: one header row per sno in
' DailyConsuptiondmwater (date and total) and its detail rows in DailyConsuptiondmwaterdetail (a
' Washing sno and a quantity each). Every routine takes the entry form late-bound as Object and
' works directly on its controls: Text1 holds the sno, Text3 the total, MaskEdBox1 the date, dg
' the detail grid, Combo1 the Washing list and K_RejNo a number the form tracks. A typical cycle
' is that K_Increament proposes the next sno, K_Read loads an existing one, K_EditAdd writes the
' header and rebuilds its details, and K_Delete removes both. The two PageUp/PageDown functions
' step the sno box to the neighbouring key in a table. Each routine assigns a new connection to
' the shared scon and runs under On Error Resume Next, so a failing statement does not stop it.
' Option Compare Text makes the module's string = and <> comparisons case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports Microsoft.Office.Interop.Access.Dao
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module kmdldailyconsuption
    ''' <summary>
    ''' Returns the form to a blank entry: text boxes and grid emptied, and the date box set to
    ''' today.
    ''' </summary>
    Public Sub K_Clear_DailyConsuptiondmwater(ByVal frm As Object)
        On Error Resume Next
        frm.Text1.text = ""
        frm.Text2.text = ""
        frm.Text3.text = ""
        frm.dg.Rows.Clear()
        frm.MaskEdBox1.text = Today
    End Sub
    ''' <summary>
    ''' Saves the form as one record. It inserts the header when no row has this sno and updates it
    ''' otherwise, then deletes every detail row for the sno and re-inserts one per grid row. The
    ''' grid is therefore the full detail set, and a grid row removed before saving disappears from
    ''' the table.
    ''' </summary>
    Public Sub K_EditAdd_DailyConsuptiondmwater(ByVal frm As Object)
        On Error Resume Next
        Dim strSql, strsql1, strField, strsql4, Sstrval As String
        Dim SRec, Srec1 As New DataTable
        Dim Scmd As New OleDbCommand
        Dim Sdad As New OleDbDataAdapter
        Dim SBuild As New OleDbCommandBuilder

        Dim strwhereValue As String
        Dim New_Rejno As Integer

        scon = New OleDbConnection(PmsConMfg)


        New_Rejno = (frm.Text1.Text)
        scon.Open()

        strSql = "select * from DailyConsuptiondmwater where Sno=" & Val(frm.Text1.Text)
        Sdad = New OleDbDataAdapter(strSql, scon)

        Sdad.Fill(SRec)

        Dim Count As Integer = SRec.Rows.Count
        ' Clears any error raised by the lookup, so the Err.Number test after the insert or update
        ' reflects only that write.
        Err.Clear()
        If Count = 0 Then

            ' The sno and total are concatenated as numbers through Val, so Text3 "12.5kg" stores
            ' 12.5 and a blank Text3 stores 0. Only the date goes in as a parameter.
            strSql = "INSERT INTO DailyConsuptiondmwater (sno,dateofuse,total) Values(" & Val(frm.Text1.Text) & ",?," & Val(frm.Text3.Text).ToString & ")"
            Scmd = New OleDbCommand(strSql, scon)
            ' OleDb binds ? placeholders by position; with one placeholder, this value becomes
            ' dateofuse. The mask text is passed as a string, and the provider converts it.
            Scmd.Parameters.AddWithValue("?", frm.MaskEdBox1.Text)
            Scmd.ExecuteNonQuery()
            Scmd.Dispose()


        Else
            strSql = "update DailyConsuptiondmwater set dateofuse=? ,total=" & Val(frm.Text3.Text).ToString & " where sno=" & Val(frm.Text1.Text).ToString & ""
            Scmd = New OleDbCommand(strSql, scon)
            Scmd.Parameters.AddWithValue("?", frm.MaskEdBox1.Text)
            Scmd.ExecuteNonQuery()
            Scmd.Dispose()

        End If
        ' A header that is not written leaves the detail lines as they are; the error stays in Err
        ' for the caller to show.
        If Err.Number <> 0 Then Exit Sub

        ' Deleting first and then inserting every grid row keeps detail rows from doubling when an
        ' existing sno is saved again.
        strsql4 = "delete from DailyConsuptiondmwaterdetail where sno=" & Val(frm.Text1.Text) & ""
        Scmd = New OleDbCommand(strsql4, scon)
        Scmd.ExecuteNonQuery()

        For i As Integer = 0 To frm.dg.rowcount - 1
            ' Grid column 2 holds the Washing sno, stored as Washingfor, and column 1 holds the
            ' quantity. This matches how K_Read_DailyConsuptiondmwater fills the grid. Val turns
            ' blank, empty (Nothing) or non-numeric cells into 0.
            strSql = "INSERT INTO DailyConsuptiondmwaterdetail (sno,Washingfor,quantity) Values(" & Val(frm.Text1.Text) & "," & Val(frm.dg(2, i).value & "").ToString & "," & Val(frm.dg(1, i).value.ToString).ToString & ")"
            Scmd = New OleDbCommand(strSql, scon)
            Scmd.ExecuteNonQuery()

            Scmd.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Moves through the key values of k_table.K_field with the keyboard, using ADODB. If K_sno is
    ''' blank or 0, PageUp gives the lowest value, PageDown the highest, and an empty table gives 1.
    ''' Otherwise PageUp gives the nearest lower value and PageDown the nearest higher, and K_sno
    ''' stays when none exists. Example with 3, 5, 9: K_sno 5 gives 3 on PageUp and 9 on PageDown,
    ''' while K_sno 9 on PageDown stays 9. With K_Str 1 no query runs and the result is 0; other
    ''' keys return K_sno unchanged.
    ''' </summary>
    Public Function K_PageUp_PageDownWasting(ByRef k_table, ByRef K_field, ByRef K_sno, ByRef K_Keycode, Optional ByRef K_Str = 0)

        On Error Resume Next
        Dim strSql As String
        Dim l_Sno As Integer
        Dim K_DataBase As New ADODB.Connection
        K_DataBase.Open(PmsConMfg)

        Dim K_Recordset As New ADODB.Recordset

        If K_Keycode = Keys.PageUp Or K_Keycode = Keys.PageDown Then
            ' Val turns non-numeric text such as "abc" into 0, so it is treated like an empty box
            ' and jumps to the first or last value.
            If Val(K_sno) = 0 Or Trim(K_sno) = "" Then
                strSql = "select " & K_field & " from " & k_table & " order by " & K_field
                K_Recordset.Open(strSql, K_DataBase, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                If K_Recordset.RecordCount > 0 Then
                    If K_Keycode = Keys.PageUp Then
                        K_Recordset.MoveFirst()
                        K_PageUp_PageDownWasting = K_Recordset.Fields(K_field).Value
                        ' These early exits write into the active control whatever its type,
                        ' unlike the TextBox check at the end.
                        Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownWasting
                        Exit Function
                    ElseIf K_Keycode = Keys.PageDown Then
                        K_Recordset.MoveLast()
                        K_PageUp_PageDownWasting = K_Recordset.Fields(K_field).Value
                        Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownWasting
                        Exit Function
                    End If
                Else
                    K_PageUp_PageDownWasting = 1
                    Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownWasting
                    Exit Function
                End If
            End If
            If K_Keycode = Keys.PageUp And K_Str = 0 Then
                ' Descending order puts the nearest lower value first, which MoveFirst then reads.
                strSql = "select " & K_field & " from " & k_table & " where " & K_field & " < " & Val(K_sno) & " order by " & K_field & " desc"
                K_Recordset.Open(strSql, K_DataBase, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)

                If K_Recordset.RecordCount > 0 Then
                    K_Recordset.MoveFirst()
                    l_Sno = K_Recordset.Fields(K_field).Value
                Else
                    l_Sno = K_sno
                End If
            ElseIf K_Keycode = Keys.PageDown And K_Str = 0 Then
                ' Ascending order puts the nearest higher value first.
                strSql = "select " & K_field & " from " & k_table & " where " & K_field & " > " & Val(K_sno) & " order by " & K_field
                K_Recordset.Open(strSql, K_DataBase, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)

                If K_Recordset.RecordCount > 0 Then
                    K_Recordset.MoveFirst()
                    l_Sno = K_Recordset.Fields(K_field).Value
                Else
                    l_Sno = K_sno
                End If
            ElseIf K_Keycode = Keys.PageUp And K_Str = 1 Then
            ElseIf K_Keycode = Keys.PageDown And K_Str = 1 Then
            End If
            K_PageUp_PageDownWasting = l_Sno
        Else
            K_PageUp_PageDownWasting = K_sno
        End If
        ' Only a TextBox receives the result here; with other controls, the value is only
        ' returned.
        If TypeOf Form.ActiveForm.ActiveControl Is TextBox Then
            Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownWasting
        End If
        K_DataBase.Close()
        Exit Function

    End Function
    ''' <summary>
    ''' Proposes the next sno as the highest stored sno plus one and focuses Text1. Max over an
    ''' empty table gives DBNull, which becomes 1; a max of 41 gives 42.
    ''' </summary>
    Public Sub K_Increament_DailyConsuptiondmwater(ByVal frm As Object)
        On Error Resume Next
        Dim strSql, Sstrval As String
        Dim SRec As New DataTable
        Dim Scmd As New OleDbCommand
        Dim Sdad As New OleDbDataAdapter
        Dim Sbuild As New OleDbCommandBuilder

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        strSql = "Select max(sno) from DailyConsuptiondmwater"
        Sdad.SelectCommand = New OleDbCommand(strSql, scon)
        Sbuild = New OleDbCommandBuilder(Sdad)
        Sdad.Fill(SRec)

        If IsDBNull(SRec.Rows(0).Item(0)) = True Then
            frm.Text1.text = 1
        Else
            frm.Text1.text = SRec.Rows(0).Item(0) + 1
        End If
        SRec.Dispose()
        frm.Text1.Focus()

    End Sub
    ''' <summary>
    ''' When K_Keycode is 45, deletes the header row whose sno is frm.K_RejNo and proposes the next
    ''' sno from what is left. For example, with rows 1 to 42 and K_RejNo 42, the delete leaves max
    ''' 41, so Text1 gets 42 again. Detail rows are not touched, and any other key code does
    ''' nothing.
    ''' </summary>
    Public Sub K_Increament_DailyConsuptiondmwater_Insert(ByVal frm As Object, ByRef K_Keycode As Short)
        On Error Resume Next
        Dim strSql, increamentsql As String
        Dim SRec As New DataTable
        Dim Scmd As OleDbCommand
        Dim Sdad As New OleDbDataAdapter
        Dim Sbuild As New OleDbCommandBuilder

        scon = New OleDbConnection(PmsConMfg)

        scon.Open()

        If K_Keycode = 45 Then
            strSql = "delete from DailyConsuptiondmwater where sno=" & frm.K_RejNo & ""
            Scmd = New OleDbCommand(strSql, scon)
            Scmd.ExecuteNonQuery()

            increamentsql = "Select max(sno) from DailyConsuptiondmwater"
            Sdad = New OleDbDataAdapter(increamentsql, scon)
            Sdad.Fill(SRec)
            If IsDBNull(SRec.Rows(0).Item(0)) = False Then
                frm.Text1.Text = SRec.Rows(0).Item(0) + 1
            Else
                frm.Text1.Text = 1
            End If
            SRec.Dispose()
            frm.Text1.Focus()


        End If
    End Sub
    ''' <summary>
    ''' Binds Combo1 to the Washing table, showing names in alphabetical order and holding each
    ''' row's sno as the value, which the grid's column 2 stores as Washingfor.
    ''' </summary>
    Public Sub K_AddCombo_DailyConsuptiondmwater(ByVal frm As Object)
        On Error Resume Next
        Dim Strsql As String
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        '  add Combo data
        Strsql = "Select washingname,sno  from Washing order  by Washingname"
        Dim srec As New DataTable
        Dim sdad As New OleDbDataAdapter
        sdad = New OleDbDataAdapter(Strsql, scon)
        sdad.Fill(srec)

        ' Items cannot be cleared while a DataSource is set, so the binding is removed first.
        frm.Combo1.DataSource = Nothing
        frm.Combo1.Items.Clear()
        frm.Combo1.DataSource = srec
        frm.Combo1.DisplayMember = "washingname"
        frm.Combo1.ValueMember = "sno"

        sdad.Dispose()
    End Sub
    ''' <summary>
    ''' Deletes the header row numbered frm.K_RejNo when it is nonzero, then sets K_RejNo to 0 so a
    ''' second call deletes nothing.
    ''' </summary>
    Public Sub K_DeleteReject_DailyConsuptiondmwater(ByVal frm As Object)
        On Error Resume Next
        Dim strsql, strsql1 As String
        Dim Scmd2 As New OleDbCommand
        Dim SBuild4 As New OleDbCommandBuilder
        Dim Sdad2 As New OleDbDataAdapter
        Dim strwhereValue As String

        scon = New OleDbConnection(PmsConMfg)

        scon.Open()
        If frm.K_RejNo <> 0 Then
            strsql1 = "delete from DailyConsuptiondmwater where sno=" & frm.K_RejNo
            Scmd2 = New OleDbCommand(strsql1, scon)

            Scmd2.ExecuteNonQuery()
            frm.K_RejNo = 0
        End If

    End Sub
    ''' <summary>
    ''' Reads masked text laid out as dd/MM/yyyy by fixed positions (characters 1-2, 4-5 and 7-10)
    ''' and builds a complete date string. A missing year takes the current year, and a missing
    ''' month takes the current month and year. For example, "5 /  /    " gives day 5 and month 0,
    ''' so the result is "05/" plus today's MM/yyyy. A month over 12 or a result IsDate rejects
    ''' under the current culture shows a message and returns the input unchanged. A day of 0 exits
    ''' before any value is assigned, so the function returns Nothing.
    ''' </summary>
    Public Function Sk_MaskDateConversion(ByRef P_Txt)
        On Error Resume Next

        Dim Strsql, mmonth, myear As String

        Dim str As String = Mid(P_Txt, 1, 2)
        mmonth = Mid(P_Txt, 4, 2)
        myear = Mid(P_Txt, 7, 4)

        ' Val drops blanks and leading zeros, for example "07" becomes "7", so single digits are
        ' padded back below.
        str = Val(str)
        mmonth = Val(mmonth)
        myear = Val(myear)

        If Val(mmonth) > 12 Then
            MsgBox("Not a Valid Date ???", MsgBoxStyle.Exclamation)
            Sk_MaskDateConversion = P_Txt
            Exit Function
        End If

        If str = "1" Or str = "2" Or str = "3" Or str = "4" Or str = "5" Or str = "6" Or str = "7" Or str = "8" Or str = "9" Then
            str = "0" & str
        End If

        If mmonth = "1" Or mmonth = "2" Or mmonth = "3" Or mmonth = "4" Or mmonth = "5" Or mmonth = "6" Or mmonth = "7" Or mmonth = "8" Or mmonth = "9" Then
            mmonth = "0" & mmonth
        End If

        If str <> "0" Then
            If mmonth <> "0" Then
                If myear <> "0" Then
                    If Len(myear) = 4 Then
                        Strsql = str & "/" & mmonth & "/" & myear
                    Else
                        ' A year that is not four digits long goes through DateSerial, and the
                        ' resulting Date is converted to text in the current culture.
                        Strsql = DateSerial(myear, mmonth, str)
                    End If
                Else
                    Strsql = str & "/" & mmonth & "/" & Format(Today, "yyyy")
                End If
            Else
                Strsql = str & "/" & Format(Today, "MM/yyyy")
            End If
        Else
            Exit Function
        End If
        If IsDate(Strsql) = False Then
            MsgBox("Not a Valid Date ???", MsgBoxStyle.Exclamation)
            Sk_MaskDateConversion = P_Txt
            Exit Function
        Else
            Sk_MaskDateConversion = Strsql
        End If
    End Function
    ''' <summary>
    ''' Returns True when the combo text matches no item, so True means the entry is not in the
    ''' list. With no selection, it compares the trimmed, upper-cased text against every item. With
    ''' a selection, it compares the text with the selected item only, and Option Compare Text makes
    ''' that comparison ignore case. A match leaves the default False.
    ''' </summary>
    Public Function ComboValidate(ByRef ctl As ComboBox) As Boolean
        On Error Resume Next
        Dim Itemcount As Integer
        Dim i As Integer
        Dim flag As Boolean

        If ctl.SelectedIndex < 0 Then
            Itemcount = ctl.Items.Count
            For i = 0 To Itemcount - 1
                If Trim(UCase(ctl.Text)) = Trim(UCase(VB6.GetItemString(ctl, i))) Then
                    flag = True
                    Exit For
                End If
            Next
        Else
            If ctl.Text = VB6.GetItemString(ctl, ctl.SelectedIndex) Then
                flag = True
            End If
        End If
        If flag = False Then
            ComboValidate = True
        End If
    End Function
    ''' <summary>
    ''' Loads the record with sno Val(Kno) into the form. It clears every field except Text1, fills
    ''' the header fields, and adds one grid row per detail. Command1 reads "&amp;Modify" when the
    ''' record exists and "&amp;Accept" when it does not.
    ''' </summary>
    Public Sub K_Read_DailyConsuptiondmwater(ByVal frm As Object, ByRef Kno As Object)
        On Error Resume Next
        Dim iLoop As Integer
        Dim strsql, strsq4 As String
        Dim Scmd2 As New OleDbCommand
        Dim Sdad As New OleDbDataAdapter
        Dim Srec As New DataTable

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        frm.Text2.text = ""
        frm.Text3.text = ""
        frm.dg.Rows.Clear()
        frm.MaskEdBox1.text = Today

        strsql = "Select count(*) from DailyConsuptiondmwaterdetail where sno=" & frm.K_RejNo
        Sdad = New OleDbDataAdapter(strsql, scon)
        Sdad.Fill(Srec)
        Srec.Dispose()
        Sdad.Dispose()
        ' After this, K_DeleteReject has nothing to delete until the form sets K_RejNo again.
        frm.K_RejNo = 0
        strsq4 = "Select DailyConsuptiondmwater.* from DailyConsuptiondmwater where sno=" & Val(Kno)
        Srec = New DataTable
        Sdad = New OleDbDataAdapter(strsq4, scon)
        Sdad.Fill(Srec)
        If Srec.Rows.Count > 0 Then
            frm.Text1.text = Srec.Rows(0).Item("sno").ToString
            ' The total is shown with two decimals, so 12.5 appears as "12.50".
            frm.Text3.text = Format(Srec.Rows(0).Item("total"), "########0.00")

            If IsDBNull(Srec.Rows(0).Item("dateofuse")) = False Then
                frm.MaskEdBox1.text = Format(Srec.Rows(0).Item("dateofuse"), "dd/MM/yyyy")

            Else
                ' A null date gets an empty mask in the same dd/MM/yyyy layout that
                ' Sk_MaskDateConversion reads by position.
                frm.MaskEdBox1.text = "  /  /    "
            End If
            Scmd2.Dispose()
            ' This is an inner join on Washing.sno, so a detail row whose Washingfor has no
            ' Washing row is not shown.
            Dim strsql1 As String = "Select DailyConsuptiondmwaterdetail.*,Washing.Washingname from DailyConsuptiondmwaterdetail,Washing where DailyConsuptiondmwaterdetail.sno=" & Val(Kno) & " And DailyConsuptiondmwaterdetail.Washingfor=Washing.sno"
            Dim Sdad2 As New OleDbDataAdapter
            Dim Srec2 As New DataTable
            Sdad2 = New OleDbDataAdapter(strsql1, scon)
            Srec = New DataTable
            Sdad2.Fill(Srec)
            For Each myrow As DataRow In Srec.Rows
                frm.dg.rows.add()
                iLoop = frm.Dg.Rowcount - 1

                ' Column 0 holds the display name, column 1 the quantity and column 2 the Washing
                ' sno, which is the layout K_EditAdd reads back.
                frm.dg(0, iLoop).value = myrow("Washingname")
                frm.dg(1, iLoop).value = myrow("quantity")
                frm.dg(2, iLoop).value = myrow("Washingfor")
            Next
            frm.Command1.text = "&Modify"
        Else
            frm.Command1.Text = "&Accept"

        End If
    End Sub
    ''' <summary>
    ''' Deletes the header and detail rows for the sno in Text1; a blank or non-numeric box gives
    ''' Val 0, which is used as the sno.
    ''' </summary>
    Public Sub K_Delete_DailyConsuptiondmwater(ByVal frm As Object)
        On Error Resume Next
        Dim myact As Integer
        Dim Scmd2 As New OleDbCommand
        Dim strsql, strsql3 As String

        scon = New OleDbConnection(PmsConMfg)

        scon.Open()
        myact = Val(frm.Text1.text)
        strsql = "delete from DailyConsuptiondmwater where sno=" & myact
        Scmd2 = New OleDbCommand(strsql, scon)
        Scmd2.ExecuteNonQuery()
        strsql3 = "delete from DailyConsuptiondmwaterdetail where sno=" & myact
        Scmd2 = New OleDbCommand(strsql3, scon)
        Scmd2.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Selects the first item whose text equals the combo text, ignoring case. When nothing
    ''' matches, the current SelectedIndex is kept.
    ''' </summary>
    Public Sub K_ComboIndexDailyConsuptiondmwater(ByRef target As ComboBox)
        On Error Resume Next
        Dim i As Integer
        For i = 0 To target.Items.Count - 1

            If UCase(target.Text) = UCase(VB6.GetItemString(target, i)) Then
                target.SelectedIndex = i
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Same navigation rules as K_PageUp_PageDownWasting, run through DAO instead. It opens the
    ''' database file named by the connection's DataSource, with the password taken from the "PWD"
    ''' entry that makeMainFile returns for that connection.
    ''' </summary>
    Public Function K_PageUp_PageDownDailyConsuptiondmwater(ByRef k_table, ByRef K_field, ByRef K_sno, ByRef K_Keycode, Optional ByRef K_Str = 0)
        On Error Resume Next
        Dim l_Sno As Integer
        Dim strsql As String = ""
        Dim K_Con As New OleDbConnection(PmsConMfg)
        Dim K_Base As Database = New DBEngine().Workspaces(0).OpenDatabase(K_Con.DataSource, False, False, ";pwd=" & makeMainFile(K_Con)("PWD"))
        Dim K_Recordset As Recordset

        If K_Keycode = Keys.PageUp Or K_Keycode = Keys.PageDown Then
            If Val(K_sno) = 0 Or Trim(K_sno) = "" Then
                strsql = "Select " & K_field & " from " & k_table & " order by " & K_field
                K_Recordset = K_Base.OpenRecordset(strsql, RecordsetTypeEnum.dbOpenDynaset)
                ' A DAO dynaset reports only the records accessed so far, which is nonzero when
                ' any row exists, so this test works as an emptiness check and not as a count.
                If K_Recordset.RecordCount > 0 Then
                    If K_Keycode = Keys.PageUp Then
                        K_Recordset.MoveFirst()
                        K_PageUp_PageDownDailyConsuptiondmwater = K_Recordset.Fields(K_field).Value
                        Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDailyConsuptiondmwater
                        Exit Function
                    ElseIf K_Keycode = Keys.PageDown Then
                        K_Recordset.MoveLast()
                        K_PageUp_PageDownDailyConsuptiondmwater = K_Recordset.Fields(K_field).Value
                        Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDailyConsuptiondmwater
                        Exit Function
                    End If
                Else
                    K_PageUp_PageDownDailyConsuptiondmwater = 1
                    Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDailyConsuptiondmwater
                    Exit Function
                End If
            End If
            If K_Keycode = Keys.PageUp And K_Str = 0 Then
                strsql = "Select " & K_field & " from " & k_table & " where " & K_field & " < " & Val(K_sno) & " order by " & K_field & " desc"
                K_Recordset = K_Base.OpenRecordset(strsql, RecordsetTypeEnum.dbOpenDynaset)
                If K_Recordset.RecordCount > 0 Then
                    K_Recordset.MoveFirst()
                    l_Sno = K_Recordset.Fields(K_field).Value
                Else
                    l_Sno = K_sno
                End If
            ElseIf K_Keycode = Keys.PageDown And K_Str = 0 Then
                strsql = "Select " & K_field & " from " & k_table & " where " & K_field & " > " & Val(K_sno) & " order by " & K_field
                K_Recordset = K_Base.OpenRecordset(strsql, RecordsetTypeEnum.dbOpenDynaset)
                If K_Recordset.RecordCount > 0 Then
                    K_Recordset.MoveFirst()
                    l_Sno = K_Recordset.Fields(K_field).Value
                Else
                    l_Sno = K_sno
                End If
            ElseIf K_Keycode = Keys.PageUp And K_Str = 1 Then
            ElseIf K_Keycode = Keys.PageDown And K_Str = 1 Then
            End If
            K_PageUp_PageDownDailyConsuptiondmwater = l_Sno
        Else
            K_PageUp_PageDownDailyConsuptiondmwater = K_sno
        End If
        If TypeOf Form.ActiveForm.ActiveControl Is TextBox Then
            Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDailyConsuptiondmwater
        End If
        ' Closes the DAO database opened at the start; the early exits above return without
        ' reaching this line.
        K_Base.Close()
        Exit Function

    End Function
End Module
