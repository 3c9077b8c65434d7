' Saves and deletes a batch manufacturing record keyed by the serial number in Text1. The record
' is spread over a header table, ProdBMR, and three detail tables filled from grids dg1, dg2 and
' dg3. Saving deletes every detail row for that serial, rewrites them from the grids, then inserts
' or updates the header depending on whether a header row already exists. Deleting removes the
' detail rows and then the header. Both routines open an OleDb connection for the SQL and an ADODB
' connection that is only passed to SK_NewMultiIntSNo, and close both before returning.
Option Compare Text

Imports System.Data.OleDb

Partial Module SK_ModProdStartBMRdetail

    ''' <summary>
    ''' Validates the form, asks for confirmation, rewrites the three detail tables and then upserts
    ''' the header. Any runtime error jumps to SaveError, so statements already executed stay in the
    ''' database.
    ''' </summary>
    Public Sub Sk_AcceptProdMFGRecord(ByVal frm As Sk_FrmProdStartBMRdetail)
        ' A failing statement stops the save, shows the error and closes both connections.
        On Error GoTo SaveError
        Dim SerialNo As Integer
        Dim sSno As Integer
        Dim k As Integer
        Dim iEqno As Integer
        Dim iItemno As Integer
        Dim iMatlqty As Integer
        Dim mEqno As Integer
        Dim mItemPos As Integer
        Dim i As Double
        Dim j As Double
        Dim m As Double
        Dim mNetWt As Double
        Dim mTime As String
        Dim mOperator, mProcedure, mParticulars, mProcessedBy, mCheckedby, mRemarks1 As String
        Dim mSdate, mString1, mString2, str1, str2 As String
        Dim mValue1, mValue2 As Integer

        Dim mSqlStr As String

        Dim Cmd As New OleDbCommand()
        Dim Dacc As New OleDbDataAdapter()
        Dim Cnacc As New OleDbConnection()
        Dim Dtacc As New DataTable()
        ' Both connections use the same connection string; the ADODB one is used only by
        ' SK_NewMultiIntSNo after the save.
        Cnacc.ConnectionString = common.PmsConMfg
        Cnacc.Open()
        Dim rs As New ADODB.Connection
        rs.Open(common.PmsConMfg)

        ' These early exits close both connections themselves because they leave before the shared
        ' cleanup at the end.
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            rs.Close()
            Cnacc.Close()
            Exit Sub
        End If
        If frm.Text3.Text = "" Then
            MsgBox("Please Enter Product Name ???", MsgBoxStyle.Information)
            frm.Text3.Focus()
            rs.Close()
            Cnacc.Close()
            Exit Sub
        End If
        str2 = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading accelerator character, so a button caption of
        ' "&Accept" gives the prompt "    Accept !!! " followed by "Are You Sure ?" on a new line.
        str1 = Space(4) & Mid(str2, 2, str2.Length) & " !!! " & vbCr & "Are You Sure ?"
        ' Nothing is written until this question is answered Yes.
        If MsgBox(str1, vbYesNo + vbInformation, "Batch Step SOP Entry") = vbYes Then

        Else
            rs.Close()
            Cnacc.Close()
            Exit Sub
        End If
        ' Deleting the detail rows first makes each save a full replace, so a row cleared from a
        ' grid also disappears from its table. Access's Val compares the stored Sno numerically
        ' against the Text1 parameter.
        mSqlStr = "delete  * From ProdBMREqdetail where val(Sno) = ?"
        Cmd = New OleDbCommand(mSqlStr, Cnacc)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
        Cmd.ExecuteNonQuery()
        mSqlStr = "delete  * From ProdBMRReqdetail where val(Sno) = ?"
        Cmd = New OleDbCommand(mSqlStr, Cnacc)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
        Cmd.ExecuteNonQuery()
        mSqlStr = "delete * From ProdBMRMfgdetail where val(Sno) = ?"
        Cmd = New OleDbCommand(mSqlStr, Cnacc)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
        Cmd.ExecuteNonQuery()

        ' Row 0 of dg1 and dg3 is never saved because their loops start at 1; dg2 has no heading
        ' row, so its loop starts at 0.
        If frm.dg1.Rows.Count > 1 Then
            ' sSno restarts at 1 for each grid and only advances for rows actually inserted. For
            ' example, dg1 rows with equipment numbers 5, 0 and 8 are saved with Slno 1 and 2.
            sSno = 1
            For k = 1 To frm.dg1.Rows.Count - 1
                ' Column 6 holds the equipment number. A null, blank or zero value gives iEqno 0,
                ' and the row is skipped.
                If IsDBNull(frm.dg1.Item(6, k).Value) Then iEqno = 0 Else iEqno = Val(frm.dg1.Item(6, k).Value)
                If Val(iEqno) > 0 Then
                    If Not IsDBNull(frm.dg1.Item(2, k).Value) Then
                        mOperator = CStr(frm.dg1.Item(2, k).Value)
                    Else
                        mOperator = ""
                    End If
                    If Not IsDBNull(frm.dg1.Item(3, k).Value) Then
                        mProcessedBy = CStr(frm.dg1.Item(3, k).Value)
                    Else
                        mProcessedBy = ""
                    End If
                    If Not IsDBNull(frm.dg1.Item(4, k).Value) Then
                        mCheckedby = CStr(frm.dg1.Item(4, k).Value)
                    Else
                        mCheckedby = ""
                    End If
                    If Not IsDBNull(frm.dg1.Item(5, k).Value) Then
                        mRemarks1 = CStr(frm.dg1.Item(5, k).Value)
                    Else
                        mRemarks1 = ""
                    End If
                    ' Grid columns 2 to 5 go to Operator, Pharmacist, Remarks1 and Remarks2 in
                    ' that order. Appending "" turns a Nothing value into an empty string before
                    ' it is bound.
                    mSqlStr = "insert into ProdBMREqdetail (Sno,Slno,Equipment,Operator,Pharmacist,Remarks1,Remarks2) values (?,?,?,?,?,?,?)"
                    Cmd = New OleDbCommand(mSqlStr, Cnacc)
                    Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
                    Cmd.Parameters.AddWithValue("?", sSno)
                    Cmd.Parameters.AddWithValue("?", iEqno)
                    Cmd.Parameters.AddWithValue("?", mOperator & "")
                    Cmd.Parameters.AddWithValue("?", mProcessedBy & "")
                    Cmd.Parameters.AddWithValue("?", mCheckedby & "")
                    Cmd.Parameters.AddWithValue("?", mRemarks1 & "")
                    Cmd.ExecuteNonQuery()
                    sSno = sSno + 1
                End If
            Next
        End If
        If frm.dg2.Rows.Count > 1 Then
            sSno = 1
            For k = 0 To frm.dg2.Rows.Count - 1
                ' Column 9 holds the item number that decides whether a dg2 row is saved at all.
                If IsDBNull(frm.dg2.Item(9, k).Value) = False Then
                    iItemno = Val(frm.dg2.Item(9, k).Value)
                Else
                    iItemno = 0
                End If
                If Val(iItemno) > 0 Then
                    If Not IsDBNull(frm.dg2.Item(2, k).Value) Then
                        ' The cell values are converted implicitly to Double. Null cells become 0,
                        ' so a missing weight is stored as zero rather than left empty.
                        i = frm.dg2.Item(2, k).Value
                    Else
                        i = 0
                    End If
                    If Not IsDBNull(frm.dg2.Item(3, k).Value) Then
                        j = frm.dg2.Item(3, k).Value
                    Else
                        j = 0
                    End If
                    If Not IsDBNull(frm.dg2.Item(4, k).Value) Then
                        m = frm.dg2.Item(4, k).Value
                    Else
                        m = 0
                    End If
                    If Not IsDBNull(frm.dg2.Item(5, k).Value) Then
                        mNetWt = frm.dg2.Item(5, k).Value
                    Else
                        mNetWt = 0
                    End If
                    If Not IsDBNull(frm.dg2.Item(6, k).Value) Then
                        mProcedure = CStr(frm.dg2.Item(6, k).Value)
                    Else
                        mProcedure = ""
                    End If
                    If Not IsDBNull(frm.dg2.Item(7, k).Value) Then
                        mParticulars = CStr(frm.dg2.Item(7, k).Value)
                    Else
                        mParticulars = ""
                    End If
                    If Not IsDBNull(frm.dg2.Item(8, k).Value) Then
                        mProcessedBy = CStr(frm.dg2.Item(8, k).Value)
                    Else
                        mProcessedBy = ""
                    End If
                    ' Parameters bind by position: item number to Pno1, columns 2 to 5 to Qty,
                    ' GrossWt, TareWt and NetWt, and columns 6 to 8 to Qcno, Whdby and Chdby.
                    mSqlStr = "insert into ProdBMRReqdetail (Sno,Slno,Pno1,Qty,GrossWt,TareWt,NetWt,Qcno,Whdby,Chdby) values (?,?,?,?,?,?,?,?,?,?)"
                    Cmd = New OleDbCommand(mSqlStr, Cnacc)
                    Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
                    Cmd.Parameters.AddWithValue("?", sSno)
                    Cmd.Parameters.AddWithValue("?", iItemno)
                    Cmd.Parameters.AddWithValue("?", i)
                    Cmd.Parameters.AddWithValue("?", j)
                    Cmd.Parameters.AddWithValue("?", m)
                    Cmd.Parameters.AddWithValue("?", mNetWt)
                    Cmd.Parameters.AddWithValue("?", mProcedure & "")
                    Cmd.Parameters.AddWithValue("?", mParticulars & "")
                    Cmd.Parameters.AddWithValue("?", mProcessedBy & "")
                    Cmd.ExecuteNonQuery()
                    sSno = sSno + 1
                End If
            Next
        End If

        If frm.dg3.Rows.Count > 1 Then
            sSno = 1
            For k = 1 To frm.dg3.Rows.Count - 1
                ' Unlike the other grids, these four cells are converted without a DBNull check. A
                ' value that cannot convert raises an error, which goes to SaveError.
                iMatlqty = frm.dg3.Item(6, k).Value
                mEqno = frm.dg3.Item(7, k).Value
                mItemPos = frm.dg3.Item(8, k).Value
                mTime = frm.dg3.Item(0, k).Value
                ' Column 6 chooses among three cases. A value from 1 to 9999 saves a short row; a
                ' value of 10000 or more saves nothing; zero or less saves a full text row, but
                ' only when column 0 is not blank. For example, values 3, 12000 and 0 (with text
                ' in column 0) give two inserts.
                If Val(iMatlqty) > 0 Then    'for checked
                    If Val(iMatlqty) < 10000 Then         'for not item positon in dg3
                        ' Column 8 goes to Slno, column 7 to Stepno, the column 6 value to
                        ' Procedure, and the running counter to ItemPos.
                        mSqlStr = "insert into ProdBMRMFGdetail (Sno,Slno,Stepno,Procedure,ItemPos) values (?,?,?,?,?)"
                        Cmd = New OleDbCommand(mSqlStr, Cnacc)
                        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
                        Cmd.Parameters.AddWithValue("?", mItemPos)
                        Cmd.Parameters.AddWithValue("?", mEqno)
                        Cmd.Parameters.AddWithValue("?", iMatlqty)
                        Cmd.Parameters.AddWithValue("?", sSno)
                        Cmd.ExecuteNonQuery()
                        ' The same counter serves both kinds of dg3 row, so their ItemPos values
                        ' form one sequence in grid order.
                        sSno = sSno + 1
                    End If
                Else                               'for not checked
                    If mTime.Trim.ToString <> "" Then     'for particular
                        If Not IsDBNull(frm.dg3.Item(1, k).Value) Then
                            mProcedure = CStr(frm.dg3.Item(1, k).Value)
                        Else
                            mProcedure = ""
                        End If
                        If Not IsDBNull(frm.dg3.Item(2, k).Value) Then
                            mParticulars = CStr(frm.dg3.Item(2, k).Value)
                        Else
                            mParticulars = ""
                        End If
                        If Not IsDBNull(frm.dg3.Item(3, k).Value) Then
                            mProcessedBy = CStr(frm.dg3.Item(3, k).Value)
                        Else
                            mProcessedBy = ""
                        End If
                        If Not IsDBNull(frm.dg3.Item(4, k).Value) Then
                            mCheckedby = CStr(frm.dg3.Item(4, k).Value)
                        Else
                            mCheckedby = ""
                        End If
                        If Not IsDBNull(frm.dg3.Item(5, k).Value) Then
                            mRemarks1 = CStr(frm.dg3.Item(5, k).Value)
                        Else
                            mRemarks1 = ""
                        End If
                        ' Column 0 is stored as Particulars, and columns 1 to 5 go to Qty,
                        ' Processedby, Checkedby, Remarks1 and Remarks2. Slno, Stepno and ItemPos
                        ' are filled as in the short row.
                        mSqlStr = "insert into ProdBMRMFGdetail (Sno,Slno,Stepno,Particulars,ItemPos,Qty,Processedby,Checkedby,Remarks1,Remarks2) values (?,?,?,?,?,?,?,?,?,?)"
                        Cmd = New OleDbCommand(mSqlStr, Cnacc)
                        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
                        Cmd.Parameters.AddWithValue("?", mItemPos)
                        Cmd.Parameters.AddWithValue("?", mEqno)
                        Cmd.Parameters.AddWithValue("?", mTime & "")
                        Cmd.Parameters.AddWithValue("?", sSno)
                        Cmd.Parameters.AddWithValue("?", mProcedure & "")
                        Cmd.Parameters.AddWithValue("?", mParticulars & "")
                        Cmd.Parameters.AddWithValue("?", mProcessedBy & "")
                        Cmd.Parameters.AddWithValue("?", mCheckedby & "")
                        Cmd.Parameters.AddWithValue("?", mRemarks1 & "")
                        Cmd.ExecuteNonQuery()
                        sSno = sSno + 1
                    End If
                End If
            Next
        End If

        ' The header row count decides below whether the header is inserted or updated.
        mSqlStr = "Select * From ProdBMR where val(Sno) = ?"
        Dacc.SelectCommand = New OleDbCommand(mSqlStr, Cnacc)
        Dacc.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        Dacc.Fill(Dtacc)
        SerialNo = Dtacc.Rows.Count

        If frm.MaskEdBox1.Text <> "" Then
            mSdate = frm.MaskEdBox1.Text
        Else
            mSdate = ""
        End If

        If Val(frm.Text14.Text) > 0 Then
            ' The Val test keeps zero, negative or non-numeric text out. The text itself is then
            ' converted implicitly to Integer.
            mValue1 = frm.Text14.Text
        Else
            mValue1 = 0
        End If

        If IsDBNull(frm.Text12.Text) = False Then
            ' Text12.Text is a String, so the IsDBNull test is False and Val is used; blank or
            ' non-numeric text gives 0.
            mValue2 = Val(frm.Text12.Text)
        Else
            mValue2 = CInt("")
        End If

        If frm.Text7.Text.Trim <> "" Then
            mString1 = frm.Text7.Text.Trim
        Else
            mString1 = ""
        End If
        If frm.Text8.Text.Trim <> "" Then
            mString2 = frm.Text8.Text.Trim
        Else
            mString2 = ""
        End If

        ' With no existing header row, a new one is inserted; otherwise the same five fields are
        ' updated for the matching serial.
        If SerialNo = 0 Then
            mSqlStr = "insert into ProdBMR (Sno,Sdate,Prodno,Pno1,Supervisor,Workmanager) values (?,?,?,?,?,?)"
            Cmd = New OleDbCommand(mSqlStr, Cnacc)
            Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
            Cmd.Parameters.AddWithValue("?", mSdate)
            Cmd.Parameters.AddWithValue("?", mValue1)
            Cmd.Parameters.AddWithValue("?", mValue2)
            Cmd.Parameters.AddWithValue("?", mString1)
            Cmd.Parameters.AddWithValue("?", mString2)
            Cmd.ExecuteNonQuery()
        Else
            mSqlStr = "update ProdBMR set Sdate = ? ,Prodno = ? ,Pno1 = ?, Supervisor = ? ,Workmanager = ? where val(Sno) = ?"
            Cmd = New OleDbCommand(mSqlStr, Cnacc)
            Cmd.Parameters.AddWithValue("?", mSdate)
            Cmd.Parameters.AddWithValue("?", mValue1)
            Cmd.Parameters.AddWithValue("?", mValue2)
            Cmd.Parameters.AddWithValue("?", mString1)
            Cmd.Parameters.AddWithValue("?", mString2)
            Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
            Cmd.ExecuteNonQuery()
        End If

        Dtacc.Dispose()


        ' Option Compare Text makes this caption test case-insensitive. In Accept mode the form is
        ' readied for the next record by asking SK_NewMultiIntSNo for a serial based on the date
        ' in MaskEdBox1.
        If frm.Command2.Text = "&Accept" Then
            frm.Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "ProdBMR", rs, frm.MaskEdBox1.Text, "Sdate")
            frm.Text3.Focus()
        Else
            frm.Text1.Focus()
        End If

        rs.Close()

        Cnacc.Close()
        Exit Sub
' Reached only from errors, because the normal path exits just above. rs is checked before closing
' since the error may occur after it was closed.
SaveError:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        Cnacc.Close()
    End Sub

    ''' <summary>
    ''' Removes all rows for the serial in Text1 without asking for confirmation. frm is typed as
    ''' Object, so its members are bound late at run time.
    ''' </summary>
    Public Sub Sk_DeleteProdMFGRecord(ByVal frm As Object)
        Dim itemno As Integer
        Dim Cmd As New OleDbCommand()
        Dim Dacc As New OleDbDataAdapter()
        Dim Cnacc As New OleDbConnection()
        Dim Dtacc As New DataTable()
        Cnacc.ConnectionString = common.PmsConMfg
        Cnacc.Open()
        Dim mSqlStr As String
        Dim rs As New ADODB.Connection
        rs.Open(common.PmsConMfg)
        ' The Finally block closes both connections even when a statement fails. With no Catch,
        ' the exception still reaches the caller.
        Try
        mSqlStr = "delete * From ProdBMREqdetail where val(Sno) = ?"
        Cmd = New OleDbCommand(mSqlStr, Cnacc)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
        Cmd.ExecuteNonQuery()
        mSqlStr = "delete * From ProdBMRReqdetail where val(Sno) = ?"
        Cmd = New OleDbCommand(mSqlStr, Cnacc)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
        Cmd.ExecuteNonQuery()
        mSqlStr = "delete * From ProdBMRMfgdetail where val(Sno) = ?"
        Cmd = New OleDbCommand(mSqlStr, Cnacc)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
        Cmd.ExecuteNonQuery()

        ' The header is deleted last, after its detail rows.
        mSqlStr = "delete * From ProdBMR where val(Sno) = ?"
        Cmd = New OleDbCommand(mSqlStr, Cnacc)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text)
        Cmd.ExecuteNonQuery()
        ' The serial passes through an Integer, so text such as "007" is written back as "7". The
        ' number from SK_NewMultiIntSNo is then overwritten, and Text1 ends up holding the serial
        ' just deleted.
        itemno = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "ProdBMR", rs, frm.MaskEdBox1.Text, "Sdate")
        frm.Text1.Text = itemno

        frm.Text3.Focus()

        Finally
            rs.Close()
            Cnacc.Close()
        End Try


    End Sub
End Module
