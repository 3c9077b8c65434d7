Imports AxMSHierarchicalFlexGridLib
Imports PmsConversionNet4

' The manufacturing slips: intimation slip, requisition slip and return, and release order; each entered, saved,
' read back and deleted.
Public Class SlipScreenTests
    Inherits JobTest

    ''' <summary>
    ''' Finds the newest visible form of type T through OpenForm and searches all its nested
    ''' controls for MSHFlexGrid1. If that form is not open yet, OpenForm gives Nothing and the call
    ''' throws NullReferenceException, which Ui's idle handler catches so the queued step runs again
    ''' later.
    ''' </summary>
    Private Function Grid(Of T As Form)() As AxMSHFlexGrid
        Return OpenForm(Of T)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First()
    End Function

    <Fact>
    Public Sub IntimationSlipTakesAPurchasedBatchWhichOnceAnalysedIsReleasedIsReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname, groupname) values (5, 'ASPIRIN', 'CHEMICALS')")
        G_Con.Execute("insert into purchase (sno, sdate, invno, pcode) values ('P1', '2024-03-01', 'INV9', 0)")
        G_Con.Execute("insert into purchase (sno, sdate, invno, pcode) values ('P2', '2024-03-05', 'INV10', 0)")
        G_Con.Execute("insert into purchasedetail (sno, pno1, batchno, qtybilled) values ('P1', 5, 'B77', 40), ('P2', 5, 'B88', 60)")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into ISliptype (Sno, Sname, [Type], Startno, Prefix) values (1, 'RAW SLIP', 'RAW MATERIAL', 1, 'IS')")
        mfg.Execute("insert into Rordertype (Sno, Sname, [Type], Startno, Prefix) values (1, 'RAW RELEASE', 'RAW MATERIAL', 1, 'RO')")
        mfg.Execute("insert into SampleStage (Sno, Sname) values (1, 'INITIAL')")
        mfg.Execute("insert into ProdGroupType (Gno, Groupname, [Type]) values (1, 'CHEMICALS', 'R')")
        mfg.Execute("insert into ProdStart (Sno, Sdate, ProtocolName, Batchno) values (1, '2024-03-01', 'SYRUP', 'S1')")
        mfg.Execute("insert into batchtabledetail2 (Sno, BatchTableName, Pno) values (1, 'SYRUP', 5)")
        mfg.Close()
        ' Links after seeding, so the rows inserted into the main file can be read through the
        ' manufacturing connection, as StartTests checks for Update Link.
        LinkMainTables()
        Call New Main().pmsShowFrmISlip(G_Con)
        Dim f As SK_FrmISlip = OpenForm(Of SK_FrmISlip)()
        ' Calls Text5's protected OnValidating through reflection with a fresh CancelEventArgs.
        ' The result is True only when no handler set Cancel, meaning focus may leave the box.
        Dim leaves As Func(Of Boolean) = Function()
                                             Dim e As New System.ComponentModel.CancelEventArgs
                                             GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.Text5, {e})
                                             Return Not e.Cancel
                                         End Function

        ' Escape after the typed type name accepts it and fills the slip number.
        Type(f.Text20, "RAW SLIP") : Press(f.Text20, Keys.Escape)
        Assert.Equal("IS1", f.Text1.Text)
        Type(f.Text9, "INITIAL") : Press(f.Text9, Keys.Enter)
        ' The sample-for box can't be left holding a run that is not on its list, but can with a run picked from it.
        Type(f.Text5, "9")
        Assert.False(leaves())
        ' The box is cleared before the double-click. The Enter on the list grid is queued first,
        ' because the double-click opens the list modally and blocks until that step picks the
        ' first row.
        f.Text5.Text = ""
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        f.Text5.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.Text5, {EventArgs.Empty})
        Assert.Equal({"SYRUP", "1"}, {f.Text5.Text, f.Text22.Text})
        Assert.True(leaves())
        ' Enter on the product box opens its list in the same way, and the queued Enter picks
        ' ASPIRIN together with its purchase, batch and invoice.
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(f.Text6, Keys.Enter)
        Assert.Equal({"ASPIRIN", "5", "P1", "B77", "INV9"}, {f.Text6.Text, f.Text4.Text, f.Label24.Text, f.Label8.Text, f.Label28.Text})
        Type(f.Text10, "2") : Type(f.Text11, "ASSAY")
        f.Command2.PerformClick()
        ' Stage 1 is the SampleStage number of INITIAL. SampleQty 2 comes from Text10.
        Dim row As DataRow = Rows(dir, "pmsM1.Accdb", "select * from ISlip where Sno = 'IS1'").Rows(0)
        Assert.Equal({"5", "B77", "P1", "1", "2"}, {row("Pno1"), row("Batchno"), row("psno"), row("Stage"), row("SampleQty")}.Select(Function(x) CStr(x)).ToArray())

        ' The raw analysis takes the slip from its list; once accepted, the release order lists it.
        Call New Main().pmsShowpmsSkFrmRawProdAnalysis(G_Con)
        ' The analysis screen opens with its slip list. The queued Enter picks IS1, and Command2
        ' saves it with AR9 typed into Text4.
        Dim a As Sk_FrmRawProdAnalysis = OpenForm(Of Sk_FrmRawProdAnalysis)()
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(a.Text3, Keys.Enter)
        Type(a.Text4, "AR9") : a.Command2.PerformClick()
        a.Close()
        Call New Main().SK_FrmRorder(G_Con)
        Dim r As SK_FrmRorder = OpenForm(Of SK_FrmRorder)()
        ' Here the typed release type is accepted with Enter, where the slip screen used Escape.
        Type(r.Text20, "RAW RELEASE") : Press(r.Text20, Keys.Enter)
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(r.Text6, Keys.Enter)
        Assert.Equal({"IS1", "B77"}, {r.Text6.Text, r.Label8.Text})
        r.Close()

        ' Typing a saved number into Text1 loads that slip back, and the save button's caption
        ' turns to &Modify.
        f.Text1.Text = "IS1"
        Assert.Equal({"ASPIRIN", "INITIAL", "ASSAY", "&Modify"}, {f.Text6.Text, f.Text9.Text, f.Text11.Text, f.Command2.Text})
        Assert.True(leaves())
        Dim shown As String = Preview(f.Command4)
        Assert.True({"ISlip.rpt", "IS1", "B77", "RAW SLIP", "INITIAL", "ASPIRIN"}.All(Function(x) shown.Contains(x)), shown)
        ' Command1 deletes. Its confirmation is answered with the default Answer, Yes.
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from ISlip").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub RequisitionSlipKeepsItsLineCountIsReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        ' A stock row of 100 for batch B77 backs the line entered below.
        G_Con.Execute("insert into stock (pno1, batchno, quantity) values (5, 'B77', 100)")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into Rqtabletype (Sno, Sname, [Type], Startno, Prefix) values (1, 'RAW REQ', 'RAW', 1, 'RQ')")
        mfg.Execute("insert into ProdStart (Sno, Sdate, ProtocolName, Batchno) values (1, '2024-03-01', 'SYRUP', 'S1')")
        mfg.Close()
        LinkMainTables()
        Call New Main().pmsShowpmsSKFrmRqTable(G_Con)
        Dim f As SK_FrmRqTable = OpenForm(Of SK_FrmRqTable)()

        Type(f.Text21, "RAW REQ") : Press(f.Text21, Keys.Escape)
        Assert.Equal("RQ1", f.Text1.Text)
        f.MaskEdBox1.Text = "15/03/2024"
        ' Run number 1 picks the SYRUP production run, which the header later stores as Prodno 1.
        Type(f.Text6, "1") : Press(f.Text6, Keys.Enter)
        Type(f.Text4, "ASPIRIN") : Press(f.Text4, Keys.Escape)
        Type(f.Text20, "B77") : Type(f.Text5, "10") : Type(f.Text7, "BAG")
        ' Command5 adds the line. The header's nitems is already 1 right after it, before Accept.
        f.Command5.PerformClick()
        Assert.Equal("1", CStr(Rows(dir, "pmsM1.Accdb", "select nitems from RqTable where Sno = 'RQ1'").Rows(0)(0)))
        ' Answered No, Accept leaves the slip on its number.
        Answer = "No" : f.Command2.PerformClick() : Answer = "Yes"
        Assert.Equal("RQ1", f.Text1.Text)
        ' Answered Yes, Accept saves the slip and moves on to the next number, RQ2.
        f.Command2.PerformClick()
        Assert.Equal("RQ2", f.Text1.Text)
        f.Close()
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from RqTable where Sno = 'RQ1' and nitems = 1 and Prodno = 1").Rows.Count)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from RqTabledetail where Sno = 'RQ1' and Pno1 = 5 and Batchno = 'B77'").Rows.Count)

        Call New Main().pmsShowpmsSKFrmRqTable(G_Con)
        f = OpenForm(Of SK_FrmRqTable)()
        f.Text1.Text = "RQ1"
        ' Grid columns 0 and 1 of row 0 hold the product and batch read back from RqTabledetail.
        Assert.Equal({"ASPIRIN", "B77", "15/03/2024", "&Modify"}, {CStr(f.dg(0, 0).Value), CStr(f.dg(1, 0).Value), f.MaskEdBox1.Text, f.Command2.Text})
        Dim shown As String = Preview(f.Command4)
        Assert.True({"RqTable.rpt", "RQ1", "RAW REQ", "ASPIRIN", "B77"}.All(Function(x) shown.Contains(x)), shown)
        f.Command1.PerformClick()
        ' The union all makes one count cover both header and detail rows, so a leftover in either
        ' table fails the test.
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from RqTable where Sno = 'RQ1' union all select Sno from RqTabledetail").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub RequisitionReturnOfOneLineKeepsItsHeaderWhenClosedAndIsDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into RqReturntype (Sno, Sname, [Type], Startno, Prefix) values (1, 'RAW RETURN', 'RAW', 1, 'RR')")
        mfg.Execute("insert into ProdStart (Sno, Sdate, ProtocolName, Batchno) values (1, '2024-03-01', 'SYRUP', 'S1')")
        mfg.Close()
        LinkMainTables()
        Call New Main().pmsShowsSK_FrmRqReturn(G_Con)
        Dim f As SK_FrmRqReturn = OpenForm(Of SK_FrmRqReturn)()

        ' Two queued steps work the selection list that the double-click opens. The first types
        ' RAW into its grid, and the next, on a later idle moment, presses Enter.
        WhenIdle(Sub() Type(OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).First(), "RAW"),
                 Sub() Press(OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).First(), Keys.Enter))
        f.Text21.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.Text21, {EventArgs.Empty})
        Assert.Equal("RR1", f.Text1.Text)
        ' The run number, product and product number are set directly, so no key handler runs and
        ' no list opens for them.
        f.Text6.Text = "1"
        f.Text4.Text = "ASPIRIN" : f.Text11.Text = "5"
        Type(f.Text20, "B77") : Type(f.Text7, "3") : Type(f.Text5, "3")
        f.MaskEdBox1.Text = ""
        f.Command5.PerformClick()
        f.Command2.PerformClick()
        f.Close()
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from RqReturn where Sno = 'RR1' and nitems = 1 and Prodno = 1 and Sdate is null").Rows.Count)

        Call New Main().pmsShowsSK_FrmRqReturn(G_Con)
        f = OpenForm(Of SK_FrmRqReturn)()
        f.Text1.Text = "RR1"
        ' Saved without a date, it reads back with an empty date box, not the date the box showed.
        Assert.Equal({"ASPIRIN", "B77", "  /  /    ", "&Modify"}, {CStr(f.dg(1, 0).Value), CStr(f.dg(2, 0).Value), f.MaskEdBox1.Text, f.Command2.Text})
        ' A second line is stored beside the first, not over it.
        f.Text4.Text = "ASPIRIN" : f.Text11.Text = "5"
        ' B88 has no stock or purchase row in this test, yet the line is still stored.
        Type(f.Text20, "B88") : Type(f.Text7, "2") : Type(f.Text5, "2")
        f.Command5.PerformClick()
        Assert.Equal(2, Rows(dir, "pmsM1.Accdb", "select * from RqReturndetail where Sno = 'RR1'").Rows.Count)
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from RqReturn union all select Sno from RqReturndetail").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReleaseOrderReleasesAnIntimationSlipIsReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into Rordertype (Sno, Sname, [Type], Startno, Prefix) values (1, 'RAW RELEASE', 'RAW', 1, 'RO')")
        ' A tested slip, Tested -1, of type 1 linked to RAW SLIP. It is the one the release
        ' order's list offers.
        mfg.Execute("insert into ISlip (Sno, Sdate, [Type], Pno1, Batchno, SampleQty, Tested) values ('IS1', '2024-03-01', 1, 5, 'B77', 2, -1)")
        mfg.Execute("insert into ISliptype (Sno, Sname, [Type]) values (1, 'RAW SLIP', 'RAW')")
        mfg.Close()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        LinkMainTables()
        Call New Main().SK_FrmRorder(G_Con)
        Dim f As SK_FrmRorder = OpenForm(Of SK_FrmRorder)()

        ' Enter on the empty type opens the type list; the pick loads the order number and the tested slips.
        WhenIdle(Sub() Press(Grid(Of Sk_FrmSelectionJK)(), Keys.Enter))
        ' The Enter step is queued before this press, since the press opens the type list modally.
        Press(f.Text20, Keys.Enter)
        Assert.Equal("RO1", f.Text1.Text)
        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        Press(f.Text6, Keys.Enter)
        Assert.Equal("IS1", f.Text6.Text)
        Assert.Equal("B77", f.Label8.Text)
        Type(f.Text4, "IP") : Type(f.Text9, "2")
        ' An emptied date is refused with its own message and saves nothing; a typed one is saved and read back.
        f.MaskEdBox1.Text = "" : Answer = "No" : f.Command2.PerformClick() : Answer = "Yes"
        ' After the refusal, focus goes back to the date box.
        Assert.Same(f.MaskEdBox1, f.ActiveControl)
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from Rorder").Rows.Count)
        f.MaskEdBox1.Text = "15/03/2024"
        ' Accept's "Print Preview ???", answered Yes, shows the order just saved.
        Dim shown As String = Preview(f.Command2)
        Assert.True({"Rorder.rpt", "RO1", "RAW RELEASE", "IP", "B77", "ASPIRIN"}.All(Function(x) shown.Contains(x)), shown)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from Rorder where Sno = 'RO1' and ISlip = 'IS1' and RStandard = 'IP' and ReleaseQty = 2").Rows.Count)
        ' Saving the order also marks the slip as released, with Rorder set and Rorderno RO1.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ISlip where Sno = 'IS1' and Rorder <> 0 and Rorderno = 'RO1'").Rows.Count)

        f.Text1.Text = "RO1"
        Assert.Equal({"IS1", "IP", "15/03/2024", "&Modify"}, {f.Text6.Text, f.Text4.Text, f.MaskEdBox1.Text, f.Command2.Text})
        ' Command4's preview of the loaded order shows the same text as the preview Accept gave
        ' right after saving.
        Assert.Equal(shown, Preview(f.Command4))
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from Rorder").Rows.Count)
        f.Close()
    End Sub

End Class
