Imports AxMSHierarchicalFlexGridLib
Imports PmsConversionNet4

' The small masters a host opens through Main: factory, vehicle, composition, unit (and its variety), godown, godown
' structure, product serve, product detail, product MSR rate and shift: enter, save, read back, delete.
Public Class MasterScreenTests
    Inherits JobTest

    ' Picks the row the typed text finds in the multi-column pick list that the next step opens.
    Private Sub Pick(text As String)
        ' The grid is wrapped in a lambda so the pick list form is looked up only when the queued
        ' actions run. Looking it up here would happen before the caller's next keystroke has
        ' opened the list. Each call to grid() searches the open forms again.
        Dim grid = Function() OpenForm(Of SK_FrmMulticolSelectionJK)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First()
        ' The first queued action types the search text into the list's grid and the second
        ' accepts the highlighted row with Enter. The Press that follows Pick in each test is what
        ' opens the list.
        WhenIdle(Sub() Type(grid(), text), Sub() Press(grid(), Keys.Enter))
    End Sub

    ' The same in the single-column pick list.
    Private Sub PickOne(text As String)
        Dim grid = Function() OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First()
        WhenIdle(Sub() Type(grid(), text), Sub() Press(grid(), Keys.Enter))
    End Sub

    <Fact>
    Public Sub FactoryWithItsProductAndVehicleIsSavedReadBackAndDeleted()
        ' dir is the folder of the fresh databases. Every Rows call reads a table back from a file
        ' in it, so the asserts check what the screen actually stored, not what it shows.
        Dim dir As String = NewDatabases()
        ' Product 5 and vehicle 3 are seeded so the pick lists have rows for "ASP" and "TR" to
        ' find.
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        G_Con.Execute("insert into VehicleMaster (sno, vehiclename) values (3, 'TRUCK')")
        Call New Main().pmsShowFactoryMaster(G_Con)
        Dim f As Rk_FrmFactoryMaster = OpenForm(Of Rk_FrmFactoryMaster)()
        ' With an empty Factorymaster the screen offers 1 as the next number.
        Assert.Equal("1", f.txtSno.Text)
        Type(f.txtSname, "ACE WORKS")
        ' Enter in the product box opens the multi-column list, Pick chooses ASPIRIN, and
        ' Btnproduct then adds it as a row of Dgproduct. The vehicle steps below do the same for
        ' Dgvehicle.
        Pick("ASP") : Press(f.txtproductname, Keys.Enter)
        f.Btnproduct.PerformClick()
        Pick("TR") : Press(f.txtVehiclename, Keys.Enter)
        f.Btnvehicle.PerformClick()
        f.BtnAccept.PerformClick()
        Settle()
        Assert.Equal("ACE WORKS", CStr(Rows(dir, "PMS10.accdb", "select sname from Factorymaster where sno = 1").Rows(0)(0)))
        ' The detail row stores the product's number (5), not its name.
        Assert.Equal(5, CInt(Rows(dir, "PMS10.accdb", "select pno1 from FactoryProductDetails where sno = 1").Rows(0)(0)))
        Assert.Equal("TRUCK", CStr(Rows(dir, "PMS10.accdb", "select vehiclename from factoryvehicledetail where sno = 1 and vehicleno = 3").Rows(0)(0)))

        ' Typing an existing number into txtSno loads that factory back into the header boxes and
        ' both grids. Column 1 of row 0 holds the name in each grid.
        f.txtSno.Text = "1"
        Assert.Equal("ACE WORKS", f.txtSname.Text)
        Assert.Equal("ASPIRIN", CStr(f.Dgproduct(1, 0).Value))
        Assert.Equal("TRUCK", CStr(f.dgvehicle(1, 0).Value))
        f.BtnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Factorymaster").Rows.Count)
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from FactoryProductDetails").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub VehicleWithItsPartyIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        ' Party 7 is the row the "RAM" pick below should find.
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (7, 'RAM TRANSPORT', 1)")
        Call New Main().pmsShowVehicleMaster(G_Con)
        Dim f As pmsvehiclemaster = OpenForm(Of pmsvehiclemaster)()
        Assert.Equal("1", f.txtSno.Text)
        Type(f.txtvehiclename, "WB 01 1234")
        Type(f.txtVehicleOwnername, "SHYAM")
        Type(f.txtlorrycapicity, "12")
        Pick("RAM") : Press(f.txtpartyname, Keys.Enter)
        f.BtnParty.PerformClick()
        f.BtnAccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select vehiclename, ownername, lorrycapacity from VehicleMaster where sno = 1").Rows(0)
        ' Each stored value goes through CStr, so the lorry capacity typed as "12" compares equal
        ' however the column stores it.
        Assert.Equal({"WB 01 1234", "SHYAM", "12"}, row.ItemArray.Select(Function(v) CStr(v)).ToArray())
        Assert.Equal(7, CInt(Rows(dir, "PMS10.accdb", "select pcode from VehiclePartyDetails where sno = 1").Rows(0)(0)))
        ' After a save the number box moves on to the next free number, here 2.
        Assert.Equal("2", f.txtSno.Text)

        f.txtSno.Text = "1"
        Assert.Equal("SHYAM", f.txtVehicleOwnername.Text)
        ' The party grid is refilled on load, with the party name in column 1.
        Assert.Equal("RAM TRANSPORT", CStr(f.dgparty(1, 0).Value))
        f.BtnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from VehicleMaster").Rows.Count)
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from VehiclePartyDetails").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub VehicleLoadedAfterOneWithItsOwnPartyIsSavedWithoutAPartyOfItsOwn()
        Dim dir As String = NewDatabases()
        ' Both own-party tests run with VIRTUALPRDWORK stored as 1 in parameter2.
        G_Con.Execute("insert into parameter2 (FieldName1, FieldValue1) values ('VIRTUALPRDWORK', 1)")
        G_Con.Execute("insert into party (pcode, pname, accounttype) values (20, 'WB 01 1234', 10)")
        ' Vehicle 1 owns party 20, marked by accountstatus True. Vehicle 2 has pcode 0 and
        ' accountstatus False.
        G_Con.Execute("insert into VehicleMaster (sno, vehiclename, pcode, accountstatus) values (1, 'WB 01 1234', 20, True), (2, 'WB 02 5678', 0, False)")
        Call New Main().pmsShowVehicleMaster(G_Con)
        Dim f As pmsvehiclemaster = OpenForm(Of pmsvehiclemaster)()
        f.txtSno.Text = "1"
        ' Chkparty follows the loaded vehicle's accountstatus: checked for vehicle 1 and cleared
        ' again for vehicle 2.
        Assert.True(f.Chkparty.Checked)
        f.txtSno.Text = "2"
        Assert.False(f.Chkparty.Checked)
        ' Saving vehicle 2 right after vehicle 1 was shown must not create a party for it. The
        ' party table keeps its single seeded row and vehicle 2's pcode stays 0.
        f.BtnAccept.PerformClick()
        Settle()
        Assert.Equal(1, Rows(dir, "PMS10.accdb", "select * from party").Rows.Count)
        Assert.Equal(0, CInt(Rows(dir, "PMS10.accdb", "select pcode from VehicleMaster where sno = 2").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub VehicleGivenItsOwnPartyKeepsThatOnePartyOverRepeatedSaves()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into parameter2 (FieldName1, FieldValue1) values ('VIRTUALPRDWORK', 1)")
        G_Con.Execute("insert into VehicleMaster (sno, vehiclename, pcode, accountstatus) values (1, 'WB 01 1234', 0, False)")
        Call New Main().pmsShowVehicleMaster(G_Con)
        Dim f As pmsvehiclemaster = OpenForm(Of pmsvehiclemaster)()
        f.txtSno.Text = "1"
        ' Ticking Chkparty on a vehicle with pcode 0 asks the save to give it a party of its own.
        f.Chkparty.Checked = True
        f.BtnAccept.PerformClick()
        Settle()
        ' The second save of the same vehicle must reuse that party rather than add another.
        f.BtnAccept.PerformClick()
        Settle()
        Dim parties As DataTable = Rows(dir, "PMS10.accdb", "select pcode, pname from party")
        Assert.Equal(1, parties.Rows.Count)
        Assert.Equal("WB 01 1234", CStr(parties.Rows(0)("pname")))
        ' The one party is named after the vehicle, and the vehicle's pcode points at it.
        Assert.Equal(CInt(parties.Rows(0)("pcode")), CInt(Rows(dir, "PMS10.accdb", "select pcode from VehicleMaster where sno = 1").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub CompositionWithItsChemicalIsSavedListedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        ' Chemical 4 is the one "PARA" finds in the single-column list.
        G_Con.Execute("insert into CompChemical (sno, chemicalname) values (4, 'PARACETAMOL')")
        Call New Main().pmsShowCompositonMaster(G_Con)
        Dim f As pmscompositionmaster = OpenForm(Of pmscompositionmaster)()
        Assert.Equal("1", f.txtSno.Text)
        Type(f.txtcopositionname, "PARA 500")
        ' Enter in the chemical box opens the single-column list. The picked name is written back
        ' into the box.
        PickOne("PARA") : Press(f.TxtChemiclname, Keys.Enter)
        Assert.Equal("PARACETAMOL", f.TxtChemiclname.Text)
        ' Answered No, Accept writes nothing and leaves the entry on the screen.
        Answer = "No" : f.BtnAccept.PerformClick() : Answer = "Yes"
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Comp").Rows.Count)
        Assert.Equal({"1", "PARA 500"}, {f.txtSno.Text, f.txtcopositionname.Text})
        f.BtnAccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select compname, compchno from Comp where compno = 1").Rows(0)
        Assert.Equal("PARA 500", CStr(row(0)))
        ' Comp stores the chemical by its number (4) in compchno.
        Assert.Equal(4, CInt(row(1)))
        ' After a save the list grid shows the chemical in column 2 of row 0.
        Assert.Equal("PARACETAMOL", CStr(f.dg(2, 0).Value))

        f.txtSno.Text = "1"
        Assert.Equal("PARA 500", f.txtcopositionname.Text)
        Assert.Equal("PARACETAMOL", f.TxtChemiclname.Text)
        ' Answered No, Modify leaves the stored name as it was.
        f.txtcopositionname.Text = "PARA 650" : Answer = "No" : f.BtnAccept.PerformClick() : Answer = "Yes"
        Assert.Equal("PARA 500", CStr(Rows(dir, "PMS10.accdb", "select compname from Comp where compno = 1").Rows(0)(0)))
        f.BtnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Comp").Rows.Count)
        ' Delete also clears the list grid.
        Assert.Equal(0, f.dg.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub UnitWithAVarietyMadeFromItIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowUnitMaster(G_Con)
        Dim f As PmsUnitMaster = OpenForm(Of PmsUnitMaster)()
        Assert.Equal("1", f.txtSno.Text)
        ' The first queued action fills in BOX on the variety form and accepts it. The second
        ' closes the form with Reject. The click on btnCrtSubUnit below is what opens the form.
        WhenIdle(Sub()
                     Dim v As pmsUnitVariety = OpenForm(Of pmsUnitVariety)()
                     Type(v.txtSname, "BOX")
                     v.BtnAccept.PerformClick()
                 End Sub,
                 Sub() OpenForm(Of pmsUnitVariety)().BtnReject.PerformClick())
        ' btnCrtSubUnit is clicked with CheckBox2 ticked.
        f.CheckBox2.Checked = True
        f.btnCrtSubUnit.PerformClick()
        ' The variety is stored in UnitName under number 1 as soon as it is accepted, before the
        ' unit itself is saved.
        Assert.Equal("BOX", CStr(Rows(dir, "PMS10.accdb", "select unitname from UnitName where sno = 1").Rows(0)(0)))

        Type(f.txtSname, "STRIP")
        Type(f.txtSubheading1, "10 X 10")
        f.BtnAccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select unitname, subhead1 from Unit where unitno = 1").Rows(0)
        Assert.Equal("STRIP", CStr(row(0)))
        Assert.Equal("10 X 10", CStr(row(1)))

        f.txtSno.Text = "1"
        Assert.Equal("STRIP", f.txtSname.Text)
        Assert.Equal("10 X 10", f.txtSubheading1.Text)
        ' An edit keeps the trade value stored with the unit.
        G_Con.Execute("update Unit set trade = '1' where unitno = 1")
        f.txtSubheading1.Text = "1 X 10"
        f.BtnAccept.PerformClick()
        Settle()
        row = Rows(dir, "PMS10.accdb", "select subhead1, trade from Unit where unitno = 1").Rows(0)
        Assert.Equal({"1 X 10", "1"}, {CStr(row(0)), CStr(row(1))})
        f.BtnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Unit").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub GodownIsSavedListedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        ' Godown 1 is seeded with bill series 1, whose name SERIES A lives only in BillSeries.
        G_Con.Execute("insert into BillSeries (serialno, SeriesName) values (1, 'SERIES A')")
        G_Con.Execute("insert into Godown (godownno, godownname, billseriesno, lbpcode) values (1, 'TOWN STORE', 1, 0)")
        Call New Main().pmsShowGodownMaster(G_Con)
        Dim f As pmsgodownmaster = OpenForm(Of pmsgodownmaster)()
        ' With godown 1 already present the screen offers 2.
        Assert.Equal("2", f.txtSno.Text)
        Type(f.txtGodownname, "MAIN STORE")
        f.Check3.Checked = True
        f.BtnAccept.PerformClick()
        Settle()
        ' Check3 is saved as the shop flag.
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select godownname, shop from Godown where godownno = 2").Rows(0)
        Assert.Equal("MAIN STORE", CStr(row(0)))
        Assert.True(CBool(row(1)))
        Assert.Equal("3", f.txtSno.Text)
        Assert.Equal("MAIN STORE", CStr(f.dg(1, 0).Value))
        ' The new godown 2 sits in row 0 of the list and the seeded one in row 1. Column 5 shows
        ' the series by its name from BillSeries, not by its number.
        Assert.Equal({"TOWN STORE", "SERIES A"}, {CStr(f.dg(1, 1).Value), CStr(f.dg(5, 1).Value)})

        f.txtSno.Text = "2"
        Assert.Equal("MAIN STORE", f.txtGodownname.Text)
        Assert.True(f.Check3.Checked)
        f.BtnDelete.PerformClick()
        Settle()
        ' Only godown 2 is gone; the seeded godown 1 stays.
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from Godown where godownno = 2").Rows.Count)

        ' A godown viewed with its bill series passes none on to a new number.
        f.txtSno.Text = "1"
        ' Loading godown 1 fills txtBillSeries with SERIES A.
        Assert.Equal("SERIES A", f.txtBillSeries.Text)
        f.txtSno.Text = "3"
        Type(f.txtGodownname, "NEW STORE")
        f.BtnAccept.PerformClick()
        Settle()
        ' "1:1" means godown 1 still has series 1. "3:0" means the new godown 3 was saved with
        ' series 0, not the series left over from godown 1.
        Assert.Equal({"1:1", "3:0"}, Rows(dir, "PMS10.accdb", "select godownno || ':' || billseriesno from Godown order by godownno").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' Its series box emptied, or made a shop, a godown gives up its bill series.
        f.txtSno.Text = "1"
        f.txtBillSeries.Text = ""
        f.BtnAccept.PerformClick()
        Settle()
        ' An emptied series box is stored as 0.
        Assert.Equal("0", CStr(Rows(dir, "PMS10.accdb", "select billseriesno from Godown where godownno = 1").Rows(0)(0)))
        ' The series is restored directly in the file for the shop case.
        G_Con.Execute("update Godown set billseriesno = 1 where godownno = 1")
        ' Moving to 3 and back makes the screen load godown 1 again. Setting txtSno to the "1" it
        ' already holds would not change the text, so nothing would reload.
        f.txtSno.Text = "3"
        f.txtSno.Text = "1"
        f.Check3.Checked = True
        f.BtnAccept.PerformClick()
        Settle()
        Assert.Equal("0", CStr(Rows(dir, "PMS10.accdb", "select billseriesno from Godown where godownno = 1").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub GodownStructureWithTwoGodownsIsSavedFoundByF2AndDeleted()
        Dim dir As String = NewDatabases()
        ' Two godowns are seeded so each pick below finds one row: "MAIN" finds MAIN STORE and
        ' "SH" finds SHOP.
        G_Con.Execute("insert into Godown (godownno, godownname) values (1, 'MAIN STORE'), (2, 'SHOP')")
        Call New Main().pmsShowGodownStructureMaster(G_Con)
        Dim f As PmsGodownStructure = OpenForm(Of PmsGodownStructure)()
        Type(f.txtSturctureName, "NORTH")
        Pick("MAIN") : Press(f.txtGodownName, Keys.Enter)
        ' Each BtnGodown click adds the picked godown as a row of the structure grid.
        f.BtnGodown.PerformClick()
        Pick("SH") : Press(f.txtGodownName, Keys.Enter)
        f.BtnGodown.PerformClick()
        f.BtnAccept.PerformClick()
        Settle()
        ' One godownstructure row is written per godown, each carrying the structure name.
        Dim saved As DataTable = Rows(dir, "PMS10.accdb", "select godownno, godownname from godownstructure where structurename = 'NORTH' order by godownno")
        Assert.Equal({"MAIN STORE", "SHOP"}, saved.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(1))).ToArray())
        ' The name box is cleared after a save.
        Assert.Equal("", f.txtSturctureName.Text)

        ' F2 in the name box opens the single-column list of saved structures, and "NO" picks
        ' NORTH. Its two godowns come back into dgGodown.
        PickOne("NO") : Press(f.txtSturctureName, Keys.F2)
        Assert.Equal("NORTH", f.txtSturctureName.Text)
        Assert.Equal(2, f.dgGodown.Rows.Count)
        Assert.Equal("SHOP", CStr(f.dgGodown(1, 1).Value))
        ' A second row cannot be taken out while the first is still out.
        f.dgGodown.CurrentCell = f.dgGodown(0, 0) : Press(f.dgGodown, Keys.Enter)
        f.dgGodown.CurrentCell = f.dgGodown(0, 1) : Press(f.dgGodown, Keys.Enter)
        ' The box still holds the first row taken out; the second Enter did not replace it.
        Assert.Equal("MAIN STORE", f.txtGodownName.Text)
        ' Putting MAIN STORE back and saving leaves the structure at its two rows.
        f.BtnGodown.PerformClick() : f.BtnAccept.PerformClick()
        Settle()
        Assert.Equal(2, Rows(dir, "PMS10.accdb", "select * from godownstructure where structurename = 'NORTH'").Rows.Count)
        f.BtnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from godownstructure").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductServeWithItsTaxChoicesIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowProductServeMaster(G_Con)
        Dim f As PmsproductserveMaster = OpenForm(Of PmsproductserveMaster)()
        Assert.Equal("1", f.txtSno.Text)
        Type(f.txtSname, "DELIVERY")
        ' Rate 25.5 is stored as typed and shown back with two decimals as 25.50.
        Type(f.txtRate, "25.5")
        ' The HSN number is saved in the prodpack column.
        Type(f.txtHsnNo, "9965")
        ' Both choices come from single-column lists, and each is stored as a number rather than
        ' its text: ITC NOT ELIGIBLE and NIL RATED both end up as 2.
        PickOne("ITC N") : Press(f.txtItc, Keys.Enter)
        PickOne("NIL") : Press(f.txtpcat, Keys.Enter)
        f.BtnAccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select itemname, rate, prodpack, itc, gstprodcategory from ProductServe where itemno = 1").Rows(0)
        Assert.Equal({"DELIVERY", "25.5", "9965", "2", "2"}, row.ItemArray.Select(Function(v) CStr(v)).ToArray())
        Assert.Equal("2", f.txtSno.Text)

        f.txtSno.Text = "1"
        Assert.Equal("DELIVERY", f.txtSname.Text)
        ' Loading formats the rate to two places.
        Assert.Equal("25.50", f.txtRate.Text)
        Assert.Equal("ITC NOT ELIGIBLE", f.txtItc.Text)
        Assert.Equal("NIL RATED", f.txtpcat.Text)
        f.BtnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProductServe").Rows.Count)
        ' Closing validates every box (Mono); the emptied ITC box opens its list, which is left with Escape.
        WhenIdle(Sub() Press(OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First(), Keys.Escape))
        f.Close()
    End Sub

    ' The screen has no delete: a detail row is only written and read back.
    <Fact>
    Public Sub ProductDetailOfAPickedProductIsSavedAndReadBackByPickingItAgain()
        Dim dir As String = NewDatabases()
        ' The group must exist for "TAB" to find TABLETS. The product must carry that group name
        ' to be offered for "ASP".
        G_Con.Execute("insert into [Group] (gno, groupname) values (1, 'TABLETS')")
        G_Con.Execute("insert into product (pno1, pname, groupname) values (5, 'ASPIRIN', 'TABLETS')")
        Call New Main().pmsShowpmsFrmProductDetailMaster(G_Con)
        Dim f As Product_detail = OpenForm(Of Product_detail)()
        ' The product is picked within the chosen group. Its number, 5, lands in txtpno.
        PickOne("TAB") : Press(f.txtproductgroup, Keys.Enter)
        PickOne("ASP") : Press(f.txtproduct, Keys.Enter)
        Assert.Equal("5", f.txtpno.Text)
        Type(f.txtgenericname, "ACETYLSALICYLIC ACID")
        Type(f.txtmfglicno, "ML-77")
        Type(f.txtvalidupto, "31/12/2027")
        ' Row 0, column 1 of the detail grid is saved as line1.
        f.dg(1, 0).Value = "TAKE AFTER FOOD"
        f.btnaccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select genericname, mfglicno, line1 from ProductDetail where pno1 = 5").Rows(0)
        Assert.Equal({"ACETYLSALICYLIC ACID", "ML-77", "TAKE AFTER FOOD"}, row.ItemArray.Select(Function(v) CStr(v)).ToArray())
        ' A save clears the entry boxes. Picking the same product again is what reads the detail
        ' back.
        Assert.Equal("", f.txtgenericname.Text)

        PickOne("TAB") : Press(f.txtproductgroup, Keys.Enter)
        PickOne("ASP") : Press(f.txtproduct, Keys.Enter)
        Assert.Equal("ACETYLSALICYLIC ACID", f.txtgenericname.Text)
        Assert.Equal("ML-77", f.txtmfglicno.Text)
        Assert.Equal("31/12/2027", f.txtvalidupto.Text)
        Assert.Equal("TAKE AFTER FOOD", CStr(f.dg(1, 0).Value))
        f.btnreject.PerformClick()
        Settle()
    End Sub

    ' One grid of every product's MSR rate, written back over the products; nothing to delete.
    <Fact>
    Public Sub ProductMsrRatesTypedInTheGridAreWrittenToTheProductsAndShownOnReopening()
        Dim dir As String = NewDatabases()
        ' Names are stored in mixed case; the grid shows them in capitals.
        G_Con.Execute("insert into product (pno1, pname, msrrate) values (5, 'Aspirin', 1), (6, 'Brufen', 2)")
        Call New Main().pmsShowpmsFrmProductMSRRate(G_Con)
        Dim f As ProductMSRRate = OpenForm(Of ProductMSRRate)()
        Assert.Equal({"ASPIRIN", "BRUFEN"}, f.dg.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
        f.dg(1, 0).Value = "12.5"
        f.dg(1, 1).Value = "7"
        ' Answered No, Accept leaves both stored rates at 1 and 2.
        Answer = "No" : f.btnAccept.PerformClick() : Answer = "Yes"
        Assert.Equal({1.0, 2.0}, Rows(dir, "PMS10.accdb", "select msrrate from product order by pno1").Rows.Cast(Of DataRow)().Select(Function(r) CDbl(r(0))).ToArray())
        f.btnAccept.PerformClick()
        Settle()
        Dim rates As DataTable = Rows(dir, "PMS10.accdb", "select msrrate from product order by pno1")
        ' Each grid row's rate goes to its own product: 12.5 to product 5 and 7 to product 6.
        Assert.Equal({12.5, 7.0}, rates.Rows.Cast(Of DataRow)().Select(Function(r) CDbl(r(0))).ToArray())
        f.Close()

        Call New Main().pmsShowpmsFrmProductMSRRate(G_Con)
        f = OpenForm(Of ProductMSRRate)()
        ' Rates are shown back with two decimals.
        Assert.Equal("12.50", CStr(f.dg(1, 0).Value))
        Assert.Equal("7.00", CStr(f.dg(1, 1).Value))
        ' A product added since the screen opened has no row in the grid and keeps its rate.
        G_Con.Execute("insert into product (pno1, pname, msrrate) values (7, 'Calpol', 3)")
        f.dg(1, 0).Value = "20"
        f.btnAccept.PerformClick()
        Settle()
        rates = Rows(dir, "PMS10.accdb", "select msrrate from product order by pno1")
        ' Row 0 writes 20 to Aspirin, Brufen keeps 7, and Calpol keeps its 3.
        Assert.Equal({20.0, 7.0, 3.0}, rates.Rows.Cast(Of DataRow)().Select(Function(r) CDbl(r(0))).ToArray())
        f.Close()

        ' Sorted by a click on a heading, each rate still goes to the product of its row.
        Call New Main().pmsShowpmsFrmProductMSRRate(G_Con)
        f = OpenForm(Of ProductMSRRate)()
        ' Sorted descending by name, the rows run CALPOL, BRUFEN, ASPIRIN. Row 2 is therefore
        ' Aspirin, and the 9 must reach product 5, not product 7.
        f.dg.Sort(f.dg.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        f.dg(1, 2).Value = "9"
        f.btnAccept.PerformClick()
        Settle()
        rates = Rows(dir, "PMS10.accdb", "select msrrate from product order by pno1")
        Assert.Equal({9.0, 7.0, 3.0}, rates.Rows.Cast(Of DataRow)().Select(Function(r) CDbl(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub ShiftWithItsHoursIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().PmsShiftMaster(G_Con)
        Dim f As SkFrmShiftMaster = OpenForm(Of SkFrmShiftMaster)()
        Assert.Equal("1", f.txtno.Text)
        Type(f.txtshiftname, "MORNING")
        ' The pickers carry today's date. Only the hours and minutes are compared, here and below.
        f.dtpfromtime.Value = Today.AddHours(6)
        f.dtpTotime.Value = Today.AddHours(14).AddMinutes(30)
        f.BtnAccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select shiftname, fromtime, totime from ShiftMaster where sno = 1").Rows(0)
        Assert.Equal("MORNING", CStr(row(0)))
        Assert.Equal({"06:00", "14:30"}, {CDate(row(1)).ToString("HH:mm"), CDate(row(2)).ToString("HH:mm")})
        ' A save moves the number box on to 2.
        Assert.Equal("2", f.txtno.Text)

        f.txtno.Text = "1"
        Assert.Equal("MORNING", f.txtshiftname.Text)
        Assert.Equal({"06:00", "14:30"}, {f.dtpfromtime.Value.ToString("HH:mm"), f.dtpTotime.Value.ToString("HH:mm")})
        f.btndelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ShiftMaster").Rows.Count)
        f.Close()
    End Sub

End Class
