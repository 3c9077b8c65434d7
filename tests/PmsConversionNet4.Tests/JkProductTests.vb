Imports AxMSHierarchicalFlexGridLib
Imports PmsConversionNet4

' The product masters and the recipe screen: product levels 1-4, product group type and the recipe (conversion)
' master; each entered, saved, read back and deleted.
Public Class JkProductTests
    Inherits JobTest

    ''' <summary>
    ''' Finds the first flex grid named MSHFlexGrid1 in the open form of type T. The True argument
    ''' also searches nested containers, and First throws if the form has no such grid.
    ''' </summary>
    Private Function Grid(Of T As Form)() As AxMSHFlexGrid
        Return OpenForm(Of T)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First()
    End Function

    <Fact>
    Public Sub ProductLevel1IsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmsFrmProdLevel1Master(G_Con)
        Dim f As pmsFrmProdLevel1 = OpenForm(Of pmsFrmProdLevel1)()
        ' The form proposes 1 because NewDatabases starts with no ProdLevel1 rows.
        Assert.Equal("1", f.txtno.Text)
        Type(f.txtname, "SOAPS") : Type(f.txtdesc, "BATH SOAPS")
        ' Answered No, Accept writes nothing and leaves the entry on the screen.
        Answer = "No" : f.btnaccept.PerformClick() : Answer = "Yes"
        ' The empty table and the unchanged boxes together show that the No answer skipped the
        ' write and kept the entry, so the next Accept can save it unchanged.
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel1").Rows.Count)
        Assert.Equal({"1", "SOAPS", "BATH SOAPS"}, {f.txtno.Text, f.txtname.Text, f.txtdesc.Text})
        f.btnaccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select Sname, leveldesc from ProdLevel1 where Sno = 1").Rows(0)
        Assert.Equal({"SOAPS", "BATH SOAPS"}, {CStr(row(0)), CStr(row(1))})
        ' After the save, the number box moves on to 2, one past the saved 1.
        Assert.Equal("2", f.txtno.Text)

        ' Setting the number alone is enough to read the record back; no button is pressed.
        f.txtno.Text = "1"
        Assert.Equal("SOAPS", f.txtname.Text)
        Assert.Equal("BATH SOAPS", f.txtdesc.Text)
        ' Answered No, Modify leaves the stored name as it was.
        f.txtname.Text = "BAR SOAPS" : Answer = "No" : f.btnaccept.PerformClick() : Answer = "Yes"
        Assert.Equal("SOAPS", CStr(Rows(dir, "PMS10.accdb", "select Sname from ProdLevel1 where Sno = 1").Rows(0)(0)))
        ' Delete is pressed while the name box still holds the unsaved BAR SOAPS. The row for
        ' number 1 goes all the same, as the whole-table count shows.
        f.btndelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel1").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductLevel2TakesItsLevel1FromThePickList()
        Dim dir As String = NewDatabases()
        ' Two level-1 rows give the pick list a choice. Only OILS, number 2, matches the OI typed
        ' below.
        G_Con.Execute("insert into ProdLevel1 (Sno, Sname) values (1, 'SOAPS'), (2, 'OILS')")
        Call New Main().pmsShowpmsFrmProdLevel2Master(G_Con)
        Dim f As pmsFrmProdLevel2 = OpenForm(Of pmsFrmProdLevel2)()
        Type(f.txtname, "HAIR OIL")
        Type(f.txtlevel1, "OI")
        ' The Enter on the selection grid is queued first, because the Enter on txtlevel1 on the
        ' next line opens that grid.
        WhenIdle(Sub() Press(Grid(Of Sk_FrmSelectionJK)(), Keys.Enter))
        Press(f.txtlevel1, Keys.Enter)
        Assert.Equal("OILS", f.txtlevel1.Text)
        ' Answered No, Accept writes nothing and leaves the entry on the screen.
        Answer = "No" : f.btnaccept.PerformClick() : Answer = "Yes"
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel2").Rows.Count)
        Assert.Equal({"1", "HAIR OIL", "OILS"}, {f.Txtno.Text, f.txtname.Text, f.txtlevel1.Text})
        f.btnaccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select Sname, Level1no from ProdLevel2 where Sno = 1").Rows(0)
        Assert.Equal("HAIR OIL", CStr(row(0)))
        ' Level1no stores the picked level 1's number (2 for OILS), not its name.
        Assert.Equal(2, CInt(row(1)))

        f.Txtno.Text = "1"
        Assert.Equal("HAIR OIL", f.txtname.Text)
        Assert.Equal("OILS", f.txtlevel1.Text)
        ' Answered No, Modify leaves the stored name as it was.
        f.txtname.Text = "COCONUT OIL" : Answer = "No" : f.btnaccept.PerformClick() : Answer = "Yes"
        Assert.Equal("HAIR OIL", CStr(Rows(dir, "PMS10.accdb", "select Sname from ProdLevel2 where Sno = 1").Rows(0)(0)))
        f.btndelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel2").Rows.Count)
        ' Number 0 is refused, and nothing is written under it.
        f.Txtno.Text = "0" : f.txtname.Text = "HAIR OIL" : f.txtlevel1.Text = "OILS" : f.txtlevel1No.Text = "2"
        f.btnaccept.PerformClick()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel2").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductLevel3IsFoundAgainThroughItsF2List()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into ProdLevel2 (Sno, Sname, Level1no) values (1, 'HAIR OIL', 1)")
        Call New Main().ShowProdLevel3(G_Con)
        Dim f As JK_FrmProductlevel3JK = OpenForm(Of JK_FrmProductlevel3JK)()
        Type(f.txtSname, "COCONUT") : Type(f.txtlevel2, "HAIR OIL")
        Press(f.txtlevel2, Keys.Enter)
        ' Enter on the typed name HAIR OIL fills txtlevel2No with its number, 1 for the seeded
        ' row.
        Assert.Equal("1", f.txtlevel2No.Text)
        ' Answered No, Accept writes nothing and leaves the entry on the screen.
        Answer = "No" : f.Command1.PerformClick() : Answer = "Yes"
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel3").Rows.Count)
        Assert.Equal({"1", "COCONUT", "HAIR OIL"}, {f.Txtno.Text, f.txtSname.Text, f.txtlevel2.Text})
        f.Command1.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select Sname, Level2no from ProdLevel3 where Sno = 1").Rows(0)
        Assert.Equal("COCONUT", CStr(row(0)))
        Assert.Equal(1, CInt(row(1)))

        ' Two actions are queued for the multi-column picker that F2 opens: typing CO narrows the
        ' list to COCONUT, and Enter takes that entry, which then fills every box of the form.
        WhenIdle(Sub() Type(Grid(Of SK_FrmMulticolSelectionJK)(), "CO"), Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(f.Txtno, Keys.F2)
        Assert.Equal("1", f.Txtno.Text)
        Assert.Equal("COCONUT", f.txtSname.Text)
        Assert.Equal("HAIR OIL", f.txtlevel2.Text)
        ' Answered No, Modify leaves the stored name as it was.
        f.txtSname.Text = "COCONUT OIL" : Answer = "No" : f.Command1.PerformClick() : Answer = "Yes"
        Assert.Equal("COCONUT", CStr(Rows(dir, "PMS10.accdb", "select Sname from ProdLevel3 where Sno = 1").Rows(0)(0)))
        ' On this screen Command2 deletes and Command1 accepts.
        f.Command2.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel3").Rows.Count)

        ' Insert reserves the next number, stamped with the time of day.
        Press(f.Txtno, Keys.Insert)
        ' Insert writes the reservation to table XXX under the screen's Name. Only the time of day
        ' is compared with now, within two minutes, so the date part is not checked.
        Dim stamped As Date = CDate(Rows(dir, "PMS10.accdb", "select [Time] from XXX where Name = 'Prodlevel3'").Rows(0)(0))
        Assert.InRange(Math.Abs((stamped.TimeOfDay - Now.TimeOfDay).TotalMinutes), 0, 2)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductLevel4KeepsTheProductsTickedForIt()
        ' Allow receives an error text and two routine names before the screen opens; the
        ' assertions below look only at the stored rows and the grids.
        Allow("Operation is not allowed when the object is closed", "rKSaveProdLavel4", "rKDeleteProdLavel4")
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into ProdLevel3 (Sno, Sname, Level2no) values (1, 'COCONUT', 1)")
        G_Con.Execute("insert into product (Pno1, Pno, Pname, Pack1, Pack2) values (5, 'P5', 'PURE COCONUT OIL', 1, 100), (6, 'P6', 'ALMOND OIL', 1, 50), (7, 'P7', 'COCONUT HAIR OIL', 1, 200)")
        ' Product 7 is already linked to level 2 in LevelProducts, so the list of unallocated
        ' products should offer only products 5 and 6.
        G_Con.Execute("insert into LevelProducts (Levelno, Pno1) values (2, 7)")
        ' The queued action fills listed while the picker is open, and the array is checked once
        ' Command12 has returned.
        Dim listed As String() = Nothing
        Call New Main().ShowProdLevel4(G_Con)
        Dim f As JK_FrmProductlevel4JK = OpenForm(Of JK_FrmProductlevel4JK)()
        Type(f.txtSname, "100 ML") : Type(f.txtlevel3, "COCONUT")
        Press(f.txtlevel3, Keys.Enter)
        ' In the picker that Command12 opens, column 3 of rows 1 onward (row 0 is the header) is
        ' captured. The PURE COCONUT OIL row is selected, Space ticks it and Enter accepts the
        ' ticked set.
        WhenIdle(Sub()
                     Dim g As AxMSHFlexGrid = OpenForm(Of SK_FrmMulticolMultiSelectionjk)().MSHFlexGrid1
                     listed = Enumerable.Range(1, g.Rows - 1).Select(Function(i) g.get_TextMatrix(i, 3)).ToArray()
                     g.Row = Enumerable.Range(1, g.Rows - 1).First(Function(i) g.get_TextMatrix(i, 3) = "PURE COCONUT OIL")
                     Press(g, Keys.Space)
                     Press(g, Keys.Enter)
                 End Sub)
        f.Command12.PerformClick()
        ' The unallocated list leaves out the product another level holds.
        Assert.Equal({"ALMOND OIL", "PURE COCONUT OIL"}, listed)
        ' The ticked product appears in row 1, column 0 of the form's own grid.
        Assert.Equal("PURE COCONUT OIL", f.MSHFlexGrid1.get_TextMatrix(1, 0))
        f.Command1.PerformClick()
        Settle()
        Assert.Equal("100 ML", CStr(Rows(dir, "PMS10.accdb", "select Sname from ProdLevel4 where Sno = 1 and Level3no = 1").Rows(0)(0)))
        ' Saving stamps the new level-4 number, 1, on product 5.
        Assert.Equal(1, CInt(Rows(dir, "PMS10.accdb", "select Level4no from product where Pno1 = 5").Rows(0)(0)))

        f.Txtno.Text = "1"
        Assert.Equal("COCONUT", f.txtlevel3.Text)
        ' Two rows means the header plus the one ticked product came back with the record.
        Assert.Equal(2, f.MSHFlexGrid1.Rows)
        f.Command2.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel4").Rows.Count)
        ' Deleting level 1 removes its LevelProducts links and puts product 5's Level4no back to
        ' 0.
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from LevelProducts where Levelno = 1").Rows.Count)
        Assert.Equal(0, CInt(Rows(dir, "PMS10.accdb", "select Level4no from product where Pno1 = 5").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductGroupTypeSortsGroupsIntoRawAndPackMaterials()
        Dim dir As String = NewDatabases()
        ' Group is in brackets because it is a reserved word in SQL.
        G_Con.Execute("insert into [Group] (Gno, Groupname) values (1, 'CHEMICALS'), (2, 'BOTTLES'), (3, 'CAPS')")
        Call New Main().ShowProdGroupType(G_Con)
        Dim f As JK_FrmProdGroupTypeJK = OpenForm(Of JK_FrmProdGroupTypeJK)()
        ' Of the three seeded groups, only CHEMICALS starts with CH.
        Type(f.txtDetailName1, "CH")
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(f.txtDetailName1, Keys.Enter)
        Assert.Equal("CHEMICALS", f.txtDetailName1.Text)
        ' Command1 moves the raw-material group into MSHFlexGrid1, and Command2 below moves the
        ' pack group into AxMSHFlexGrid1.
        f.Command1.PerformClick()
        Type(f.txtDetailName2, "BOTTLES")
        Press(f.txtDetailName2, Keys.Enter)
        f.Command2.PerformClick()
        f.BtnAccept.PerformClick()
        Settle()
        ' Each row is flattened to "Gno name type" and ordered by Gno. The numbers 1 and 2 come
        ' from the Group table, and the types R and P follow which grid each group went into.
        Assert.Equal({"1 CHEMICALS R", "2 BOTTLES P"}, Rows(dir, "PMS10.accdb", "select Gno, Groupname, [Type] from ProdGroupType order by Gno").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & " " & CStr(r(1)) & " " & CStr(r(2))).ToArray())
        f.Close()

        ' Reopening the screen loads the saved groups back into the two grids, in row 1 under each
        ' header.
        Call New Main().ShowProdGroupType(G_Con)
        f = OpenForm(Of JK_FrmProdGroupTypeJK)()
        Assert.Equal("CHEMICALS", f.MSHFlexGrid1.get_TextMatrix(1, 1))
        Assert.Equal("BOTTLES", f.AxMSHFlexGrid1.get_TextMatrix(1, 1))
        f.BtnDelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdGroupType").Rows.Count)

        ' Saved without a raw group, the pack group still shows on reopening.
        Type(f.txtDetailName2, "BOTTLES")
        Press(f.txtDetailName2, Keys.Enter)
        f.Command2.PerformClick()
        f.BtnAccept.PerformClick()
        Settle()
        ' The single stored row shows that a pack-only save still writes type P.
        Assert.Equal("BOTTLES P", CStr(Rows(dir, "PMS10.accdb", "select Groupname || ' ' || [Type] from ProdGroupType").Rows(0)(0)))
        f.Close()
        Call New Main().ShowProdGroupType(G_Con)
        f = OpenForm(Of JK_FrmProdGroupTypeJK)()
        ' Two rows (header plus BOTTLES) and the button reading &Modify show that the pack-only
        ' data is loaded as an existing record.
        Assert.Equal({"2", "&Modify"}, {CStr(f.AxMSHFlexGrid1.Rows), f.BtnAccept.Text})
        Assert.Equal("BOTTLES", f.AxMSHFlexGrid1.get_TextMatrix(1, 1))
        f.Close()
    End Sub

    <Fact>
    Public Sub RecipeMasterOutProductAndItsInputsAreSavedReadBackAndDeleted()
        Allow("Object reference not set", "Jk_AdittionalItemSelectionWindow")
        Dim dir As String = NewDatabases()
        ' Each product is tied to a group of a different type, SOAPS with F and OILS with R.
        G_Con.Execute("insert into ProdGroupType (Gno, Groupname, [Type]) values (1, 'SOAPS', 'F'), (2, 'OILS', 'R')")
        G_Con.Execute("insert into product (Pno1, Pname, Groupname) values (5, 'BATH SOAP', 'SOAPS'), (6, 'PALM OIL', 'OILS')")
        G_Con.Execute("insert into unit (unitno, unitname) values (1, 'KG')")
        Call New Main().ShowConversionMaster(G_Con)
        Dim f As JK_FrmRecipeMasterJK = OpenForm(Of JK_FrmRecipeMasterJK)()
        ' pick takes the highlighted row of the multi-column selection window; it is used for both
        ' the out product and the in product.
        Dim pick As Action = Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter)
        Type(f.TxtOutProd, "BA") : WhenIdle(pick) : Press(f.TxtOutProd, Keys.Enter)
        ' The unit is taken from the single-column picker that Enter on TxtUnit opens; KG is the
        ' only seeded unit.
        Type(f.TxtOutQty, "10") : WhenIdle(Sub() Press(Grid(Of Sk_FrmSelectionJK)(), Keys.Enter)) : Press(f.TxtUnit, Keys.Enter)
        Type(f.TxtInProd, "PA") : WhenIdle(pick) : Press(f.TxtInProd, Keys.Enter)
        Type(f.TxtInQty, "2.5")
        ' BtnOk adds the input line to the grid, and BtnAccept then saves the header, the output
        ' and the inputs together.
        f.BtnOk.PerformClick()
        f.BtnAccept.PerformClick()
        Settle()
        ' batchtable holds the recipe name and its out product number 5, and batchtabledetail2
        ' holds the output quantity 10 in KG; both are joined on Sno.
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select b.BatchTableName, b.ProductNo, d.Quantity, d.Unit from batchtable b join batchtabledetail2 d on d.Sno = b.Sno where b.Sno = 1").Rows(0)
        Assert.Equal("BATH SOAP 5 10 KG", String.Join(" ", row.ItemArray))
        row = Rows(dir, "PMS10.accdb", "select Pno, Quantity from batchtabledetail1 where Sno = 1").Rows(0)
        ' batchtabledetail1 holds each input line: product 6 at 2.5.
        Assert.Equal("6 2.5", String.Join(" ", row.ItemArray))

        f.TxtSNo.Text = "1"
        Assert.Equal("BATH SOAP", f.TxtOutProd.Text)
        Assert.Equal("PALM OIL", f.MSHFlexGrid1.get_TextMatrix(1, 1))
        f.BtnDelete.PerformClick()
        Settle()
        ' Deleting the recipe must clear all three tables that share its Sno.
        For Each t As String In {"batchtable", "batchtabledetail1", "batchtabledetail2"}
            Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from " & t).Rows.Count)
        Next
        f.Close()
    End Sub

End Class
