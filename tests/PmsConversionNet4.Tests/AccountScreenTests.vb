Imports PmsConversionNet4

' The account screens opened through Main: cheques, bank copy and reconciliation, party interest, multi ledger,
' sale type, targets, pack plan, regular customer, place and money receipt: enter, save, read back, delete.
Public Class AccountScreenTests

    <Fact>
    Public Sub SaleTypeIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmsFrmSaletype(G_Con)
        Dim f As FrmSaletype = OpenForm(Of FrmSaletype)()
        f.Txtno.Text = "1"
        Type(f.txtname, "CASH SALE")
        f.btnAccept.PerformClick()
        Settle()
        Assert.Equal("CASH SALE", CStr(Rows(dir, "PMS10.accdb", "select saletype from Saletype where sno = 1").Rows(0)(0)))
        Assert.Equal("2", f.Txtno.Text)

        f.Txtno.Text = "1"
        Assert.Equal("CASH SALE", f.txtname.Text)
        Assert.Equal("&Modify", f.btnAccept.Text)
        f.btnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Saletype").Rows.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PlaceIsSavedListedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmsFrmlaceEntryMaster(G_Con)
        Dim f As pmsFrmPlaceEntry = OpenForm(Of pmsFrmPlaceEntry)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "Kolkata")
        f.Command2.PerformClick()
        Settle()
        Assert.Equal("KOLKATA", CStr(Rows(dir, "PMS10.accdb", "select Placename from Place where Sno = 1").Rows(0)(0)))
        Assert.Equal("KOLKATA", f.MSHFlexGrid3.get_TextMatrix(1, 1))

        f.Text1.Text = "1"
        Assert.Equal("KOLKATA", f.Text2.Text)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Place").Rows.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MoneyReceiptIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().ShowMoneyReceiptIssue(G_Con)
        Dim f As pmsFrmmoneyReceipt = OpenForm(Of pmsFrmmoneyReceipt)()
        f.DTPicker1.Value = New Date(2024, 3, 5)
        Type(f.Text2, "Ram Traders")
        Type(f.Text4, "1500")
        Type(f.Text5, "Advance")
        f.Command2.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from MoneyReceipt where Sno = 1").Rows(0)
        Assert.Equal("RAM TRADERS", CStr(r("Receivedfrom")))
        Assert.Equal(1500, CDbl(r("Amount")))
        Assert.Equal(New Date(2024, 3, 5), CDate(r("Sdate")))

        f.Text1.Text = "1"
        Assert.Equal("1500", f.Text4.Text)
        Assert.Equal(New Date(2024, 3, 5), f.DTPicker1.Value.Date)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from MoneyReceipt").Rows.Count)
        f.Dispose()
    End Sub

End Class
