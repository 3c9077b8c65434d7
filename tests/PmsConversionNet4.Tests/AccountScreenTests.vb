Imports PmsConversionNet4

' The account screens opened through Main: cheques, bank copy and reconciliation, party interest, multi ledger,
' sale type, targets, pack plan, regular customer, place and money receipt: enter, save, read back, delete.
Public Class AccountScreenTests
    Inherits JobTest

    ''' <summary>
    ''' Covers the full round trip for a sale type. The entry is saved, the serial box moves on, and
    ''' the same serial is typed back to reload the entry in modify mode. The entry is then deleted.
    ''' Finally, a new name is accepted while the prompt is answered No, and the table must stay
    ''' empty.
    ''' </summary>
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
        ' Once serial 1 is saved, the serial box offers 2, one past the number just used.
        Assert.Equal("2", f.Txtno.Text)

        ' Typing an existing serial is enough to load that entry. The loaded name and the &Modify
        ' caption show that the form switched from adding to changing.
        f.Txtno.Text = "1"
        Assert.Equal("CASH SALE", f.txtname.Text)
        Assert.Equal("&Modify", f.btnAccept.Text)
        f.btnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Saletype").Rows.Count)

        Type(f.txtname, "CREDIT SALE")
        ' Answer is set to No for this one click only and goes straight back to Yes, so later
        ' prompts in the test are still confirmed.
        Answer = "No" : f.btnAccept.PerformClick() : Answer = "Yes"
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Saletype").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The name is typed in mixed case ("Kolkata") and is both stored and listed as KOLKATA, so the
    ''' form uppercases it before saving. In the flex grid, row 0 is the header, so row 1 column 1
    ''' is the first saved name.
    ''' </summary>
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
        ' With the table empty after the delete, the form goes back to a fresh entry. It offers
        ' serial 1 again, clears the name and restores the &Accept caption.
        Assert.Equal({"1", "", "&Accept"}, {f.Text1.Text, f.Text2.Text, f.Command2.Text})
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Typed party names are uppercased. The amount "1500" is stored as the number 1500, and the
    ''' picker's date goes to Sdate.
    ''' </summary>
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

        ' Retyping serial 1 reloads the amount and the date. The date is compared through .Date,
        ' so any time part the picker holds is ignored.
        f.Text1.Text = "1"
        Assert.Equal("1500", f.Text4.Text)
        Assert.Equal(New Date(2024, 3, 5), f.DTPicker1.Value.Date)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from MoneyReceipt").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The party and the bank are looked up by name when Enter is pressed in their boxes. The saved
    ''' row keeps their codes: 5 for the party with accounttype 1 and 9 for the bank with
    ''' accounttype 17.
    ''' </summary>
    <Fact>
    Public Sub ChequeIssuedToAPartyIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (5, 'RAM TRADERS', 1), (9, 'STATE BANK', 17)")
        Call New Main().pmsShowFrmchequeIssuedetail(G_Con)
        Dim f As as_FrmChequeIssueDetail_091011 = OpenForm(Of as_FrmChequeIssueDetail_091011)()
        Assert.Equal("1", f.txtNo.Text)
        f.txtDate.Text = "02/04/2024"
        Type(f.txtPartyName, "RAM TRADERS") : Press(f.txtPartyName, Keys.Enter)
        Type(f.txtBankName, "STATE BANK") : Press(f.txtBankName, Keys.Enter)
        Type(f.txtChNo, "123456")
        ' Dates are typed day first, so "05/04/2024" must be stored as 5 April 2024, as the
        ' assertion on chdate checks.
        f.txtChDate.Text = "05/04/2024"
        Type(f.txtAmount, "2500")
        f.cmdAccept.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from chequeissue where sno = 1").Rows(0)
        Assert.Equal({5.0, 9.0, 2500.0}, {CDbl(r("pcode")), CDbl(r("bcode")), CDbl(r("amount"))})
        Assert.Equal("123456", CStr(r("chno")))
        Assert.Equal(New Date(2024, 4, 5), CDate(r("chdate")))

        f.txtNo.Text = "1"
        ' On reload, the amount typed as 2500 comes back formatted with two decimals as "2500.00".
        ' The cheque date returns in the same day-first form it was typed in.
        Assert.Equal({"RAM TRADERS", "STATE BANK", "05/04/2024", "2500.00"}, {f.txtPartyName.Text, f.txtBankName.Text, f.txtChDate.Text, f.txtAmount.Text})
        f.cmdDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from chequeissue").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A cheque book is saved as a range of cheque numbers for the bank, which is chosen by name
    ''' and stored by its code.
    ''' </summary>
    <Fact>
    Public Sub ChequeBookReceivedFromTheBankIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (9, 'STATE BANK', 17)")
        Call New Main().pmsShowFrmChequeRevieveFromBank(G_Con)
        Dim f As AS_frmChequeRevieveFromBank_091011 = OpenForm(Of AS_frmChequeRevieveFromBank_091011)()
        Assert.Equal("1", f.txtNo.Text)
        f.txtDate.Text = "01/04/2024"
        Type(f.txtBankName, "STATE BANK") : Press(f.txtBankName, Keys.Enter)
        Type(f.txtFromNo, "1001")
        Type(f.txtToNo, "1025")
        ' The leaf count covers the range inclusively: 1025 − 1001 + 1 = 25, shown before accept
        ' is pressed.
        Assert.Equal("25", f.lblPage.Text)
        f.cmdAccept.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from bankcheque where sno = 1").Rows(0)
        Assert.Equal({9.0, 1001.0, 1025.0}, {CDbl(r("pcode")), CDbl(r("fromno")), CDbl(r("tono"))})
        Assert.Equal(New Date(2024, 4, 1), CDate(r("sdate")))

        f.txtNo.Text = "1"
        Assert.Equal({"01/04/2024", "STATE BANK", "1001", "1025", "&Modify"}, {f.txtDate.Text, f.txtBankName.Text, f.txtFromNo.Text, f.txtToNo.Text, f.cmdAccept.Text})
        f.cmdDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from bankcheque").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Each of the three lookup boxes opens the selection list on a double-click. The callback
    ''' queued with WhenIdle presses Enter on that list's grid, so the first row offered is taken
    ''' for the bank, the party and the sale invoice in turn.
    ''' </summary>
    <Fact>
    Public Sub BankCopyPicksItsBankPartyAndSaleInvoiceFromTheListsAndIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype, city) values (5, 'RAM TRADERS', 1, 'PATNA'), (9, 'STATE BANK', 17, '')")
        ' #04/02/2024# is an Access date literal read month first, so the sale is dated 2 April
        ' 2024. The form shows it day first as 02/04/2024.
        G_Con.Execute("insert into sale (invno, invdate, pcode, lrno, gross, cases) values ('S1', #04/02/2024#, 5, 'LR7', 1200, 3)")
        ' Two detail lines for invoice S1 make the item count shown on the form "2".
        G_Con.Execute("insert into saledetail (invno) values ('S1'), ('S1')")
        Call New Main().pmsShowpmsFrmBankcopyMaster(G_Con)
        Dim f As as_frmbankcopy = OpenForm(Of as_frmbankcopy)()
        Assert.Equal("1", f.txtNo.Text)
        For Each box As TextBox In {f.txtBankName, f.txtPartyName, f.txtInvNo}
            WhenIdle(Sub() Press(OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).First(), Keys.Enter))
            box.Focus() : DoubleClick(box)
        Next
        ' Picking a party also fills its city into txtAdd3. The bank's code and the party's code
        ' land in the two tag boxes.
        Assert.Equal({"STATE BANK", "9", "RAM TRADERS", "5", "PATNA", "S1"}, {f.txtBankName.Text, f.txtBankTag.Text, f.txtPartyName.Text, f.txtPartyTag.Text, f.txtAdd3.Text, f.txtInvNo.Text})
        Assert.Equal({"02/04/2024", "RAM TRADERS", "1200.00", "2"}, {f.txtInvDate.Text, f.txtInvPartyName.Text, f.txtGross.Text, f.txtItems.Text})
        ' Command1 adds the picked invoice to the copy's detail. cmdAccept then saves the header
        ' and the detail, the detail taking the invoice's LR number and gross from the sale.
        f.Command1.PerformClick()
        f.cmdAccept.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from bankcopy where sno = 1").Rows(0)
        Assert.Equal({9.0, 5.0}, {CDbl(r("bcode")), CDbl(r("pcode"))})
        Assert.Equal("S1 LR7 1200", String.Join(" ", Rows(dir, "PMS10.accdb", "select invno, lrno, gross from bankcopydetail where sno = 1").Rows(0).ItemArray))

        f.txtNo.Text = "1"
        ' The reload totals the detail: one bill with a gross of 1200, shown as "1200.00".
        Assert.Equal({"STATE BANK", "RAM TRADERS", "1", "1200.00", "&Modify"}, {f.txtBankName.Text, f.txtPartyName.Text, f.lbltotalbills.Text, f.txtTotalGross.Text, f.cmdAccept.Text})
        f.cmdDelete.PerformClick()
        Settle()
        ' The two counts are added, so a single zero proves that both the header and the detail
        ' were removed.
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from bankcopy").Rows.Count + Rows(dir, "PMS10.accdb", "select * from bankcopydetail").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' An existing copy is loaded and both of its dates are retyped. Focus moves box to box the way
    ''' a user would leave each field, and the new dates must survive both that and the save.
    ''' </summary>
    <Fact>
    Public Sub BankCopyKeepsTheDatesTypedIntoItsDateBoxesWhenTheyAreLeftAndSaved()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (5, 'RAM TRADERS', 1), (9, 'STATE BANK', 17)")
        ' The stored dates are 2 April and 1 January 2024 as Access month-first literals. The
        ' retyped 15 and 12 January must replace them.
        G_Con.Execute("insert into bankcopy (sno, sdate, bcode, pcode, lrdate, type) values (1, #04/02/2024#, 9, 5, #04/01/2024#, 0)")
        G_Con.Execute("insert into bankcopydetail (sno, slno, invno, gross, pcode) values (1, 1, 'S1', 1200, 5)")
        Call New Main().pmsShowpmsFrmBankcopyMaster(G_Con)
        Dim f As as_frmbankcopy = OpenForm(Of as_frmbankcopy)()
        f.txtNo.Text = "1"
        f.txtDate.Focus() : f.txtDate.Text = "15/01/2024"
        f.txtLRDate.Focus() : f.txtLRDate.Text = "12/01/2024"
        f.txtRemarks.Focus()
        ' Leaving each date box must not rewrite or reformat the day-first text that was typed.
        Assert.Equal({"15/01/2024", "12/01/2024"}, {f.txtDate.Text, f.txtLRDate.Text})
        f.cmdAccept.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select sdate, lrdate from bankcopy where sno = 1").Rows(0)
        Assert.Equal({New Date(2024, 1, 15), New Date(2024, 1, 12)}, {CDate(r("sdate")), CDate(r("lrdate"))})
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A bank reconciliation entry is saved and shown in the grid. It is taken back by pressing
    ''' Enter on its grid row, saved again without adding a row, and removed with the Delete key on
    ''' that row.
    ''' </summary>
    <Fact>
    Public Sub BankReconciliationIsSavedListedTakenBackAndDeletedFromTheList()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (9, 'STATE BANK', 17)")
        Call New Main().pmsShowpmsFrmBankReconcilationMaster(G_Con)
        Dim f As kfrmpr = OpenForm(Of kfrmpr)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Combo1, "STATE BANK") : Press(f.Combo1, Keys.Enter)
        f.txtDate.Text = "03/04/2024"
        Type(f.Text2, "5000")
        f.Command1.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from bankrec where sno = 1").Rows(0)
        Assert.Equal({9.0, 5000.0}, {CDbl(r("pcode")), CDbl(r("amount"))})
        Assert.Equal(New Date(2024, 4, 3), CDate(r("bankmdate")))
        ' After the save, the serial box offers 2. Grid columns 1 and 3 hold the bank name and the
        ' amount formatted as "5000.00".
        Assert.Equal({"2", "STATE BANK", "5000.00"}, {f.Text1.Text, CStr(f.DataGridView1.Item(1, 0).Value), CStr(f.DataGridView1.Item(3, 0).Value)})

        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        ' Enter on the grid's first row loads entry 1 back into the boxes, with the date in
        ' day-first form.
        Press(f.DataGridView1, Keys.Enter)
        Assert.Equal({"1", "STATE BANK", "03/04/2024", "5000.00"}, {f.Text1.Text, f.Combo1.Text, f.txtDate.Text, f.Text2.Text})
        f.Command1.PerformClick()
        Settle()
        ' Saving an entry that was taken back updates serial 1 in place, so there is still exactly
        ' one row with that serial.
        Assert.Equal(1, Rows(dir, "PMS10.accdb", "select * from bankrec where sno = 1").Rows.Count)
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Press(f.DataGridView1, Keys.Delete)
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from bankrec").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Two entries are saved, getting serials 1 and 2. Entry 1 is then taken back and saved again,
    ''' and the next new entry must not reuse an existing serial.
    ''' </summary>
    <Fact>
    Public Sub BankReconciliationOffersANewSerialAfterAnEarlierEntryIsTakenBackAndSaved()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (9, 'STATE BANK', 17)")
        Call New Main().pmsShowpmsFrmBankReconcilationMaster(G_Con)
        Dim f As kfrmpr = OpenForm(Of kfrmpr)()
        For Each amount In {"5000", "7000"}
            Type(f.Combo1, "STATE BANK") : Press(f.Combo1, Keys.Enter)
            f.txtDate.Text = "03/04/2024"
            Type(f.Text2, amount)
            f.Command1.PerformClick()
            Settle()
        Next
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Press(f.DataGridView1, Keys.Enter)
        Assert.Equal("1", f.Text1.Text)
        f.Command1.PerformClick()
        Settle()
        ' After entry 1 is re-saved, the form offers 3, one past the highest serial in use. It
        ' does not offer 2, which already holds the 7000 entry.
        Assert.Equal("3", f.Text1.Text)

        Type(f.Combo1, "STATE BANK") : Press(f.Combo1, Keys.Enter)
        f.txtDate.Text = "05/04/2024"
        Type(f.Text2, "9000")
        f.Command1.PerformClick()
        Settle()
        ' Each serial keeps its own amount, so neither the re-save of entry 1 nor the new entry
        ' overwrote another row.
        Assert.Equal({"1:5000", "2:7000", "3:9000"}, Rows(dir, "PMS10.accdb", "select sno || ':' || amount from bankrec order by sno").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Leaving the date box raises Validating, and the typed day-first date must come through
    ''' unchanged into bankmdate as 3 April 2024.
    ''' </summary>
    <Fact>
    Public Sub BankReconciliationKeepsTheDateTypedWhenTheDateBoxIsLeft()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (9, 'STATE BANK', 17)")
        Call New Main().pmsShowpmsFrmBankReconcilationMaster(G_Con)
        Dim f As kfrmpr = OpenForm(Of kfrmpr)()
        Type(f.Combo1, "STATE BANK") : Press(f.Combo1, Keys.Enter)
        f.txtDate.Text = "03/04/2024"
        Validate(f.txtDate)
        Assert.Equal("03/04/2024", f.txtDate.Text)
        Type(f.Text2, "5000")
        f.Command1.PerformClick()
        Settle()
        Assert.Equal(New Date(2024, 4, 3), CDate(Rows(dir, "PMS10.accdb", "select bankmdate from bankrec where sno = 1").Rows(0)(0)))
        f.Dispose()
    End Sub

    ''' <summary>
    ''' An interest rate is stored for a bank over a date range. After the save, the form is
    ''' reopened to check that the saved rate is listed and that the Delete key on its grid row
    ''' removes it.
    ''' </summary>
    <Fact>
    Public Sub PartyInterestRateIsSavedListedOnReopeningAndDeletedFromTheList()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (9, 'STATE BANK', 17)")
        Call New Main().pmsShowpmsFrmBankInterestrateMaster(G_Con)
        Dim f As SKP_FrmPartyIntrate = OpenForm(Of SKP_FrmPartyIntrate)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Combo1, "STATE BANK") : Press(f.Combo1, Keys.Enter)
        f.MaskEdBox1.Text = "01/04/2024" : f.MaskEdBox2.Text = "31/03/2025"
        Type(f.Text2, "12.5")
        f.Command1.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from interestrate where sno = 1").Rows(0)
        Assert.Equal({9.0, 12.5}, {CDbl(r("pcode")), CDbl(r("rate"))})
        Assert.Equal({New Date(2024, 4, 1), New Date(2025, 3, 31)}, {CDate(r("fdate")), CDate(r("tdate"))})
        ' After accept, the serial box offers 2, one past the serial just saved.
        Assert.Equal("2", f.Text1.Text)

        ' A plain A in the party box is typed there; only Ctrl+A moves to the grid.
        Type(f.Combo1, "STATE BANK") : Press(f.Combo1, Keys.A)
        Assert.Same(f.Combo1, f.ActiveControl)
        Press(f.Combo1, Keys.Enter)
        ' The second period, 15/03/2025 to 31/12/2025, starts before the first one ends on
        ' 31/03/2025. After accept, the table still holds only one row.
        f.MaskEdBox1.Text = "15/03/2025" : f.MaskEdBox2.Text = "31/12/2025"
        Type(f.Text2, "10")
        f.Command1.PerformClick()
        Settle()
        Assert.Equal(1, Rows(dir, "PMS10.accdb", "select * from interestrate").Rows.Count)
        f.Dispose()

        Call New Main().pmsShowpmsFrmBankInterestrateMaster(G_Con)
        f = OpenForm(Of SKP_FrmPartyIntrate)()
        Dim g As DataGridView = f.DataGridView1
        ' On reopening, the grid lists serial, bank, both dates and rate. The dates carry a
        ' trailing space, and a rate of 12.5 is shown as "12.50".
        Assert.Equal({"1", "STATE BANK", "01/04/2024 ", "31/03/2025 ", "12.50"}, Enumerable.Range(0, 5).Select(Function(c) CStr(g.Item(c, 0).Value)).ToArray())
        g.CurrentCell = g.Item(0, 0)
        Press(g, Keys.Delete)
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from interestrate").Rows.Count)
        ' Both the table and the grid are empty after the delete, so the grid is refreshed from
        ' the table.
        Assert.Equal(0, g.RowCount)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Under a parent party, each child is added to the grid with Command1, and Command2 saves the
    ''' parent in Mledger and the children in Mledgerdetail.
    ''' </summary>
    <Fact>
    Public Sub MultiLedgerGroupsChildPartiesUnderAParentAndIsReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (5, 'RAM TRADERS', 1), (6, 'SHYAM STORES', 1), (7, 'MOHAN AGENCY', 1)")
        Call New Main().pmsShowpmsFrmMuliLedgerMaster(G_Con)
        Dim f As Sk_FrmMledger = OpenForm(Of Sk_FrmMledger)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "RAM TRADERS") : Press(f.Text2, Keys.Enter)
        For Each child In {"SHYAM STORES", "MOHAN AGENCY"}
            Type(f.Text3, child) : Press(f.Text3, Keys.Enter)
            f.Command1.PerformClick()
        Next
        f.Command2.PerformClick()
        Settle()
        ' The parent RAM TRADERS is stored by its code 5, and the children by codes 6 and 7.
        Assert.Equal(5.0, CDbl(Rows(dir, "PMS10.accdb", "select pcode from Mledger where sno = 1").Rows(0)(0)))
        Assert.Equal({6.0, 7.0}, Rows(dir, "PMS10.accdb", "select pcode from Mledgerdetail where sno = 1 order by pcode").Rows.Cast(Of DataRow).Select(Function(x) CDbl(x(0))).ToArray())
        Assert.Equal("2", f.Text1.Text)

        f.Text1.Text = "1"
        ' On reload the children appear in grid rows 0 and 1 in the order they were added.
        Assert.Equal({"RAM TRADERS", "&Modify", "SHYAM STORES", "MOHAN AGENCY"}, {f.Text2.Text, f.Command2.Text, CStr(f.DataGridView1.Item(0, 0).Value), CStr(f.DataGridView1.Item(0, 1).Value)})
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Mledger").Rows.Count + Rows(dir, "PMS10.accdb", "select * from Mledgerdetail").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Month shares and product shares are entered in two grids. Both are saved with one accept,
    ''' shown again on reopening with their totals, and then deleted together.
    ''' </summary>
    <Fact>
    Public Sub TargetPlanMonthAndProductSharesAreSavedShownOnReopeningAndDeleted()
        Dim dir As String = NewDatabases()
        ' A year from 1 April 2024 to 31 March 2025 yields 12 month rows starting at "APR 24". The
        ' two products give two product rows.
        G_Con.Execute("update Company set yearfrom = #04/01/2024#, yearto = #03/31/2025#")
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN'), (6, 'BALM')")
        Call New Main().pmsShowFrmTargetPlan(G_Con)
        Dim f As Target_Plan = OpenForm(Of Target_Plan)()
        Assert.Equal({12, 2}, {f.DataGridView1.RowCount, f.DataGridView2.RowCount})
        Assert.Equal("APR 24", CStr(f.DataGridView1.Item(0, 0).Value))
        f.DataGridView1.Item(1, 0).Value = "10"
        ' The product grid's order is not assumed. The row holding BALM is found by name, so its
        ' index can be reused after reopening.
        Dim balm As Integer = If(CStr(f.DataGridView2.Item(0, 0).Value) = "BALM", 0, 1)
        f.DataGridView2.Item(1, balm).Value = "25"
        f.Acceptbtn.PerformClick()
        Settle()
        Dim m As DataTable = Rows(dir, "PMS10.accdb", "select * from MonthtargetPer")
        ' Only the month that was given a value is stored. That is one row, for 1 April 2024 at 10
        ' percent.
        Assert.Equal(1, m.Rows.Count)
        Assert.Equal(New Date(2024, 4, 1), CDate(m.Rows(0)("Targetmonth")))
        Assert.Equal(10.0, CDbl(m.Rows(0)("Percent")))
        ' The one stored product share is BALM, whose pno1 is 6, at 25.
        Assert.Equal("6 25", String.Join(" ", Rows(dir, "PMS10.accdb", "select * from ProductTargetPer").Rows.Cast(Of DataRow).Select(Function(x) CDbl(x(0)) & " " & CDbl(x(1)))))
        f.Dispose()

        Call New Main().pmsShowFrmTargetPlan(G_Con)
        f = OpenForm(Of Target_Plan)()
        ' After reopening, Label2 and Label4 show the totals of the month and product shares,
        ' 10.00 and 25.00.
        Assert.Equal({"10.00", "25.00", "10.00", "25.00"}, {CStr(f.DataGridView1.Item(1, 0).Value), CStr(f.DataGridView2.Item(1, balm).Value), f.Label2.Text, f.Label4.Text})
        f.Deletebtn.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from MonthtargetPer").Rows.Count + Rows(dir, "PMS10.accdb", "select * from ProductTargetPer").Rows.Count)
        Assert.Equal("0.00", f.Label4.Text)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A Label has no PerformClick, so the protected OnClick is looked up on the control's runtime
    ''' type and invoked by reflection. This raises Click the way a mouse click would.
    ''' </summary>
    Private Sub Click(c As Control)
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Tab order is customised by clicking labels in turn. It is saved as one Parameter2 row under
    ''' the key PACKSETTAB, read back on reopening and reset to the default order.
    ''' </summary>
    <Fact>
    Public Sub PackPlanTabOrderIsCustomisedSavedReadBackAndResetToDefault()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmsFrmPackPLanMaster(G_Con)
        Dim f As Packplan = OpenForm(Of Packplan)()
        f.btncustomisetabsetting1.PerformClick()
        Settle()
        ' The labels are clicked in the order quantity, MRP, sale rate, so they take the numbers
        ' 1, 2 and 3.
        Click(f.lblquantity1) : Click(f.lblmrp1) : Click(f.lblsalerate1)
        f.btnaccept1.PerformClick()
        Settle()
        Dim sql As String = "select FIELDVALUE3, FiledUsedName from Parameter2 where FieldName1 = 'PACKSETTAB' and FieldValue1 = 1"
        ' FIELDVALUE3 lists the label numbers in the form's own label order, which begins MRP,
        ' sale rate, quantity. That gives "2,3,1", followed by seven empty slots, for ten slots in
        ' all.
        Assert.Equal("2,3,1,,,,,,, 37,38,36,35,35,35,35,35,35,35", String.Join(" ", Rows(dir, "PMS10.accdb", sql).Rows(0).ItemArray))
        f.Dispose()

        Call New Main().pmsShowpmsFrmPackPLanMaster(G_Con)
        f = OpenForm(Of Packplan)()
        ' Reopening puts each stored number back on its label, and a slot that was never clicked
        ' stays blank.
        Assert.Equal({"2", "3", "1", ""}, {f.lblmrp1.Text, f.lblsalerate1.Text, f.lblquantity1.Text, f.lblgodown1.Text})
        ' btnsettab1 restores the default order. Saving afterwards leaves a single row for the key
        ' holding 1 to 10, so the earlier row is replaced rather than joined by a second one.
        f.btnsettab1.PerformClick()
        Settle()
        f.btnaccept1.PerformClick()
        Settle()
        Dim saved As DataTable = Rows(dir, "PMS10.accdb", sql)
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal("1,2,3,4,5,6,7,8,9,10", CStr(saved.Rows(0)(0)))
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A regular customer's dose plan is saved with a party, a date range and one product line: 2
    ''' units over 30 days. It is then reloaded by serial and deleted.
    ''' </summary>
    <Fact>
    Public Sub RegularCustomerDosesAreSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (5, 'RAM TRADERS', 1)")
        G_Con.Execute("insert into product (pno1, pno, pname) values (7, 'P7', 'ASPIRIN')")
        Call New Main().pmsShowFrmRegularCustomer(G_Con)
        Dim f As Sk_FrmRegularCust = OpenForm(Of Sk_FrmRegularCust)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "RAM TRADERS") : Press(f.Text2, Keys.Enter)
        f.MaskEdBox2.Text = "01/05/2024" : f.MaskEdBox3.Text = "31/05/2024"
        Type(f.Text4, "ASPIRIN") : Press(f.Text4, Keys.Enter)
        Type(f.Text5, "2") : Type(f.Text7, "30")
        ' Command4 adds the product line to the grid, and Command5 saves the header with its line
        ' count, which is 1 here.
        f.Command4.PerformClick()
        Type(f.Text8, "MONTHLY")
        f.Command5.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from RegularCust where sno = 1").Rows(0)
        Assert.Equal({5.0, 1.0}, {CDbl(r("pcode")), CDbl(r("noitem"))})
        Assert.Equal({New Date(2024, 5, 1), New Date(2024, 5, 31)}, {CDate(r("fromdate")), CDate(r("todate"))})
        Assert.Equal("7 2 30", String.Join(" ", Rows(dir, "PMS10.accdb", "select pno1, quantity, fordays from RegularCustdetail where sno = 1").Rows(0).ItemArray))
        Assert.Equal("2", f.Text1.Text)

        f.Text1.Text = "1"
        ' Row 0 of the flex grid is its header, so the first product line is read from row 1.
        Assert.Equal({"RAM TRADERS", "01/05/2024", "MONTHLY", "ASPIRIN", "&Modify"}, {f.Text2.Text, f.MaskEdBox2.Text, f.Text8.Text, f.MSHFlexGrid1.get_TextMatrix(1, 0), f.Command2.Text})
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from RegularCust").Rows.Count + Rows(dir, "PMS10.accdb", "select * from RegularCustdetail").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A target is entered for an MSR in a district, with a sales man picked from the list. One
    ''' product line is added, then the target is saved, reloaded by number and deleted along with
    ''' its detail.
    ''' </summary>
    <Fact>
    Public Sub TargetEntryForAnMsrWithItsSalesManIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into district (districtno, districtname) values (3, 'PATNA')")
        G_Con.Execute("insert into msr (msrno, msrname) values (4, 'AMIT')")
        G_Con.Execute("insert into product (pno1, pname) values (7, 'ASPIRIN')")
        G_Con.Execute("insert into party (pcode, pname) values (8, 'RAVI')")
        Call New Main().pmsShowpmsFrmTargetEntryMaster(G_Con)
        Dim f As pmsFrmTargetEntry = OpenForm(Of pmsFrmTargetEntry)()
        Assert.Equal("1", f.txtno.Text)
        ' The callback presses Enter on the selection list opened by the double-click. The first
        ' party is picked, its name RAVI goes to TxtSalesMan and its code 8 goes to TextBox1.
        WhenIdle(Sub() Press(OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).First(), Keys.Enter))
        f.TxtSalesMan.Focus() : DoubleClick(f.TxtSalesMan)
        Assert.Equal({"RAVI", "8"}, {f.TxtSalesMan.Text, f.TextBox1.Text})
        ' The target month is typed as month and year, "04/2024", and is stored as 1 April 2024.
        f.Maskedtxttargetmonth.Text = "04/2024" : f.MaskTargetDate.Text = "02/04/2024"
        f.txtheadqtr.Focus()
        Type(f.txtheadqtr, "PATNA") : Press(f.txtheadqtr, Keys.Enter)
        Type(f.txtmsrname, "AMIT") : Press(f.txtmsrname, Keys.Enter)
        Type(f.txtparticulars, "ASPIRIN") : Press(f.txtparticulars, Keys.Enter)
        Type(f.txtquantity, "100") : Type(f.txtrate, "2.5")
        f.btnok.PerformClick()
        ' The line amount is quantity times rate: 100 × 2.5 = 250. It is shown as "250.00" in the
        ' grid and in the total in Label15.
        Assert.Equal({"ASPIRIN", "250.00", "250.00"}, {CStr(f.dgproduct.Item(1, 0).Value), CStr(f.dgproduct.Item(4, 0).Value), f.Label15.Text})
        f.btnaccept.PerformClick()
        Settle()
        Dim r As DataRow = Rows(dir, "PMS10.accdb", "select * from Target where targetno = 1").Rows(0)
        Assert.Equal({4.0, 3.0, 8.0, 1.0, 100.0, 250.0}, {CDbl(r("msrno")), CDbl(r("districtno")), CDbl(r("salesmanno")), CDbl(r("noofitem")), CDbl(r("quantity")), CDbl(r("amount"))})
        Assert.Equal(New Date(2024, 4, 1), CDate(r("targetmonth")))
        Assert.Equal("7 100 2.5", String.Join(" ", Rows(dir, "PMS10.accdb", "select pno, quantity, rate from targetdetail where targetno = 1").Rows(0).ItemArray))

        f.txtno.Text = "1"
        ' The reload restores the month, the MSR, the district, the sales man with his code, and
        ' the product line.
        Assert.Equal({"04/2024", "AMIT", "PATNA", "RAVI", "8", "ASPIRIN", "&Modify"}, {f.Maskedtxttargetmonth.Text, f.txtmsrname.Text, f.txtheadqtr.Text, f.TxtSalesMan.Text, f.TextBox1.Text, CStr(f.dgproduct.Item(1, 0).Value), f.btnaccept.Text})
        f.btndelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Target").Rows.Count + Rows(dir, "PMS10.accdb", "select * from targetdetail").Rows.Count)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Leaving the target date box raises Validating, and the typed day-first date must not be
    ''' changed.
    ''' </summary>
    <Fact>
    Public Sub TargetEntryKeepsTheTargetDateTypedWhenTheFieldIsLeft()
        NewDatabases()
        Call New Main().pmsShowpmsFrmTargetEntryMaster(G_Con)
        Dim f As pmsFrmTargetEntry = OpenForm(Of pmsFrmTargetEntry)()
        f.MaskTargetDate.Text = "02/04/2024"
        Validate(f.MaskTargetDate)
        Assert.Equal("02/04/2024", f.MaskTargetDate.Text)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' With party-wise checked, the name typed in the MSR box is looked up among the parties. AMIT
    ''' therefore resolves to party code 9, not to the MSR that has code 4.
    ''' </summary>
    <Fact>
    Public Sub TargetEntryForAPartyTakesThePartysCodeWhereAnMsrHasTheSameName()
        NewDatabases()
        G_Con.Execute("insert into msr (msrno, msrname) values (4, 'AMIT')")
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (9, 'AMIT', 1)")
        Call New Main().pmsShowpmsFrmTargetEntryMaster(G_Con)
        Dim f As pmsFrmTargetEntry = OpenForm(Of pmsFrmTargetEntry)()
        f.ChkPartyWise.Checked = True
        Type(f.txtmsrname, "AMIT") : Press(f.txtmsrname, Keys.Enter)
        Assert.Equal("9", f.txtmsrno.Text)
        f.Dispose()
    End Sub

    ' Raises the control's Validating as leaving it does.
    Private Sub Validate(target As Control)
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {New System.ComponentModel.CancelEventArgs()})
    End Sub

    ''' <summary>
    ''' Raises DoubleClick through the base Control's protected OnDoubleClick, so it works for any
    ''' control. In these tests this is how a lookup box opens its selection list.
    ''' </summary>
    Private Sub DoubleClick(target As Control)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub

End Class
