Option Compare Text
''' <summary>
''' Small shared helpers: recordsets and statements on the main connection G_Con, the error log
''' used by the Dm_ modules, the first-time query of the K_ page-up/page-down routines and the
''' report file check of the type masters.
''' </summary>
Module cmnFunctions
    ''' <summary>
    ''' Opens P_Sql on G_Con with a static cursor, so RecordCount is a real count, and an
    ''' optimistic lock, so the rows can be changed through it. The caller closes it.
    ''' </summary>
    Public Function GetRecordset(ByVal P_Sql As String) As ADODB.Recordset
        Dim Rs As New ADODB.Recordset
        Rs.Open(P_Sql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Return Rs
    End Function

    ''' <summary>
    ''' Runs an INSERT, UPDATE or DELETE statement on G_Con.
    ''' </summary>
    Public Sub ExecuteNonQuery(ByVal P_Sql As String)
        G_Con.Execute(P_Sql)
    End Sub

    ''' <summary>
    ''' Appends the error number, its text and the routine's name to Operation\ErrorLog\ErrLog.txt
    ''' under the program folder, as the screens' own error logs do. Nothing is shown.
    ''' </summary>
    Public Sub ERR_Handler(ByVal P_Err As ErrObject, ByVal P_Name As String)
        createErrorLogDir()
        IO.File.AppendAllText(Application.StartupPath & "\Operation\ErrorLog\ErrLog.txt", Now & "  Err: " & P_Err.Number & " (" & P_Err.Description & ") Fun:" & P_Name & vbNewLine)
    End Sub

    ''' <summary>
    ''' Runs K_Q on the manufacturing database (PmsConMfg) and returns the rows as a DataTable; the
    ''' K_ page-up/page-down routines read Rows.Count and the first row.
    ''' </summary>
    Public Function K_PageUpDown_FirstTime(ByVal K_Q As String) As DataTable
        Dim K_Table As New DataTable
        Dim K_Con As New OleDb.OleDbConnection(PmsConMfg)
        K_Con.Open()
        Dim K_Adapter As New OleDb.OleDbDataAdapter(K_Q, K_Con)
        K_Adapter.Fill(K_Table)
        K_Con.Close()
        Return K_Table
    End Function

    ''' <summary>
    ''' A report file name is accepted when it is blank (no report) or names a file in the program
    ''' folder (WArea), where the print routines look for it. Otherwise the user is told and False
    ''' is returned, so the caller keeps the focus in the box.
    ''' </summary>
    Public Function Sk_ValidReportFile(ByVal P_Name As String) As Boolean
        If P_Name.Trim = "" Then Return True
        If IO.File.Exists(WArea & "\" & P_Name.Trim) Then Return True
        MsgBox("Report File Not Found ???" & Chr(13) & P_Name.Trim, vbInformation)
        Return False
    End Function

    ''' <summary>
    ''' The print preview of one record: each statement's rows, read on P_ConnectionString with the record's
    ''' number P_Sno for every ?, are the next table of the report WArea\P_Report.rpt, shown
    ''' modally in JK_FrmReport as the production entry's preview is.
    ''' </summary>
    Public Sub Sk_ReportPreview(ByVal P_ConnectionString As String, ByVal P_Report As String, ByVal P_Sno As Object, ByVal ParamArray P_Sql() As String)
        Dim Sk_rp As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Sk_rp.FileName = WArea & "\" & P_Report & ".rpt"
        For i As Integer = 0 To UBound(P_Sql)
            Dim Cmd As New ADODB.Command
            Cmd.CommandText = P_Sql(i)
            For j As Integer = 1 To UBound(Split(P_Sql(i), "?"))
                Cmd.Parameters.Append(Cmd.CreateParameter("Sno" & j, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, P_Sno))
            Next
            Dim Rs As New ADODB.Recordset
            Rs.Open(Cmd, P_ConnectionString, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            Sk_rp.Database.Tables(i).SetDataSource(Rs)
        Next
        Dim F2 As New JK_FrmReport
        F2.Text = "Print Preview"
        F2.Sk_CViewer.ReportSource = Sk_rp
        F2.Sk_CViewer.Zoom(75)
        F2.ShowDialog()
        Sk_rp.Close()
        Sk_rp.Dispose()
    End Sub
End Module
