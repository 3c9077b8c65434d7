Imports PmsConversionNet4

' The production entry screen: its rules that rest on the host's settings row (DAO), its print preview (report viewer),
' and an entry entered, saved with its stock, godown stock and journal rows, read back by its number and deleted.
Public Class ProductionEntryTests
    Inherits JobTest

    <Fact>
    Public Sub GodownBoxesFollowTheHostsSettingsRow()
        Dim dir As String = NewDatabases()
        ' The same screen is checked once with godowns off and once with them on.
        For Each godown As Boolean In {False, True}
            G_Con.Execute("update parameter set Godown = " & If(godown, "True", "False"))
            ' The form reads the host's settings through the global DAO recordset Mytable328. The
            ' recordset is reopened after each update, before the form is created, so the form
            ' sees the new Godown value.
            Mytable328 = New Microsoft.Office.Interop.Access.Dao.DBEngine().Workspaces(0).OpenDatabase(dir & "\PMS10.accdb").OpenRecordset("parameter")
            Dim f As New JK_FrmProductionEntryJK
            f.Show()
            ' Settle lets the form's load and show events finish before the boxes are checked.
            Settle()
            Assert.Equal(godown, f.TxtIngodown.Enabled)
            Assert.Equal(godown, f.TxtOutgodown.Enabled)
            ' The output grid's godown column is headed, and shown only with godowns.
            Assert.Equal({"Godown", If(godown, "1000", "1")}, {f.MSHFlexGrid2.get_TextMatrix(0, 5), CStr(f.MSHFlexGrid2.get_ColWidth(5))})
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheEntrysLinesInTheReportViewer()
        NewDatabases()
        G_Con.Execute("insert into processingindetail (Sno, inpno1, inpno1qty, Batchno) values (7, 11, 2.5, 'B7')")
        ' Preview runs the action and returns text that describes what the report viewer showed.
        ' Here that text holds the report file's name and the line's batch number.
        Dim shown As String = Preview(Sub() RG_ProductConversionPreview("7"))
        Assert.Contains("prodconversion.rpt", shown)
        Assert.Contains("B7", shown)
    End Sub

    <Fact>
    Public Sub EntryPostsItsStockAndJournalIsReadBackByNumberAndDeleted()
        Allow("Object reference not set", "Jk_AdittionalItemSelectionWindow")
        Dim dir As String = NewDatabases()
        G_Con.Execute("update parameter set Godown = True")
        G_Con.Execute("insert into ProdGroupType (Gno, Groupname, [Type]) values (1, 'SOAPS', 'F'), (2, 'OILS', 'R')")
        G_Con.Execute("insert into unit (unitno, unitname) values (1, 'KG')")
        ' The finished product 5 is made from product 6, its raw input, and both are measured in
        ' unit 1.
        G_Con.Execute("insert into product (Pno1, Pname, Groupname, Unit) values (5, 'BATH SOAP', 'SOAPS', 1), (6, 'PALM OIL', 'OILS', 1)")
        ' The input starts with 20 in stock in batch P1 at a net rate of 50. The same 20 is held
        ' in the MAIN godown and in the opening stock.
        G_Con.Execute("insert into stock (Pno1, Batchno, Quantity, Purchaserate, netrate) values (6, 'P1', 20, 40, 50)")
        G_Con.Execute("insert into godown (GodownNo, Godownname) values (1, 'MAIN')")
        G_Con.Execute("insert into stockGodown (Pno1, Batchno, Godownname, Quantity) values (6, 'P1', 'MAIN', 20)")
        G_Con.Execute("insert into ProdStockopening (Pno1, Batchno, Godownname, Quantity, quantityfree) values (6, 'P1', 'MAIN', 20, 0)")
        ' Party 101 is the work manager who is credited. Account 201 is the charges account that
        ' parameter2 names under PRODCONVWMJRLACNO.
        G_Con.Execute("insert into party (Pcode, Pname, accounttype, status) values (101, 'RAMU', 30, 'Continue'), (201, 'CONVERSION CHARGES', 10, 'Continue')")
        G_Con.Execute("insert into parameter2 (FieldName1, FieldValue1) values ('PRODCONVWMJRLACNO', 201)")
        ' Recipe 1 for product 5 takes 2.5 of product 6 as input and yields 10 as output.
        G_Con.Execute("insert into batchtable (Sno, BatchTableName, ProductNo) values (1, 'BATH SOAP', 5)")
        G_Con.Execute("insert into batchtabledetail1 (Sno, Pno, Quantity) values (1, 6, 2.5)")
        G_Con.Execute("insert into batchtabledetail2 (Sno, Pno1, Quantity) values (1, 5, 10)")
        Mytable328 = New Microsoft.Office.Interop.Access.Dao.DBEngine().Workspaces(0).OpenDatabase(dir & "\PMS10.accdb").OpenRecordset("parameter")
        ' The helper joins each row's values with spaces and joins the rows with "; ". A table
        ' with no rows gives "".
        Dim table As Func(Of String, String) = Function(sql) String.Join("; ", Rows(dir, "PMS10.accdb", sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        ' Enter on the pick list's grid takes the row the list is on.
        Dim pick As Action(Of SK_FrmMulticolSelectionJK) = Sub(w) Press(w.MSHFlexGrid1, Keys.Enter)
        ' The entry screen is opened the way the menu opens it, and OpenForm then finds the open
        ' instance.
        Call New Main().ShowConversionEntry(G_Con)
        Dim f As JK_FrmProductionEntryJK = OpenForm(Of JK_FrmProductionEntryJK)()
        Type(f.TxtWmanager, "RAMU") : Press(f.TxtWmanager, Keys.Enter)
        ' The handler is queued before Enter, so it answers the product pick list that "BA" opens.
        Type(f.Txtproduct, "BA") : WhenShown(pick) : Press(f.Txtproduct, Keys.Enter)
        Type(f.TextBox8, "MAIN") : Press(f.TextBox8, Keys.Enter)
        ' F11 fetches the recipe's input lines; Ok takes them as they are.
        Type(f.TxtQty, "10") : Press(f.TxtQty, Keys.F11)
        Type(f.TxtOutgodown, "MAIN") : Press(f.TxtOutgodown, Keys.Enter)
        ' Ok accepts the recipe's input lines as F11 fetched them.
        f.Btnok.PerformClick()
        ' The conversion charge box is shut to the user and nothing on the screen fills it for a new entry.
        f.TxtOtherCost.Text = "250"
        ' Accepting shows a report, which is closed as soon as it appears so that the save can go
        ' on.
        WhenShown(Of JK_FrmReport)(Sub(r) r.Close())
        f.BtnAccept.PerformClick()
        Settle()
        ' A quantity of 10 equals the recipe's output, so the input is 2.5 of palm oil. The
        ' manufacturing cost is 2.5 × 50 = 125. WMJRLNo 1 is the journal that was written for the
        ' 250 charge.
        Assert.Equal("5 BATH SOAP 125 10 125 101 250 1", table("select Prodno, planforprocessing, batchno, BatchSizeUnit, MfgCost, WorkMan, ConvTotCost, WMJRLNo from processing where Sno = 1"))
        Assert.Equal("6 P1 2.5 MAIN", table("select inpno1, batchno, inpno1qty, Godownname from processingindetail where Sno = 1"))
        ' The output rate is the cost per unit made: 125 / 10 = 12.5.
        Assert.Equal("5 125 10 12.5 MAIN", table("select OutPno1, batchno, outpno1qty, Rate, Godownname from processingoutdetail where Sno = 1"))
        ' The palm oil falls from 20 to 17.5. The soap gets a new stock row of 10 under batch 125,
        ' and the godown stock does the same in MAIN.
        Assert.Equal("6 P1 17.5; 5 125 10", table("select Pno1, Batchno, Quantity from stock order by Pno1 desc"))
        Assert.Equal("6 P1 17.5; 5 125 10", table("select Pno1, Batchno, Quantity from stockGodown where Godownname = 'MAIN' order by Pno1 desc"))
        ' The journal pairs a 250 debit to the charges account 201 with a 250 credit to the work
        ' manager 101.
        Assert.Equal("1 Dr 201 250 0; 1 Cr 101 0 250", table("select Mno, ACCTYPE, Pcode, DRAMOUNT, CRAMOUNT from journaldetail order by MNO2"))
        ' After the save the screen moves on to the next entry number.
        Assert.Equal("2", f.Txtsno.Text)
        ' The user log, written on its own thread, names the entry saved.
        Dim log As DataTable = UserLogRows(dir, "select Rtype, Recno from Userlog", 1)
        Assert.Equal({"PRODUCT CONVERSION", "1"}, {CStr(log.Rows(0)("Rtype")), CStr(log.Rows(0)("Recno"))})

        ' Typing a saved number loads the whole entry back into the screen and turns Accept into
        ' Modify.
        f.Txtsno.Text = "1"
        Assert.Equal({"BATH SOAP", "RAMU", "250.00", "1", "&Modify"}, {f.Txtproduct.Text, f.TxtWmanager.Text, f.TxtOtherCost.Text, f.lblJRLNo.Text, f.BtnAccept.Text})
        Assert.Equal("PALM OIL", f.MSHFlexGrid1.get_TextMatrix(1, 1))
        Assert.Equal("BATH SOAP", f.MSHFlexGrid2.get_TextMatrix(1, 1))
        ' Deleting empties the entry's tables and its journal, and gives the 2.5 back to the palm
        ' oil stock. In the godown stock the soap's row remains with a quantity of 0.
        f.BtnDelete.PerformClick()
        Settle()
        For Each t As String In {"processing", "processingindetail", "processingoutdetail", "journal", "journaldetail"}
            Assert.Equal("", table("select * from " & t))
        Next
        Assert.Equal("6 P1 20", table("select Pno1, Batchno, Quantity from stock"))
        Assert.Equal("6 P1 20; 5 125 0", table("select Pno1, Batchno, Quantity from stockGodown order by Pno1 desc"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RecipeLinesScaleWithAFractionalQuantity()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into batchtable (Sno, BatchTableName, ProductNo) values (1, 'BATH SOAP', 5)")
        G_Con.Execute("insert into batchtabledetail1 (Sno, Pno, Quantity) values (1, 6, 2)")
        G_Con.Execute("insert into batchtabledetail2 (Sno, Pno1, Quantity) values (1, 5, 10)")
        Mytable328 = New Microsoft.Office.Interop.Access.Dao.DBEngine().Workspaces(0).OpenDatabase(dir & "\PMS10.accdb").OpenRecordset("parameter")
        ' The form is shown with no rows in the recipe's settings, only the recipe tables.
        Dim f As New JK_FrmProductionEntryJK
        f.Show()
        Settle()
        ' 2 of the recipe's 10 for a quantity of 2.5.
        f.TxtQty.Text = "2.5"
        ' The product number is set after the quantity, so the recipe lines are loaded with the
        ' quantity already in place.
        f.TxtProductPno1.Text = "5"
        ' The value read is column 2 of the first input line.
        Assert.Equal(0.5, CDbl(f.DataGridView1(2, 0).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteGivesBackEachLinesOwnQuantityAndTakesALineWithoutOne()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into processing (Sno, Prodno) values (1, 5)")
        ' The P2 line has a quantity of 0. It is used to show that a line gives back only its own
        ' amount.
        G_Con.Execute("insert into processingindetail (Sno, inpno1, inpno1qty, Batchno) values (1, 6, 2, 'P1'), (1, 6, 0, 'P2')")
        ' The B6 output line has no quantity, yet deleting the entry still removes it.
        G_Con.Execute("insert into processingoutdetail (Sno, outpno1, outpno1qty, Batchno) values (1, 5, 3, 'B5'), (1, 5, NULL, 'B6')")
        G_Con.Execute("insert into stock (Pno1, Batchno, Quantity) values (6, 'P1', 10), (6, 'P2', 10), (5, 'B5', 4), (5, 'B6', 4)")
        Mytable328 = New Microsoft.Office.Interop.Access.Dao.DBEngine().Workspaces(0).OpenDatabase(dir & "\PMS10.accdb").OpenRecordset("parameter")
        Dim table As Func(Of String, String) = Function(sql) String.Join("; ", Rows(dir, "PMS10.accdb", sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Dim f As New JK_FrmProductionEntryJK
        f.Show()
        Settle()
        f.Txtsno.Text = "1"
        f.BtnDelete.PerformClick()
        Settle()
        ' P1 gets back its 2 (10 + 2 = 12) and P2 stays at 10. B5 loses the 3 that was made (4 − 3
        ' = 1), and B6, with no quantity, stays at 4.
        Assert.Equal("6 P1 12; 6 P2 10; 5 B5 1; 5 B6 4", table("select Pno1, Batchno, Quantity from stock order by Pno1 desc, Batchno"))
        Assert.Equal("", table("select * from processingoutdetail"))
        f.Close()
    End Sub

    ' Works on the window of that kind once it shows: one key may open one window after another.
    Private Sub WhenShown(Of T As Form)(work As Action(Of T))
        ' WhenIdle runs the check once the queued messages are handled.
        WhenIdle(Sub()
                     Dim w As T = OpenForm(Of T)()
                     ' If no window of that kind is open yet, the check queues itself again and
                     ' keeps waiting until one is.
                     If w Is Nothing Then WhenShown(work) Else work(w)
                 End Sub)
    End Sub

End Class
