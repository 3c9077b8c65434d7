Imports PmsConversionNet4

' The K masters and entries (dosage, frequency, daily consumption, washing, planning, DM water, patient), the Comp
' masters (diagnosis, indication, contra-indication, side effect, chemical, drug group, dosage) and the e-commerce
' product screens: each opened from its Main launcher, a record entered, saved, read back and deleted.
Public Class KAndCompScreenTests

    ' Several screens leave the program's shared OleDb connection (scon) open on the database of the test before.
    Sub New()
        scon.Close()
    End Sub

    ' Seeds rows in the manufacturing database.
    Private Sub Mfg(sql As String)
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        cn.Execute(sql)
        cn.Close()
    End Sub

    <Fact>
    Public Sub DosageTakesTheNextNumberAndIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowkfrmdosage(G_Con)
        Dim f As kfrmdosage = OpenForm(Of kfrmdosage)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "SYRUP") : Type(f.TxtPrintName, "SYR")
        f.Command1.PerformClick()
        Settle()
        Dim saved As DataTable = Rows(dir, "PMS10.accdb", "select dosageno, dosagename, dosageprintname from dosage where dosagename <> ''")
        Assert.Equal({"1", "SYRUP", "SYR"}, saved.Rows(0).ItemArray.Select(Function(x) CStr(x)).ToArray())
        Assert.Equal("2", f.Text1.Text)

        f.Text1.Text = "1"
        Assert.Equal("SYRUP", f.Text2.Text)
        Assert.Equal("&Modify", f.Command1.Text)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from dosage where dosagename <> ''").Rows.Count)
        f.Close()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from dosage").Rows.Count)
    End Sub

    <Fact>
    Public Sub FrequencyIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmskfrmfreqmaster(G_Con)
        Dim f As kfrmfreqmaster = OpenForm(Of kfrmfreqmaster)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "TWICE DAILY")
        f.Command1.PerformClick()
        Settle()
        Assert.Equal("TWICE DAILY", CStr(Rows(dir, "pmsM1.Accdb", "select sname from freqmaster where sno = 1").Rows(0)(0)))
        Assert.Equal("2", f.Text1.Text)

        f.Text1.Text = "1"
        Assert.Equal("TWICE DAILY", f.Text2.Text)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from freqmaster").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DailyConsumptionLinesAreTotalledSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Mfg("insert into Washing (Sno, Washingname) values (1, 'BOTTLES'), (2, 'VESSELS')")
        Call New Main().pmsShowFrmmdailyconsuption(G_Con)
        Dim f As kfrmdailyconsuption = OpenForm(Of kfrmdailyconsuption)()
        Assert.Equal("1", f.Text1.Text)
        f.MaskEdBox1.Text = "05/03/2024"
        For Each line In {({"VESSELS", "12"}), ({"BOTTLES", "8"})}
            f.Combo1.Text = line(0) : f.Combo1.SelectedIndex = f.Combo1.FindStringExact(line(0))
            Type(f.Text2, line(1))
            Press(f.Text2, Keys.Enter)
        Next
        Assert.Equal("20", f.Text3.Text)
        f.Command1.PerformClick()
        Settle()
        Assert.Equal("20", CStr(Rows(dir, "pmsM1.Accdb", "select total from DailyConsuptiondmwater where sno = 1").Rows(0)(0)))
        Assert.Equal({"1:8", "2:12"}, Rows(dir, "pmsM1.Accdb", "select Washingfor || ':' || Quantity from DailyConsuptiondmwaterdetail where sno = 1 order by Washingfor").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())

        f.Text1.Text = "1"
        Assert.Equal("20.00", f.Text3.Text)
        Assert.Equal("05/03/2024", f.MaskEdBox1.Text)
        Assert.Equal(2, f.dg.Rows.Count)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from DailyConsuptiondmwater").Rows.Count + Rows(dir, "pmsM1.Accdb", "select * from DailyConsuptiondmwaterdetail").Rows.Count)
        f.Close()
    End Sub

End Class
