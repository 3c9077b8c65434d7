' A host program: it opens the main database, hands Main its connection, the settings row, the operator and the
' connection strings, and opens the screen whose launcher is named on its command line inside its MDI window.
Module Program

    Sub Main(args As String())
        Dim dir As String = Application.StartupPath
        Dim mainCs As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & dir & "\PMS10.accdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Dim mfgCs As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & dir & "\pmsM1.Accdb;Jet OLEDB:Database Password=DB_PASSWORD"
        Dim cn As New ADODB.Connection
        cn.Open(mainCs)

        Dim pms As New PmsConversionNet4.Main
        pms.G_conJK = cn
        pms.Mytable328JK = New Microsoft.Office.Interop.Access.Dao.DBEngine().Workspaces(0).OpenDatabase(dir & "\PMS10.accdb").OpenRecordset("parameter")
        pms.LoginOperatorJK = "host"
        pms.InitializeConString(mainCs, mfgCs)

        Dim window As New Form With {.IsMdiContainer = True, .Text = "Host", .Width = 1100, .Height = 750}
        Dim launcher As String = If(args.Length > 0, args(0), "ShowConversionMaster")
        ' The production-form launchers take the window alone; every other launcher takes the connection first.
        If launcher.ToLower = "showproductionform" Then
            AddHandler window.Shown, Sub() CallByName(pms, launcher, CallType.Method, window)
        Else
            AddHandler window.Shown, Sub() CallByName(pms, launcher, CallType.Method, cn, window)
        End If
        Application.Run(window)
    End Sub

End Module
