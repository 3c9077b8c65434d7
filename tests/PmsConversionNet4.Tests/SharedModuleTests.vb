Imports PmsConversionNet4

' The shared modules the screens rest on: the user log written on its own thread into the user-log
' database, the main file worked out from the manufacturing connection, and list item data.
Public Class SharedModuleTests
    Inherits JobTest

    <Fact>
    Public Sub UserLogIsWrittenOnItsThreadWithTheNextLogNumber()
        Dim dir As String = NewDatabases()
        LoginOperator = "tester"
        Dim log As DataTable = Nothing
        For Each recno As String In {"3", "4"}
            WriteUserlog_Thread("Dosage", recno, "", "", "", "", "", "", Nothing, 1, 0)
            log = UserLogRows(dir, "select UserLogNumber, UserName, Rtype, Recno, EntryMode from Userlog order by UserLogNumber", CInt(recno) - 2)
        Next
        Assert.Equal(2, log.Rows.Count)
        Assert.Equal({1, 2}, log.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("UserLogNumber"))).ToArray())
        Assert.Equal("tester", CStr(log.Rows(0)("UserName")))
        Assert.Equal("4", CStr(log.Rows(1)("Recno")))
        Assert.Equal("2", CStr(Rows(dir, "pmsur10.accdb", "select Sno from invmaxno where IType = 'USERLOG'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub MainFileIsNamedFromTheManufacturingConnection()
        NewDatabases()
        scon.ConnectionString = PmsConMfg
        Dim names As Dictionary(Of String, String) = makeMainFile(scon)
        Assert.Equal("pms1.accdb", names("File"))
        Assert.Equal("DB_PASSWORD", names("PWD"))
    End Sub

    <Fact>
    Public Sub AccountListKeepsEachItemsNumberAndRefusesADuplicate()
        Dim list As New ListBox, name As New TextBox, no As New TextBox
        name.Text = "Cash" : no.Text = "12" : JK_AddAccountItems(list, name, no)
        name.Text = "Bank" : no.Text = "56" : JK_AddAccountItems(list, name, no)
        Messages.Clear()
        name.Text = "CASH" : no.Text = "99" : JK_AddAccountItems(list, name, no)
        Settle()
        Assert.Equal(2, list.Items.Count)

        list.SelectedIndex = 1
        JK_RemoveListItem(list, name, no)
        Assert.Equal("Bank", name.Text)
        Assert.Equal("56", no.Text)
        Assert.Equal(1, list.Items.Count)
    End Sub

    ' The user-log file named from a main file whose extension is written in mixed case, as the manufacturing one's is.
    <Fact>
    Public Sub UserLogFileIsNamedFromAMainFileWithAMixedCaseExtension()
        Dim dir As String = NewDatabases()
        G_Con = New ADODB.Connection With {.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & dir & "\PMS10.Accdb;Persist Security Info=False"}
        Assert.Contains("\pmsur10.accdb;", ResolveUserLogConnectionString())
    End Sub

    ' A series with a letter prefix: the gap left among the slips of the date is given before the next number.
    <Fact>
    Public Sub SeriesNumberWithALetterPrefixFillsTheGapOfItsDate()
        NewDatabases()
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into Rorder (Sno, Sdate) values ('R1', #12/17/2026#), ('R3', #12/17/2026#)")
        Assert.Equal("R2", CStr(SK_NewMultiSeriesNo("R", "Sno", "Rorder", mfg, "17/12/2026", "Sdate")))
        Assert.Equal("R4", CStr(SK_NewMultiSeriesNo("R", "Sno", "Rorder", mfg, "17/12/2026", "Sdate")))
        mfg.Close()
    End Sub

End Class
