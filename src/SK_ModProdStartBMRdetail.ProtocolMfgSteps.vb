' Loads the manufacturing steps of the protocol named in frm.Text6 and lays them into grid dg3 as
' a flat outline. Each query row can add up to three grid rows: a header row when its step name
' changes, a procedure row, and a particulars row. Column 6 tells the kinds apart: 10000 for
' headers, the procedure number for procedure rows, and 0 for particulars rows. Columns 7 and 8
' carry the step number and serial number. Headers appear only once per step because the query is
' sorted by step number and then serial number.
Option Compare Text

#Region "Imports..."
Imports System.Data.OleDb
#End Region

Partial Module SK_ModProdStartBMRdetail

    Public Sub Sk_GetProdBMRMFGdetail(ByVal frm As Object)

        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim con As New OleDbConnection
        Dim dt As New DataTable
        Dim ss As String
        Dim i, cout As Integer
        Dim qq As String
        con.ConnectionString = PmsConMfg
        con.Open()
        ' Unbinding comes first because a DataGridView that is still data-bound throws when its
        ' Rows collection is cleared.
        frm.dg3.DataSource = Nothing
        frm.dg3.Rows.Clear()
        Sk_ResizeProdBMRMFGdetailGrid()

        ss = "SELECT BMRSteps.Sname As Type, BatchMfgrecorddetail.Slno As Slno," & _
              "BMRProcedure.Sname As Prcd, BatchMfgrecorddetail.Particulars As Particulars," & _
              " BatchMfgrecorddetail.Qty As Qty,BMRProcedure.Sno As Prcdno,BMRSteps.Sno As Stepno" & _
              " FROM ((BatchMfgrecord LEFT JOIN BMRSteps ON BatchMfgrecord.Stepno = BMRSteps.Sno)" & _
              " LEFT JOIN BatchMfgrecorddetail ON BatchMfgrecord.Sno = BatchMfgrecorddetail.Sno) LEFT JOIN BMRProcedure " & _
              " ON BatchMfgrecorddetail.Procedure = BMRProcedure.Sno Where ltrim(rtrim(BatchMfgrecord.Protocolname)) = ? order By BMRSteps.Sno,BatchMfgrecorddetail.Slno"
        da.SelectCommand = New OleDbCommand(ss, con)
        ' OleDb binds parameters by position, so the name "?" is ignored. Trimming here matches
        ' the trimming the SQL applies to Protocolname.
        da.SelectCommand.Parameters.AddWithValue("?", LTrim(RTrim(frm.Text6.Text)))
        da.Fill(dt)
        cout = dt.Rows.Count
        qq = ""
        ' The LEFT JOINs can return DBNull, and DBNull.ToString gives an empty string, which is
        ' what the empty checks below catch.
        If cout > 0 Then
            For i = 0 To dt.Rows.Count - 1
                ' Under Option Compare Text this match ignores case. For Type values Mixing,
                ' Mixing, Drying, only the first and third rows get a header. Since qq starts
                ' empty, a first row with no step name gets no header.
                If dt.Rows(i).Item("Type").ToString = qq Then
                GoTo sp0
            End If
            frm.dg3.Rows.Add()
            frm.dg3(0, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Type").ToString
            frm.dg3(1, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Type").ToString
            frm.dg3(2, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Type").ToString
            frm.dg3(3, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Type").ToString
            frm.dg3(4, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Type").ToString
            frm.dg3(5, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Type").ToString
            frm.dg3(6, frm.dg3.RowCount - 1).Value = 10000
sp0:
            If dt.Rows(i).Item("Prcd").ToString = "" Then GoTo sp1
            frm.dg3.Rows.Add()
            frm.dg3(0, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Prcd").ToString
            frm.dg3(1, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Prcd").ToString
            frm.dg3(2, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Prcd").ToString
            frm.dg3(3, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Prcd").ToString
            frm.dg3(4, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Prcd").ToString
            frm.dg3(5, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Prcd").ToString
            frm.dg3(6, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Prcdno").ToString
            frm.dg3(7, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Stepno").ToString
            frm.dg3(8, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Slno").ToString
sp1:
            If dt.Rows(i).Item("Particulars").ToString = "" Then GoTo sp2
            frm.dg3.Rows.Add()
            frm.dg3(0, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Particulars").ToString
            ' When Qty is empty, column 1 is left blank.
            If dt.Rows(i).Item("Qty").ToString <> "" Then frm.dg3(1, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Qty").ToString
            frm.dg3(6, frm.dg3.RowCount - 1).Value = 0
            frm.dg3(7, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Stepno").ToString
            frm.dg3(8, frm.dg3.RowCount - 1).Value = dt.Rows(i).Item("Slno").ToString
sp2:
            qq = dt.Rows(i).Item("Type").ToString
            Next
        End If
        dt.Dispose()
        con.Close()
    End Sub


End Module
