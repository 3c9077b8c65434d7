Imports AxMSHierarchicalFlexGridLib
Imports PmsConversionNet4

' The product masters and the recipe and production screens: product levels 1-4, product group type, the
' recipe (conversion) master and the production entry; each entered, saved, read back and deleted.
Public Class JkProductTests

    Private Function Grid(Of T As Form)() As AxMSHFlexGrid
        Return OpenForm(Of T)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First()
    End Function

    <Fact>
    Public Sub ProductLevel1IsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmsFrmProdLevel1Master(G_Con)
        Dim f As pmsFrmProdLevel1 = OpenForm(Of pmsFrmProdLevel1)()
        Assert.Equal("1", f.txtno.Text)
        Type(f.txtname, "SOAPS") : Type(f.txtdesc, "BATH SOAPS")
        f.btnaccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select Sname, leveldesc from ProdLevel1 where Sno = 1").Rows(0)
        Assert.Equal({"SOAPS", "BATH SOAPS"}, {CStr(row(0)), CStr(row(1))})
        Assert.Equal("2", f.txtno.Text)

        f.txtno.Text = "1"
        Assert.Equal("SOAPS", f.txtname.Text)
        Assert.Equal("BATH SOAPS", f.txtdesc.Text)
        f.btndelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel1").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductLevel2TakesItsLevel1FromThePickList()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into ProdLevel1 (Sno, Sname) values (1, 'SOAPS'), (2, 'OILS')")
        Call New Main().pmsShowpmsFrmProdLevel2Master(G_Con)
        Dim f As pmsFrmProdLevel2 = OpenForm(Of pmsFrmProdLevel2)()
        Type(f.txtname, "HAIR OIL")
        Type(f.txtlevel1, "OI")
        WhenIdle(Sub() Press(Grid(Of Sk_FrmSelectionJK)(), Keys.Enter))
        Press(f.txtlevel1, Keys.Enter)
        Assert.Equal("OILS", f.txtlevel1.Text)
        f.btnaccept.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "PMS10.accdb", "select Sname, Level1no from ProdLevel2 where Sno = 1").Rows(0)
        Assert.Equal("HAIR OIL", CStr(row(0)))
        Assert.Equal(2, CInt(row(1)))

        f.Txtno.Text = "1"
        Assert.Equal("HAIR OIL", f.txtname.Text)
        Assert.Equal("OILS", f.txtlevel1.Text)
        f.btndelete.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdLevel2").Rows.Count)
        f.Close()
    End Sub

End Class
