Imports AxMSHierarchicalFlexGridLib
Imports PmsConversionNet4

' Production start and its batch records: the start itself, its BMR detail, the protocol BMR, BMR equipment and the
' BMR manufacturing record.
Public Class BmrScreenTests
    Inherits JobTest

    ''' <summary>
    ''' One production start goes through four stages: it is accepted, read back by its number,
    ''' deleted, and then accepted again under the freed number. After each stage the test checks
    ''' the form fields and the ProdStart table in the database folder that NewDatabases returned.
    ''' </summary>
    <Fact>
    Public Sub ProductionStartOfAProtocolIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        ' Protocols and their product links are seeded through a second connection on PmsConMfg,
        ' while product names go through G_Con, so the form must join the two databases to show
        ' ASPIRIN for SYRUP and PARACETAMOL for TABLET.
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into batchtable (Sno, BatchTableName) values (1, 'SYRUP')")
        mfg.Execute("insert into batchtabledetail2 (Sno, BatchTableName, Pno) values (1, 'SYRUP', 5)")
        mfg.Execute("insert into batchtable (Sno, BatchTableName) values (2, 'TABLET')")
        mfg.Execute("insert into batchtabledetail2 (Sno, BatchTableName, Pno) values (2, 'TABLET', 6)")
        mfg.Close()
        ' Product 6 is inserted only after the manufacturing connection is closed, but before the
        ' form opens, so it is still in place when TABLET is looked up.
        G_Con.Execute("insert into product (pno1, pname) values (6, 'PARACETAMOL')")
        Call New Main().pmsShowFRMFrmProdStart(G_Con)
        Dim f As Sk_FrmProdStart = OpenForm(Of Sk_FrmProdStart)()

        ' With ProdStart empty, the next free number offered is 1.
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "syrup") : Press(f.Text2, Keys.Enter)
        ' Pressing Enter on the protocol, typed in lower case, matches SYRUP, puts 1 in Text7 and
        ' lists SYRUP's product in the first grid row.
        Assert.Equal({"1", "ASPIRIN"}, {f.Text7.Text, CStr(f.dglist1(1, 0).Value)})
        ' The start date takes day, month and year, while the other two masks take only month and
        ' year; these exact strings are expected back when entry 1 is read again.
        f.MaskEdBox2.Text = "01/03/2024" : f.MaskEdBox4.Text = "03/2024" : f.MaskEdBox5.Text = "02/2026"
        Type(f.Text3, "BMR7") : Type(f.Text4, "S1") : Type(f.Text5, "500")
        f.Command2.PerformClick()
        ' Accepting moves the number on to 2 and writes one row with the typed BMR, batch and
        ' size, with CompleteDate left null.
        Assert.Equal("2", f.Text1.Text)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ProdStart where Sno = 1 and ProtocolName = 'SYRUP' and BMRNo = 'BMR7' and Batchno = 'S1' and BatchSize = 500 and CompleteDate is null").Rows.Count)

        ' The next entry is of another protocol; reading 1 back shows its own protocol's product again.
        f.Text2.Clear() : Type(f.Text2, "tablet") : Press(f.Text2, Keys.Enter)
        ' Choosing another protocol replaces the grid's product, so the ASPIRIN that comes back
        ' below can only come from reading entry 1.
        Assert.Equal("PARACETAMOL", CStr(f.dglist1(1, 0).Value))
        ' Escape on the number field reads the stored entry; the accept button then turns into
        ' &Modify.
        f.Text1.Focus() : f.Text1.Clear() : Type(f.Text1, "1") : Press(f.Text1, Keys.Escape)
        Assert.Equal({"SYRUP", "01/03/2024", "03/2024", "02/2026", "500", "&Modify", "ASPIRIN"}, {f.Text2.Text, f.MaskEdBox2.Text, f.MaskEdBox4.Text, f.MaskEdBox5.Text, f.Text5.Text, f.Command2.Text, CStr(f.dglist1(1, 0).Value)})
        f.Command1.PerformClick()
        ' Command1 deletes the entry on screen, and since it was the only row, the table ends up
        ' empty.
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from ProdStart").Rows.Count)

        ' After the delete a new entry under the same number is saved.
        Assert.Equal({"1", "", "&Accept"}, {f.Text1.Text, f.Text2.Text, f.Command2.Text})
        Type(f.Text2, "syrup") : Press(f.Text2, Keys.Enter)
        Type(f.Text3, "BMR8") : Type(f.Text4, "S2") : Type(f.Text5, "250")
        f.Command2.PerformClick()
        ' The second accept stores its own BMR and size under number 1, so the deleted entry left
        ' nothing that blocks reuse of the number.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ProdStart where Sno = 1 and BMRNo = 'BMR8' and BatchSize = 250").Rows.Count)
        f.Close()
    End Sub

    ' Start 1 of protocol SYRUP (product ASPIRIN) with a requisition, and its batch record 1 with a line of each kind.
    Private Sub StartWithItsBatchRecord()
        ' The shared fixture links everything by number: requisition RQ4 and batch record 1 both
        ' point at start 1 through Prodno, and the detail lines point at equipment 3, step 4 and
        ' procedure 2.
        NewDatabases()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into batchtabledetail2 (Sno, BatchTableName, Pno) values (1, 'SYRUP', 5)")
        mfg.Execute("insert into ProdStart (Sno, Sdate, ProtocolName, BMRNo, Batchno, BatchSize) values (1, '2024-03-01', 'SYRUP', 'BMR7', 'S1', 500)")
        ' The requisition's type 1 carries the name ISSUE, which the start's preview is expected
        ' to print.
        mfg.Execute("insert into Rqtabletype (Sno, Sname) values (1, 'ISSUE')")
        mfg.Execute("insert into Rqtable (Sno, Stype, Prodno) values ('RQ4', 1, 1)")
        mfg.Execute("insert into Eqmaster (Sno, Name) values (3, 'MIXER')")
        mfg.Execute("insert into BMRSteps (Sno, Sname) values (4, 'MIXING')")
        mfg.Execute("insert into BMRProcedure (Sno, Sname) values (2, 'STIR')")
        ' Batch record 1 refers to start 1 and product 5, so the previews can reach ASPIRIN and
        ' the supervisor through the start.
        mfg.Execute("insert into ProdBMR (Sno, Sdate, Prodno, Pno1, Supervisor) values (1, '2024-03-02', 1, 5, 'MOHAN')")
        mfg.Execute("insert into ProdBMREqdetail (Sno, Slno, Equipment, Operator) values (1, 1, 3, 'RAVI')")
        mfg.Execute("insert into ProdBMRReqdetail (Sno, Slno, Pno1, Qty, Qcno) values (1, 1, 5, 2, 'QC9')")
        mfg.Execute("insert into ProdBMRMfgdetail (Sno, Slno, ItemPos, Stepno, [Procedure], Particulars) values (1, 1, 1, 4, 2, 'add water')")
        mfg.Close()
    End Sub

    <Fact>
    Public Sub ProductionStartPreviewsItselfAndPreviewAllAddsItsBatchRecords()
        StartWithItsBatchRecord()
        Call New Main().pmsShowFRMFrmProdStart(G_Con)
        Dim f As Sk_FrmProdStart = OpenForm(Of Sk_FrmProdStart)()
        f.Text1.Focus() : f.Text1.Clear() : Type(f.Text1, "1") : Press(f.Text1, Keys.Escape)

        ' Preview returns the text of the report that opened, and the checks only test that
        ' expected values appear in it.
        Dim shown As String = Preview(f.Command4)
        Assert.Contains("ProdStart.rpt", shown)
        Assert.All({"BMR7", "ASPIRIN", "ISSUE", "RQ4"}, Sub(v) Assert.Contains(v, shown))
        ' MIXER exists only in the batch record's equipment line, so its absence shows that the
        ' single preview stops at the start and its requisitions.
        Assert.DoesNotContain("MIXER", shown)
        shown = Preview(f.Command5)
        Assert.Contains("ProdStartAll.rpt", shown)
        Assert.All({"BMR7", "RQ4", "MOHAN", "MIXER", "RAVI", "QC9", "MIXING", "STIR", "add water"}, Sub(v) Assert.Contains(v, shown))
        f.Close()
    End Sub

    ''' <summary>
    ''' Grid searches the whole control tree of the open form of type T and returns the first
    ''' hierarchical flex grid named MSHFlexGrid1; First throws if no such grid is found.
    ''' </summary>
    Private Function Grid(Of T As Form)() As AxMSHFlexGrid
        Return OpenForm(Of T)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First()
    End Function

    <Fact>
    Public Sub BmrDetailOfAProductionStartTakesItsEquipmentIsReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into batchtabledetail2 (Sno, BatchTableName, Pno) values (1, 'SYRUP', 5)")
        ' This start has no BMRNo, so the form is checked only on product, protocol and batch.
        mfg.Execute("insert into ProdStart (Sno, Sdate, ProtocolName, Batchno, BatchSize) values (1, '2024-03-01', 'SYRUP', 'S1', 500)")
        mfg.Execute("insert into Eqmaster (Sno, Name) values (3, 'MIXER')")
        ' Only Remarks, Remarks1 and Remarks9 are filled, and they appear as the last three rows
        ' of the equipment grid.
        mfg.Execute("insert into BMREq (Sno, ProtocolName, Remarks, Remarks1, Remarks9) values (1, 'SYRUP', 'CLEAN FIRST', 'DRY', 'SEAL')")
        mfg.Execute("insert into BMREqdetail (Sno, Slno, Equipment) values (1, 1, 3)")
        mfg.Execute("insert into BMRSteps (Sno, Sname) values (4, 'MIXING')")
        mfg.Execute("insert into BMRProcedure (Sno, Sname) values (2, 'STIR')")
        mfg.Execute("insert into BMRProcedure (Sno, Sname) values (3, 'HEAT')")
        mfg.Execute("insert into BatchMfgrecord (Sno, ProtocolName, Stepno) values (1, 'SYRUP', 4)")
        mfg.Execute("insert into BatchMfgrecorddetail (Sno, Slno, [Procedure], Particulars, Qty) values (1, 1, 2, 'add water', 2)")
        mfg.Execute("insert into BatchMfgrecorddetail (Sno, Slno, [Procedure], Particulars, Qty) values (1, 2, 3, 'warm to 40', 1)")
        ' Two raw material requisitions of start 1: SUCROSE 20 and 8 of QC1 make one line, whole in its quantity, and
        ' CITRIC ACID 3.5 another, whose fraction stays.
        mfg.Execute("insert into Rqtabletype (Sno, Sname, [Type]) values (1, 'RAW', 'RAW MATERIAL')")
        mfg.Execute("insert into Rqtable (Sno, Stype, Prodno) values ('RQ1', 1, 1)")
        mfg.Execute("insert into Rqtable (Sno, Stype, Prodno) values ('RQ2', 1, 1)")
        ' Net weights add up the same way as quantities: 19 + 7.5 = 26.5 for SUCROSE against 3 for
        ' CITRIC ACID, and both are shown with two decimals.
        mfg.Execute("insert into Rqtabledetail (Sno, Pno1, ARno, Quantity, NetWght) values ('RQ1', 7, 'QC1', 20, 19)")
        mfg.Execute("insert into Rqtabledetail (Sno, Pno1, ARno, Quantity, NetWght) values ('RQ2', 7, 'QC1', 8, 7.5)")
        mfg.Execute("insert into Rqtabledetail (Sno, Pno1, ARno, Quantity, NetWght) values ('RQ2', 8, 'QC2', 3.5, 3)")
        mfg.Close()
        G_Con.Execute("insert into product (pno1, pname) values (7, 'SUCROSE')")
        G_Con.Execute("insert into product (pno1, pname) values (8, 'CITRIC ACID')")
        Call New Main().pmsShowFrmProdStartBMRdetail(G_Con)
        Dim f As Sk_FrmProdStartBMRdetail = OpenForm(Of Sk_FrmProdStartBMRdetail)()

        Assert.Equal("1", f.Text1.Text)
        ' The key press is queued to run once the application is idle, so it reaches the selection
        ' grid that the Enter on Text3 brings up, and Enter there takes its first row, start 1.
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(f.Text3, Keys.Enter)
        ' The chosen start fills product, start number, protocol and batch, and protocol SYRUP's
        ' equipment 3 fills the first row of dg1.
        Assert.Equal({"ASPIRIN", "1", "SYRUP", "S1", "MIXER"}, {f.Text3.Text, f.Text14.Text, f.Text6.Text, f.Text15.Text, CStr(f.dg1(1, 1).Value)})
        ' The protocol's remarks 1, 2 and 10 follow the equipment in their order.
        Dim remarks As Func(Of String()) = Function() Enumerable.Range(f.dg1.RowCount - 3, 3).Select(Function(r) CStr(f.dg1(1, r).Value)).ToArray()
        Assert.Equal({"CLEAN FIRST", "DRY", "SEAL"}, remarks())
        ' The manufacturing procedure: the step, then each procedure with its particulars and quantity.
        Assert.Equal({"MIXING", "STIR", "add water", "HEAT", "warm to 40"}, Enumerable.Range(0, f.dg3.RowCount).Select(Function(r) CStr(f.dg3(0, r).Value)).ToArray())
        Assert.Equal({"2", "1"}, {CStr(f.dg3(1, 2).Value), CStr(f.dg3(1, 4).Value)})
        ' The requisition tab: name, quantity, net weight, QC number and item number of each material.
        Dim req As Func(Of String()) = Function() {0, 1}.SelectMany(Function(r) {1, 2, 5, 6, 9}.Select(Function(c) CStr(f.dg2(c, r).Value))).ToArray()
        Dim materials As String() = {"SUCROSE", "28.00", "26.50", "QC1", "7", "CITRIC ACID", "3.50", "3.00", "QC2", "8"}
        Assert.Equal(materials, req())
        ' The operator is written straight into column 2 of the equipment row, which is the value
        ' later saved to ProdBMREqdetail.Operator.
        f.dg1(2, 1).Value = "RAVI"
        Type(f.Text7, "MOHAN") : Type(f.Text8, "GITA")
        f.Command2.PerformClick()
        Assert.Equal("2", f.Text1.Text)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ProdBMR where Sno = 1 and Prodno = 1 and Pno1 = 5 and Supervisor = 'MOHAN' and Workmanager = 'GITA'").Rows.Count)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ProdBMREqdetail where Sno = 1 and Slno = 1 and Equipment = 3 and Operator = 'RAVI'").Rows.Count)
        ' Four rows are stored under step 4 for the five rows of dg3.
        Assert.Equal(4, Rows(dir, "pmsM1.Accdb", "select * from ProdBMRMfgdetail where Sno = 1 and Stepno = 4").Rows.Count)
        ' The quantity of the 'add water' line is compared as the text '2'; the two procedure rows
        ' and that line make three.
        Assert.Equal(3, Rows(dir, "pmsM1.Accdb", "select * from ProdBMRMfgdetail where [Procedure] in (2, 3) or Particulars = 'add water' and Qty = '2'").Rows.Count)
        ' Saved matches each requisition line only with its summed quantity, net weight and QC
        ' number, so duplicates or unsummed lines would change the count of 2.
        Const Saved As String = "select * from ProdBMRReqdetail where Sno = 1 and (Slno = 1 and Pno1 = 7 and Qty = 28 and NetWt = 26.5 and Qcno = 'QC1' or Slno = 2 and Pno1 = 8 and Qty = 3.5 and Qcno = 'QC2')"
        Assert.Equal(2, Rows(dir, "pmsM1.Accdb", Saved).Rows.Count)

        ' Assigning the number directly, without a key press, is enough to read the record back.
        f.Text1.Text = "1"
        Assert.Equal({"ASPIRIN", "SYRUP", "MOHAN", "RAVI", "&Modify"}, {f.Text3.Text, f.Text6.Text, f.Text7.Text, CStr(f.dg1(2, 1).Value), f.Command2.Text})
        Assert.Equal({"CLEAN FIRST", "DRY", "SEAL"}, remarks())
        Assert.Equal(materials, req())
        ' Read back and saved again, the step and its procedure lines stay in place.
        Assert.Equal({"MIXING", "STIR", "add water", "HEAT", "warm to 40"}, Enumerable.Range(0, f.dg3.RowCount).Select(Function(r) CStr(f.dg3(0, r).Value)).ToArray())
        ' Answered No, the save writes nothing.
        f.dg1(2, 1).Value = "SITA" : Answer = "No" : f.Command2.PerformClick() : Answer = "Yes"
        ' The operator is still RAVI, so the refused save left the stored line untouched.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ProdBMREqdetail where Sno = 1 and Operator = 'RAVI'").Rows.Count)
        f.Command2.PerformClick()
        ' After a confirmed second save, the procedure and requisition rows keep their counts, so
        ' saving again neither duplicates nor drops them.
        Assert.Equal(3, Rows(dir, "pmsM1.Accdb", "select * from ProdBMRMfgdetail where Stepno = 4 and ([Procedure] in (2, 3) or Particulars = 'add water' and Qty = '2')").Rows.Count)
        Assert.Equal(2, Rows(dir, "pmsM1.Accdb", Saved).Rows.Count)
        f.Command1.PerformClick()
        ' A union all of the four tables counts every row left, so zero shows that the delete
        ' cleared the header and all three detail tables.
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from ProdBMR union all select Sno from ProdBMREqdetail union all select Sno from ProdBMRReqdetail union all select Sno from ProdBMRMfgdetail").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub BmrDetailPreviewShowsTheRecordWithItsLines()
        StartWithItsBatchRecord()
        Call New Main().pmsShowFrmProdStartBMRdetail(G_Con)
        Dim f As Sk_FrmProdStartBMRdetail = OpenForm(Of Sk_FrmProdStartBMRdetail)()
        f.Text1.Text = "1"

        Dim shown As String = Preview(f.Command4)
        Assert.Contains("ProdBMR.rpt", shown)
        Assert.All({"MOHAN", "ASPIRIN", "MIXER", "RAVI", "QC9", "MIXING", "STIR", "add water"}, Sub(v) Assert.Contains(v, shown))
        f.Close()
    End Sub

    <Fact>
    Public Sub ProtocolBmrStepsAreSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into batchtable (Sno, BatchTableName) values (1, 'SYRUP')")
        mfg.Execute("insert into BMRSteps (Sno, Sname) values (4, 'MIXING')")
        mfg.Close()
        Call New Main().FrmProtocolBMRdetail(G_Con)
        Dim f As Sk_FrmProtocolBMRdetail = OpenForm(Of Sk_FrmProtocolBMRdetail)()

        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "syrup") : Press(f.Text2, Keys.Enter)
        Type(f.Text3, "mixing") : Press(f.Text3, Keys.Enter)
        ' The typed prefixes are completed, "equ" to EQUIPMENTS and "new" to NEW PAGE, as the grid
        ' row shows.
        Type(f.Text4, "equ") : Press(f.Text4, Keys.Enter)
        Type(f.Text10, "new") : Press(f.Text10, Keys.Enter)
        ' Command5 adds the line to dg as step name, type, print position and step number 4.
        f.Command5.PerformClick()
        Assert.Equal({"MIXING", "EQUIPMENTS", "NEW PAGE", "4"}, Enumerable.Range(0, 4).Select(Function(c) CStr(f.dg(c, 0).Value)).ToArray())
        f.Option2.Checked = True
        f.Command2.PerformClick()
        Assert.Equal("2", f.Text1.Text)
        ' Option2 is stored as Rqtype 'R', and noofsteps counts the single grid line.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BMR where Sno = 1 and ProtocolName = 'SYRUP' and Rqtype = 'R' and noofsteps = 1").Rows.Count)
        ' The type and print position are stored as the letters 'E' and 'N' for EQUIPMENTS and NEW
        ' PAGE.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BMRdetail where Sno = 1 and Stepno = 4 and [Type] = 'E' and PrintPos = 'N'").Rows.Count)

        f.Text1.Text = "1"
        Assert.Equal({"SYRUP", "MIXING", "NEW PAGE", "&Modify"}, {f.Text2.Text, CStr(f.dg(0, 0).Value), CStr(f.dg(2, 0).Value), f.Command2.Text})
        Assert.True(f.Option2.Checked)
        ' Answered No, the save writes nothing.
        f.Option3.Checked = True : Answer = "No" : f.Command2.PerformClick() : Answer = "Yes"
        ' Rqtype is still 'R' after Option3 was chosen and the save refused.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BMR where Sno = 1 and Rqtype = 'R'").Rows.Count)
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from BMR union all select Sno from BMRdetail").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub BmrEquipmentOfAProtocolIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into batchtable (Sno, BatchTableName) values (1, 'SYRUP')")
        mfg.Execute("insert into Eqmaster (Sno, Name) values (3, 'MIXER')")
        mfg.Close()
        Call New Main().pmsShowFrmBMREqdetail(G_Con)
        Dim f As Sk_FrmBMREqdetail = OpenForm(Of Sk_FrmBMREqdetail)()

        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "syrup") : Press(f.Text2, Keys.Enter)
        ' Text3 gives the serial number of the line, and the equipment name is matched from
        ' "mixer".
        Type(f.Text3, "1") : Type(f.Text4, "mixer") : Press(f.Text4, Keys.Enter)
        f.Command5.PerformClick()
        ' The grid row holds the serial number, the equipment name and its Eqmaster number 3.
        Assert.Equal({"1", "MIXER", "3"}, Enumerable.Range(0, 3).Select(Function(c) CStr(f.dg(c, 0).Value)).ToArray())
        Type(f.Text5, "CLEAN FIRST") : Type(f.Text37, "DRY")
        f.Command2.PerformClick()
        Assert.Equal("2", f.Text1.Text)
        ' nitems counts the single grid line, and Text5 and Text37 are stored as Remarks and
        ' Remarks1.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BMREq where Sno = 1 and ProtocolName = 'SYRUP' and nitems = 1 and Remarks = 'CLEAN FIRST' and Remarks1 = 'DRY'").Rows.Count)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BMREqdetail where Sno = 1 and Slno = 1 and Equipment = 3").Rows.Count)

        f.Text1.Text = "1"
        Assert.Equal({"SYRUP", "CLEAN FIRST", "DRY", "MIXER", "&Modify"}, {f.Text2.Text, f.Text5.Text, f.Text37.Text, CStr(f.dg(1, 0).Value), f.Command2.Text})
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from BMREq union all select Sno from BMREqdetail").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub BmrManufacturingRecordOfAStepIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        ' The BMR row is what the picker offers, and choosing it puts SYRUP in Text2.
        mfg.Execute("insert into BMR (Sno, ProtocolName) values (1, 'SYRUP')")
        mfg.Execute("insert into BMRSteps (Sno, Sname) values (3, 'WEIGHING')")
        mfg.Execute("insert into BMRSteps (Sno, Sname) values (4, 'MIXING')")
        mfg.Execute("insert into BMRProcedure (Sno, Sname) values (2, 'STIR')")
        mfg.Close()
        Call New Main().pmsShowFrmBMRMFGRecord(G_Con)
        Dim f As Sk_FrmBMRMFGRecord = OpenForm(Of Sk_FrmBMRMFGRecord)()

        Assert.Equal("1", f.Text1.Text)
        ' The Enter on the picker is queued before F2 on Text2 opens it, and it chooses the first
        ' row.
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(f.Text2, Keys.F2)
        Assert.Equal("SYRUP", f.Text2.Text)
        ' Combo1 index 1 is expected to be MIXING (step 4) and Combo2 index 0 to be STIR
        ' (procedure 2), which is what the stored row is checked against.
        f.Combo1.SelectedIndex = 1 : f.Combo2.SelectedIndex = 0
        Type(f.Text4, "ADD WATER") : Type(f.Text5, "2")
        f.Command5.PerformClick()
        ' Command5 first moves the typed line into dg, then Command2 saves the record with that
        ' line.
        f.Command2.PerformClick()
        Assert.Equal("2", f.Text1.Text)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BatchMfgrecord where Sno = 1 and ProtocolName = 'SYRUP' and Stepno = 4").Rows.Count)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BatchMfgrecorddetail where Sno = 1 and Slno = 1 and [Procedure] = 2 and Particulars = 'ADD WATER' and Qty = 2").Rows.Count)

        f.Text1.Text = "1"
        Assert.Equal({"SYRUP", "MIXING", "STIR", "ADD WATER", "&Modify"}, {f.Text2.Text, f.Combo1.Text, CStr(f.dg(1, 0).Value), CStr(f.dg(2, 0).Value), f.Command2.Text})
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from BatchMfgrecord union all select Sno from BatchMfgrecorddetail").Rows.Count)

        ' The deleted number comes back blank, and a save stores only the line typed for it.
        Assert.Equal({"1", "", "-1", "0", "&Accept"}, {f.Text1.Text, f.Text2.Text, CStr(f.Combo1.SelectedIndex), CStr(f.dg.Rows.Count), f.Command2.Text})
        Type(f.Text2, "SYRUP") : f.Combo1.SelectedIndex = 0 : f.Combo2.SelectedIndex = 0
        Type(f.Text4, "ADD SALT") : Type(f.Text5, "1")
        f.Command5.PerformClick()
        f.Command2.PerformClick()
        Dim lines As DataTable = Rows(dir, "pmsM1.Accdb", "select Particulars from BatchMfgrecorddetail")
        ' Exactly one detail row remains, the new ADD SALT line, so no line of the deleted record
        ' was carried into the new one.
        Assert.Equal({"1", "ADD SALT"}, {CStr(lines.Rows.Count), CStr(lines.Rows(0)(0))})
        f.Close()
    End Sub

End Class
