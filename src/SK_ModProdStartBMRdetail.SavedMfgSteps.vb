' Loads the saved manufacturing-step details for the serial number in the form's Text1 box and
' lays them out in the form's dg3 grid as a flat outline. Each query row can add up to three grid
' rows: a step header when the step name changes, a procedure row when a procedure name is
' present, and a detail row when Particulars is not null. Column 6 tells the rows apart (10000 for
' a header, the procedure number for a procedure row, 0 for a detail row), and columns 7 and 8
' hold the step number and Slno. Text comparison makes the string tests below case-insensitive.
Option Compare Text
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Partial Module SK_ModProdStartBMRdetail


    ''' <summary>
    ''' frm is used late-bound, so the caller must pass a form that has a dg3 grid and a Text1 box;
    ''' the connection is opened and closed inside this call.
    ''' </summary>
    Public Sub Sk_GetProdSnoBMRMFGdetail(ByVal frm As Object)
        Dim m As Integer
        Dim TmpType As String = ""
        Dim TmpTypename As String
        Dim cmdstartBMR As New OleDbCommand
        Dim dastartBMR As New OleDbDataAdapter
        Dim cnStartBMR As New OleDbConnection
        Dim rsstartBMR As New DataTable
        Dim RecCount As Integer
        Dim Strsql As String
        cnStartBMR.ConnectionString = PmsConMfg
        cnStartBMR.Open()
        ' A DataGridView that is still data-bound throws on Rows.Clear, so the data source is
        ' detached first.
        frm.dg3.DataSource = Nothing
        frm.dg3.Rows.Clear()
        ' The grid is reshaped before filling; rows below write to columns 0 through 8.
        Call Sk_ResizeProdBMRMFGdetailGrid()


        ' The LEFT JOINs keep detail rows that have no matching step or procedure, with Type or
        ' Prcd coming back null. Sorting by step number then Itempos keeps each step's rows
        ' together, which lets the loop emit one header per run.
        Strsql = "SELECT BMRSteps.Sname As Type, ProdBMRMfgdetail.Slno As Slno, BMRProcedure.Sname As Prcd, " _
                & "ProdBMRMfgdetail.Particulars As Particulars, ProdBMRMfgdetail.Qty As Qty, ProdBMRMfgdetail.Processedby As Processedby, " _
                & "ProdBMRMfgdetail.Checkedby As Checkedby, ProdBMRMfgdetail.Remarks1 As Remarks1, ProdBMRMfgdetail.Remarks2 As Remarks2, BMRProcedure.Sno As Prcdno, BMRSteps.Sno As Stepno " _
                & "FROM (ProdBMRMfgdetail LEFT JOIN BMRSteps ON ProdBMRMfgdetail.Stepno = BMRSteps.Sno) LEFT JOIN BMRProcedure ON ProdBMRMfgdetail.Procedure = BMRProcedure.Sno " _
                & "Where VAl(ProdBMRMfgdetail.Sno) = ? order By BMRSteps.Sno,ProdBMRMfgdetail.Itempos"

        dastartBMR.SelectCommand = New OleDbCommand(Strsql, cnStartBMR)
        ' OLE DB binds ? markers by position, so the parameter name plays no part; appending ""
        ' makes the value a string.
        dastartBMR.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text & "")
        dastartBMR.Fill(rsstartBMR)
        RecCount = rsstartBMR.Rows.Count
        If RecCount > 0 Then
            For m = 0 To rsstartBMR.Rows.Count - 1
                TmpTypename = rsstartBMR.Rows(m).Item("Type").ToString
                ' TmpType starts as "", so the first row gets a header unless its Type is empty.
                ' With types A, A, B, headers go before rows 0 and 2; with Mixing then MIXING,
                ' only one header appears because the comparison ignores case.
                If TmpTypename <> TmpType Then
                    frm.dg3.Rows.Add()
                    frm.dg3(0, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Type").ToString
                    frm.dg3(1, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Type").ToString
                    frm.dg3(2, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Type").ToString
                    frm.dg3(3, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Type").ToString

                    frm.dg3(4, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Type").ToString
                    frm.dg3(5, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Type").ToString
                    ' 10000 marks this as a step header row.
                    frm.dg3(6, frm.dg3.RowCount - 1).Value = 10000


                End If
                ' Prcd is empty when no procedure matched the join or its name is blank, and then
                ' no procedure row is added.
                If rsstartBMR.Rows(m).Item("Prcd").ToString <> "" Then
                    frm.dg3.Rows.Add()
                    frm.dg3(0, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Prcd").ToString
                    frm.dg3(1, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Prcd").ToString
                    frm.dg3(2, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Prcd").ToString
                    frm.dg3(3, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Prcd").ToString

                    frm.dg3(4, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Prcd").ToString
                    frm.dg3(5, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Prcd").ToString


                    ' Procedure rows store the procedure number here, setting them apart from
                    ' headers (10000) and detail rows (0).
                    frm.dg3(6, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Prcdno").ToString
                    frm.dg3(7, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Stepno").ToString
                    frm.dg3(8, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Slno").ToString
                End If


                ' A detail row is added only when Particulars holds a value; a null Particulars
                ' skips every column of this row.
                If IsDBNull(rsstartBMR.Rows(m).Item("Particulars")) = False Then
                    frm.dg3.Rows.Add()
                    ' ToString turns a DBNull field into an empty string, so null columns reach
                    ' the grid as "".
                    If IsDBNull(rsstartBMR.Rows(m).Item("Particulars").ToString) = False Then
                        frm.dg3(0, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Particulars").ToString
                    Else
                        frm.dg3(0, frm.dg3.RowCount - 1).Value = ""
                    End If

                    If IsDBNull(rsstartBMR.Rows(m).Item("Qty").ToString) = False Then
                        frm.dg3(1, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Qty").ToString
                    Else
                        frm.dg3(1, frm.dg3.RowCount - 1).Value = ""
                    End If

                    If IsDBNull(rsstartBMR.Rows(m).Item("Processedby").ToString) = False Then
                        frm.dg3(2, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Processedby").ToString
                    Else
                        frm.dg3(2, frm.dg3.RowCount - 1).Value = ""
                    End If

                    If IsDBNull(rsstartBMR.Rows(m).Item("Checkedby").ToString) = False Then
                        frm.dg3(3, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Checkedby").ToString
                    Else
                        frm.dg3(3, frm.dg3.RowCount - 1).Value = ""
                    End If

                    If IsDBNull(rsstartBMR.Rows(m).Item("Remarks1").ToString) = False Then
                        frm.dg3(4, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Remarks1").ToString
                    Else
                        frm.dg3(4, frm.dg3.RowCount - 1).Value = ""
                    End If

                    If IsDBNull(rsstartBMR.Rows(m).Item("Remarks2").ToString) = False Then
                        frm.dg3(5, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Remarks2").ToString
                    Else
                        frm.dg3(5, frm.dg3.RowCount - 1).Value = ""
                    End If
                    ' 0 marks this as a detail row.
                    frm.dg3(6, frm.dg3.RowCount - 1).Value = 0
                    ' Stepno is null when the step join found no match.
                    If IsDBNull(rsstartBMR.Rows(m).Item("Stepno")) = False Then
                        frm.dg3(7, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Stepno").ToString
                    Else
                        frm.dg3(7, frm.dg3.RowCount - 1).Value = ""
                    End If

                    If IsDBNull(rsstartBMR.Rows(m).Item("Slno")) = False Then
                        frm.dg3(8, frm.dg3.RowCount - 1).Value = rsstartBMR.Rows(m).Item("Slno").ToString
                    Else
                        frm.dg3(8, frm.dg3.RowCount - 1).Value = ""
                    End If
                End If

                ' The type is recorded after every row, including rows that added nothing, so the
                ' next row is compared with its direct predecessor.
                TmpType = rsstartBMR.Rows(m).Item("Type").ToString
            Next
        End If
        ' The table and connection are released only after the loop finishes.
        rsstartBMR.Dispose()
        cnStartBMR.Close()
    End Sub

End Module
