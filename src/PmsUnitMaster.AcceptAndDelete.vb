' Saves and deletes units, with their header row in [unit] and their related-unit rows in
' unitDetail. Both save routines validate the number and name, then write the header through an
' ADO recordset on G_Con, inserting when no row has that number and editing it otherwise. When
' CheckBox2 is ticked they rewrite the detail rows from dgUnitName through a separate OleDb
' connection opened from ADOStrcnn. The header is saved and Err checked before any detail work,
' and Sk_unitGrid refreshes the list after both tables change. Deletion is refused while any
' Product row uses the unit.
Option Compare Text
Option Explicit On

Imports ADODB
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Partial Public Class PmsUnitMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one column per related unit. Row 0 is read as factorValue and row 1 as factor text,
    ''' and the first routine also reads rows 2 and 3 as batch and pack factors. Each column name
    ''' gives the related unit number once underscores are removed.
    ''' </summary>
    Public WithEvents dgUnitName As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Its single row marks the primary unit: the first routine reads the cell Value one column to
    ''' the left of the dgUnitName column, and the second reads the Tag at the same index.
    ''' </summary>
    Public WithEvents dgPrimary As System.Windows.Forms.DataGridView

#Region "Galdanor"
    ''' <summary>
    ''' Saves the header and, when chosen, one unitDetail row for each grid column that has a
    ''' nonzero factor value, writing batch and pack factors as well.
    ''' </summary>
    Sub SK_Acceptunitno_G04082020()
        ' A failing statement is skipped and execution continues, so failures surface only through
        ' the Err.Number check after the header save and the row count of each insert.
        On Error Resume Next
        Dim M As String
        M = "" : Dim Y As Integer = 0
        Dim RsUnit As New ADODB.Recordset
        Dim varNewUnitNo As Integer

        ' Checks run in order and stop at the first failure, moving focus to the box that needs
        ' attention.
        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter Unit No. !!!", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If

        If txtSno.Text.Trim = "0" Then
            MsgBox("Unit No. Cannot Be Zero ???", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If

        If txtSname.Text = "" Then
            MsgBox("Please Enter Unit Name ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If

        If txtSname.Text.Length > 50 Then
            MsgBox("Unit Name Cannot Be More Than 50 Characters ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If

        'Used for Edit record from UnitName and UnitNo.

        If SK_ModGlobal.SK_DplRecord("unitno", "unitname", "[unit]", txtSno.Text, txtSname.Text.Trim, G_Con) Then
            MsgBox("Duplicate Unit Name Not Allowed ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If


        ' Val reads the leading number from the text, so "12abc" looks up unit 12. Y then decides
        ' insert (0) or edit (>0) for the rest of the routine, including whether old details are
        ' deleted.
        M = "Select * from [unit] where unitno = " & Val(txtSno.Text) & ""
        RsUnit.Open(M, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Y = RsUnit.RecordCount
        ' For an edit the static cursor already sits on the matching row, so the field writes
        ' below change that row in place.
        If Y = 0 Then RsUnit.AddNew()


        ' unitno is set only on insert, so an edit never changes the key.
        If Y = 0 Then RsUnit.Fields("unitno").Value = txtSno.Text.Trim

        If txtSname.Text.Trim <> "" Then RsUnit.Fields("unitname").Value = txtSname.Text.Trim


        ' Subheadings are always overwritten, so clearing a box blanks the stored value.
        RsUnit.Fields("subhead1").Value = txtSubheading1.Text.Trim
        RsUnit.Fields("subhead2").Value = txtSubheading2.Text.Trim
        RsUnit.Fields("subhead3").Value = txtSubheading3.Text.Trim
        RsUnit.Fields("subhead4").Value = txtSubheading4.Text.Trim
        RsUnit.Fields("subhead5").Value = txtSubheading5.Text.Trim

        ' New rows are committed with Update; edits use UpdateBatch limited to the current row.
        If Y = 0 Then RsUnit.Update() Else RsUnit.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        If Y = 0 Then RsUnit.Update() Else RsUnit.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        If RsUnit IsNot Nothing Then RsUnit.Close()
        ' Returning here leaves unitDetail untouched when the header could not be saved.
        If Err.Number <> 0 Then
            MsgBox("Unit Not Saved Sucessfully." & vbNewLine & "Error:-" & Err.Description, MsgBoxStyle.Information)
            Exit Sub
        End If

        If CheckBox2.Checked = True Then

            Dim UnitNameCon As New OleDbConnection(ADOStrcnn)
            Dim UnitNameCmd As OleDbCommand
            UnitNameCon.Open()


            ' For an edit, the old details are removed first so the inserts below replace them
            ' rather than add to them.
            If Y > 0 Then
                M = "delete from unitDetail where unitno = ?"
                UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                UnitNameCmd.ExecuteNonQuery()
            End If

            Dim RecCnt As Integer
            ' Columns 0 and 1 are skipped. A column is written only when row 0 holds a nonzero
            ' number: "2.5" is inserted, while "" or "0" is skipped.
            For LCnt As Integer = 2 To dgUnitName.Columns.Count - 1

                If Not IsNumeric(dgUnitName.Rows(0).Cells(LCnt).Value) Or Val(dgUnitName.Rows(0).Cells(LCnt).Value) = 0 Then Continue For
                ' A column named "1_2" becomes 12, and that number is placed directly into the SQL
                ' as unitNameNo.
                varNewUnitNo = Replace(dgUnitName.Columns(LCnt).Name, "_", "")
                ' The literal 1 or 0 for primaryUnit comes from dgPrimary one column to the left,
                ' because its columns run one behind dgUnitName's here.
                If dgPrimary.Rows(0).Cells(LCnt - 1).Value = True Then

                    M = "insert into unitDetail (unitno,unitNameNo,factor,factorValue,primaryUnit,batchFactor,packFactor ) values (?," & varNewUnitNo & ",?,?,1,?,?)"
                Else
                    M = "insert into unitDetail (unitno,unitNameNo,factor,factorValue,primaryUnit,batchFactor,packFactor ) values (?," & varNewUnitNo & ",?,?,0,?,?)"
                End If

                ' OleDb binds parameters by position, so they are added in placeholder order:
                ' unitno, factor, factorValue, batchFactor, packFactor.
                UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                UnitNameCmd.Parameters.AddWithValue("?", CStr(dgUnitName.Rows(1).Cells(LCnt).Value & ""))
                UnitNameCmd.Parameters.AddWithValue("?", Val(dgUnitName.Rows(0).Cells(LCnt).Value))
                UnitNameCmd.Parameters.AddWithValue("?", CStr(dgUnitName.Rows(2).Cells(LCnt).Value & ""))
                UnitNameCmd.Parameters.AddWithValue("?", CStr(dgUnitName.Rows(3).Cells(LCnt).Value & ""))
                RecCnt = 0
                RecCnt = UnitNameCmd.ExecuteNonQuery()
                ' If an insert affects no rows, all of this unit's details are removed and the
                ' loop stops, so no partial set remains. The header saved above is kept.
                If RecCnt = 0 Then
                    M = "delete from unitDetail where unitno = ?"
                    UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                    UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                    UnitNameCmd.ExecuteNonQuery()
                    UnitNameCon.Close()
                    MessageBox.Show("Unit Detail Not Saved Sucessfully." & vbNewLine & _
                    "Error:-" & Err.Description)
                    Exit For
                End If

            Next
            ' Checked by state because the failure path has already closed the connection.
            If UnitNameCon.State = ConnectionState.Open Then UnitNameCon.Close()
        Else

            Dim UnitNameCon As New OleDbConnection(ADOStrcnn)
            Dim UnitNameCmd As OleDbCommand
            UnitNameCon.Open()

            ' Without CheckBox2, details are cleared only in Modify mode; in Accept mode nothing
            ' is touched.
            If BtnAccept.Text = "&Modify" Then

                M = "delete from unitDetail where unitno = ?"
                UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                UnitNameCmd.ExecuteNonQuery()


            End If

            If UnitNameCon.State = ConnectionState.Open Then UnitNameCon.Close()

        End If

        ' The grid is reloaded only after both tables are written, so it shows the saved state.
        Sk_unitGrid()


        ' Accept mode loads the next free number from SK_NewMultiIntSNo for the next entry. Modify
        ' keeps the number and returns focus to it.
        If BtnAccept.Text = "&Accept" Then
            txtSno.Text = SK_ModGlobal.SK_NewMultiIntSNo("unitno", "[unit]", G_Con)
            txtSname.Focus()
        Else
            txtSno.Focus()
        End If

        RsUnit = Nothing

        M = Nothing : Y = 0
    End Sub
    ''' <summary>
    ''' Saves the header and the detail rows like the routine above, but writes every grid column,
    ''' puts the factor text into a column picked by radio button, and records each column's display
    ''' position.
    ''' </summary>
    Sub SK_Acceptunitno()
        On Error Resume Next
        Dim M As String
        M = "" : Dim Y As Integer = 0
        Dim RsUnit As New ADODB.Recordset
        Dim varNewUnitNo As Integer, varPrimary As Integer

        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter Unit No. !!!", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If

        If txtSno.Text.Trim = "0" Then
            MsgBox("Unit No. Cannot Be Zero ???", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If

        If txtSname.Text = "" Then
            MsgBox("Please Enter Unit Name ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If

        If txtSname.Text.Length > 50 Then
            MsgBox("Unit Name Cannot Be More Than 50 Characters ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If

        'Used for Edit record from UnitName and UnitNo.

        If SK_ModGlobal.SK_DplRecord("unitno", "unitname", "[unit]", txtSno.Text, txtSname.Text.Trim, G_Con) Then
            MsgBox("Duplicate Unit Name Not Allowed ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If


        M = "Select * from [unit] where unitno = " & Val(txtSno.Text) & ""
        RsUnit.Open(M, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Y = RsUnit.RecordCount
        If Y = 0 Then RsUnit.AddNew()


        If Y = 0 Then RsUnit.Fields("unitno").Value = txtSno.Text.Trim

        If txtSname.Text.Trim <> "" Then RsUnit.Fields("unitname").Value = txtSname.Text.Trim

        RsUnit.Fields("subhead1").Value = txtSubheading1.Text.Trim
        RsUnit.Fields("subhead2").Value = txtSubheading2.Text.Trim
        RsUnit.Fields("subhead3").Value = txtSubheading3.Text.Trim
        RsUnit.Fields("subhead4").Value = txtSubheading4.Text.Trim
        RsUnit.Fields("subhead5").Value = txtSubheading5.Text.Trim
        ' No box on the form shows trade, so only a new row gets it; an edit keeps the stored value.
        If Y = 0 Then RsUnit.Fields("trade").Value = varPrimary

        If Y = 0 Then RsUnit.Update() Else RsUnit.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        If Y = 0 Then RsUnit.Update() Else RsUnit.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        If RsUnit IsNot Nothing Then RsUnit.Close()
        If Err.Number <> 0 Then
            MsgBox("Unit Not Saved Sucessfully." & vbNewLine & "Error:-" & Err.Description, MsgBoxStyle.Information)
            Exit Sub
        End If

        If CheckBox2.Checked = True Then

            Dim UnitNameCon As New OleDbConnection(ADOStrcnn)
            Dim UnitNameCmd As OleDbCommand
            UnitNameCon.Open()


            If Y > 0 Then
                M = "delete from unitDetail where unitno = ?"
                UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                UnitNameCmd.ExecuteNonQuery()
            End If

            Dim RecCnt As Integer
            Dim fname As String = String.Empty
            ' The factor text goes only into the column named by the first checked option, tested
            ' in the order custom, batch, pack.
            If rbCustom.Checked Then
                fname = "factor"
            Else
                If rbBatch.Checked Then
                    fname = "batchFactor"
                Else
                    If rbPack.Checked Then
                        fname = "packFactor"
                    End If
                End If
            End If
            Dim varPos As Integer
            ' Every column from index 1 is inserted without a value check, and its DisplayIndex is
            ' stored as unitPos so the on-screen column order can be rebuilt.
            For LCnt As Integer = 1 To dgUnitName.Columns.Count - 1

                varNewUnitNo = Replace(dgUnitName.Columns(LCnt).Name, "_", "")
                varPos = dgUnitName.Columns(LCnt).DisplayIndex

                ' A Tag of 1 on the dgPrimary cell at the same index marks the primary unit.
                If dgPrimary.Rows(0).Cells(LCnt).Tag = 1 Then

                    M = "insert into unitDetail ([unitno],[unitNameNo],[" & fname & "],[factorValue],[primaryUnit],[unitPos]) values (?," & varNewUnitNo & ",?,?,1," & varPos & ")"
                Else
                    M = "insert into unitDetail ([unitno],[unitNameNo],[" & fname & "],[factorValue],[primaryUnit],[unitPos]) values (?," & varNewUnitNo & ",?,?,0," & varPos & ")"
                End If

                ' Three positional parameters fill the placeholders: unitno, the factor text for
                ' the chosen column, and factorValue.
                UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                UnitNameCmd.Parameters.AddWithValue("?", CStr(dgUnitName.Rows(1).Cells(LCnt).Value & ""))
                UnitNameCmd.Parameters.AddWithValue("?", Val(dgUnitName.Rows(0).Cells(LCnt).Value))
                RecCnt = 0
                RecCnt = UnitNameCmd.ExecuteNonQuery()
                If RecCnt = 0 Then
                    M = "delete from unitDetail where unitno = ?"
                    UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                    UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                    UnitNameCmd.ExecuteNonQuery()
                    UnitNameCon.Close()
                    MessageBox.Show("Unit Detail Not Saved Sucessfully." & vbNewLine & _
                    "Error:-" & Err.Description)
                    Exit For
                End If


            Next
            If UnitNameCon.State = ConnectionState.Open Then UnitNameCon.Close()
        Else

            Dim UnitNameCon As New OleDbConnection(ADOStrcnn)
            Dim UnitNameCmd As OleDbCommand
            UnitNameCon.Open()

            If BtnAccept.Text = "&Modify" Then

                M = "delete from unitDetail where unitno = ?"
                UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                UnitNameCmd.ExecuteNonQuery()


            End If

            If UnitNameCon.State = ConnectionState.Open Then UnitNameCon.Close()

        End If

        ' Y still holds the header lookup count, so a new unit logs as entry with code 1 and an
        ' edit logs as edit with code 2.
        WriteUserlog(IIf(Y = 0, "Product Unit Entry", "Product Unit Edit"), txtSno.Text.Trim, "MASTERCREATION", , , , , , , IIf(Y = 0, 1, 2))

        Sk_unitGrid()


        If BtnAccept.Text = "&Accept" Then
            txtSno.Text = SK_ModGlobal.SK_NewMultiIntSNo("unitno", "[unit]", G_Con)
            txtSname.Focus()
        Else
            txtSno.Focus()
        End If

        RsUnit = Nothing

        M = Nothing : Y = 0
    End Sub


    ''' <summary>
    ''' Deletes the unit and its details only when no product refers to it, then leaves the number
    ''' in the box with focus on the name.
    ''' </summary>
    Sub SK_Deleteunitno()
        On Error Resume Next
        Dim M As String
        M = "" : Dim Y As Integer = 0
        Dim XTemp As Integer

        Dim RsProduct As New ADODB.Recordset
        ' Any Product row with this unit blocks the deletion.
        M = "Select * From Product Where Unit=" & Val(txtSno.Text)
        RsProduct.Open(M, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Y = RsProduct.RecordCount

        If Y = 0 Then
            Dim RsUnit As New ADODB.Recordset
            ' Here the stored key is compared through val(), so the match is on its numeric value.
            M = "Select * from [unit] where val(unitno) = " & Val(txtSno.Text) & ""
            RsUnit.Open(M, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            Y = RsUnit.RecordCount
            ' Removes the current row, which is the first match found by the query.
            If Y > 0 Then RsUnit.Delete()
            If RsUnit IsNot Nothing Then RsUnit.Close()
            ' Logged with code 3 only when a header row existed and was deleted.
            If Y > 0 Then WriteUserlog("Product Unit Delete", txtSno.Text.Trim, "MASTERCREATION", , , , , , , 3)

            Sk_unitGrid()


            Dim UnitNameCon As New OleDbConnection(ADOStrcnn)
            Dim UnitNameCmd As OleDbCommand
            UnitNameCon.Open()

            ' Y now holds the header count, so details are deleted only when a header row was
            ' found.
            If Y > 0 Then
                M = "delete from unitDetail where unitno = ?"
                UnitNameCmd = New OleDbCommand(M, UnitNameCon)
                UnitNameCmd.Parameters.AddWithValue("?", Val(txtSno.Text))
                UnitNameCmd.ExecuteNonQuery()
            End If

            If UnitNameCon.State = ConnectionState.Open Then UnitNameCon.Close()


            ' Setting the text to empty and then back makes txtSno report a text change, even
            ' though the number is unchanged.
            XTemp = txtSno.Text
            txtSno.Text = "" : txtSno.Text = XTemp
            txtSname.Focus()
            RsUnit = Nothing
        Else
            ' When products use the unit, neither table is changed.
            MsgBox("Please First Delete All Products Using That Unit ???", MsgBoxStyle.Information)
            txtSname.Focus()
        End If

        M = Nothing : Y = 0
        ' RsProduct is closed here so that both the delete path and the refusal path release it.
        If RsProduct IsNot Nothing Then RsProduct.Close()
        RsProduct = Nothing : XTemp = Nothing
    End Sub
#End Region
End Class
