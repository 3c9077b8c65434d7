Imports PmsConversionNet4

' The production entry screen's rules that rest on the host's settings row (DAO) and its print preview (report viewer).
Public Class ProductionEntryTests

    <Fact>
    Public Sub GodownBoxesFollowTheHostsSettingsRow()
        Dim dir As String = NewDatabases()
        For Each godown As Boolean In {False, True}
            G_Con.Execute("update parameter set Godown = " & If(godown, "True", "False"))
            Mytable328 = New Microsoft.Office.Interop.Access.Dao.DBEngine().Workspaces(0).OpenDatabase(dir & "\PMS10.accdb").OpenRecordset("parameter")
            Dim f As New JK_FrmProductionEntryJK
            f.Show()
            Settle()
            Assert.Equal(godown, f.TxtIngodown.Enabled)
            Assert.Equal(godown, f.TxtOutgodown.Enabled)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheEntrysLinesInTheReportViewer()
        NewDatabases()
        G_Con.Execute("insert into processingindetail (Sno, inpno1, inpno1qty, Batchno) values (7, 11, 2.5, 'B7')")
        Dim shown As String = ""
        WhenIdle(Sub()
                     Dim r As JK_FrmReport = OpenForm(Of JK_FrmReport)()
                     shown = r.Sk_CViewer.Text
                     r.Close()
                 End Sub)
        RG_ProductConversionPreview("7")
        Assert.Contains("prodconversion.rpt", shown)
        Assert.Contains("B7", shown)
    End Sub

End Class
