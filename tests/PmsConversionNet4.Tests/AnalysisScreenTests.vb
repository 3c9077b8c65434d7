Imports PmsConversionNet4

' The analyses of an intimation slip (pack, D.M. water, finished, raw material), the mfg stock ledger, the BMR step
' master, the product compositions and the slip's sample stages.
Public Class AnalysisScreenTests
    Inherits JobTest

    ''' <summary>
    ''' Searches the form's controls and all nested containers for the name. First throws when
    ''' nothing matches, so a renamed control fails the test at the lookup.
    ''' </summary>
    Private Function Box(f As Form, name As String) As Control
        Return f.Controls.Find(name, True).First()
    End Function

    ' One untested slip of each kind for product 5, batch B77, and one analysis for every kind.
    Private Function SlipsToTest() As String
        ' Products live in the main database through G_Con, while slips and analysis masters are
        ' written to the mfg database through a separate ADODB connection that is closed before
        ' any form opens.
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        ' Slip type 1 is a pack slip, type 2 a raw material slip, which both the water form and
        ' the raw form read, and type 3 a finished slip.
        mfg.Execute("insert into ISliptype (Sno, Sname, [Type]) values (1, 'PACK SLIP', 'PACK MATERIAL'), (2, 'WATER SLIP', 'RAW MATERIAL'), (3, 'FIN SLIP', 'FINISHED')")
        ' Every slip starts with Tested False, so each one is offered for analysis, and its flag
        ' can later show whether a save or a delete reached it.
        mfg.Execute("insert into ISlip (Sno, Sdate, [Type], Pno1, Batchno, SampleQty, Tested) values ('IS1', '2024-03-01', 1, 5, 'B77', 2, False), ('IS2', '2024-03-01', 2, 5, 'B77', 2, False), ('IS3', '2024-03-01', 3, 5, 'B77', 2, False)")
        ' PH is flagged for raw, pack and D.M. water at position 1. It is not flagged for finished
        ' goods, so it never appears on the finished list.
        mfg.Execute("insert into ProdAnalysismaster (Sno, Sname, ForRaw, ForPack, ForDMWater, ActivePack, ActiveWater, PackPos, WaterPos) values (1, 'PH', True, True, True, True, True, 1, 1)")
        mfg.Close()
        LinkMainTables()
        Return dir
    End Function

    ''' <summary>
    ''' The same steps run for the pack, water and finished forms: pick the slip, fill in results,
    ''' refuse on No, save, reload and delete. The job tuple carries the Main method name, the table
    ''' name and the slip that form should pick.
    ''' </summary>
    <Fact>
    Public Sub PackWaterAndFinishedAnalysesTakeTheirSlipFromTheListAreReadBackAndDeleted()
        Dim dir As String = SlipsToTest()
        G_Con.Execute("insert into Comp (Compno, Compname) values (1, 'PARACETAMOL'), (2, 'CAFFEINE')")
        ' Masters numbered out of grid order: TDS (Sno 3) is the second test of each list, and the finished list is its own.
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        ' ASSAY is for finished goods only, and TDS is for every kind at position 2. So the
        ' finished list reads ASSAY, TDS, while the pack and water lists read PH, TDS.
        mfg.Execute("insert into ProdAnalysismaster (Sno, Sname, ForFineshed, ForPack, ForDMWater, ActivePack, ActiveWater, PackPos, WaterPos) values (2, 'ASSAY', True, False, False, False, False, 0, 0), (3, 'TDS', True, True, True, True, True, 2, 2)")
        mfg.Close()
        For Each job In {Tuple.Create("pmsShowpmsSkFrmPackProdAnalysis", "PackProdAnalysis", "IS1"),
                         Tuple.Create("pmsShowpmsSkFrmWaterProdAnalysis", "WaterProdAnalysis", "IS2"),
                         Tuple.Create("FrmFinProdAnalysis", "FinProdAnalysis", "IS3")}
            ' CallByName invokes the named Main method with G_Con and Nothing as its two
            ' arguments, so one loop can open each of the three forms.
            CallByName(New Main(), job.Item1, CallType.Method, G_Con, Nothing)
            ' The form just opened is taken as the last visible open form whose Name ends with the
            ' job's table name.
            Dim f As Form = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Visible AndAlso x.Name.EndsWith(job.Item2))
            Dim dg As DataGridView = Box(f, "dg")
            WhenIdle(Sub() Press(OpenForm(Of SK_FrmMulticolSelectionJK)().Controls.Find("MSHFlexGrid1", True).First(), Keys.Enter))
            ' Enter in Text3 opens the multi-column slip list. The queued callback presses Enter
            ' there, taking the first slip offered, which must be the job's own slip with its
            ' product and batch.
            Press(Box(f, "Text3"), Keys.Enter)
            ' first is the analysis Sno of the grid's first row: 2 (ASSAY) for the finished form,
            ' 1 (PH) for the others. The detail check after the save uses it.
            Dim first As Integer = If(job.Item2 = "FinProdAnalysis", 2, 1)
            Assert.Equal({job.Item3, "ASPIRIN", "B77", If(first = 2, "ASSAY", "PH"), "TDS"}, {Box(f, "Text3").Text, Box(f, "Label6").Text, Box(f, "Label8").Text, CStr(dg(0, 0).Value), CStr(dg(0, 1).Value)})
            Type(Box(f, "Text2"), "PACK TEST") : Type(Box(f, "Text4"), "AR7") : Type(Box(f, "Text5"), "PASSES")
            Box(f, "MaskEdBox2").Text = "20/03/2024"
            dg(1, 0).Value = "6.8" : dg(1, 1).Value = "12"
            If job.Item2 <> "PackProdAnalysis" Then
                ' Only the water and finished forms take compositions. Command5 adds the typed
                ' composition to their grid.
                Type(Box(f, "Text11"), "PARACETAMOL") : Press(Box(f, "Text11"), Keys.Enter)
                Type(Box(f, "Text9"), "500MG") : Type(Box(f, "Text8"), "498MG") : Type(Box(f, "Text10"), "IP")
                CType(Box(f, "Command5"), Button).PerformClick()
                If job.Item2 = "FinProdAnalysis" Then
                    ' A second composition with its claim and ref left blank.
                    Type(Box(f, "Text11"), "CAFFEINE") : Press(Box(f, "Text11"), Keys.Enter)
                    Type(Box(f, "Text8"), "30MG")
                    CType(Box(f, "Command5"), Button).PerformClick()
                End If
            End If
            If job.Item2 <> "WaterProdAnalysis" Then
                ' Accept answered No writes nothing and leaves the screen as it was.
                Answer = "No" : CType(Box(f, "Command2"), Button).PerformClick() : Answer = "Yes"
                ' The union counts every header, detail, composition row and tested slip. Zero
                ' shows that refusing the prompt wrote nothing and left the slip untested.
                Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from " & job.Item2 & " union all select Sno from " & job.Item2 & "detail union all select Sno from FinProdCompositiondetail union all select Sno from ISlip where Tested <> 0").Rows.Count)
                Assert.Equal({"1", job.Item3, "AR7", "12"}, {Box(f, "Text1").Text, Box(f, "Text3").Text, Box(f, "Text4").Text, CStr(dg(1, 1).Value)})
            End If
            ' With Answer back at Yes, the same click saves.
            CType(Box(f, "Command2"), Button).PerformClick()
            ' Ardate is matched on its start, '2024-03-20%', so the day typed as 20/03/2024 is
            ' checked whatever time part is stored.
            Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from " & job.Item2 & " where Sno = 1 and Refno = '" & job.Item3 & "' and ARno = 'AR7' and Ardate like '2024-03-20%' and Result = 'PASSES'").Rows.Count)
            Assert.Equal(2, Rows(dir, "pmsM1.Accdb", "select * from " & job.Item2 & "detail where Sno = 1 and (Analysis = " & first & " and ItemPos = 1 and Result = '6.8' or Analysis = 3 and ItemPos = 2 and Result = '12')").Rows.Count)
            ' After the save, the serial box offers 2, and the picked slip is marked tested.
            Assert.Equal({"2", "1"}, {Box(f, "Text1").Text, CStr(Rows(dir, "pmsM1.Accdb", "select count(*) from ISlip where Sno = '" & job.Item3 & "' and Tested <> 0").Rows(0)(0))})
            If job.Item2 <> "PackProdAnalysis" Then Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from " & job.Item2.Replace("Analysis", "Compositiondetail") & " where Sno = 1 and Compno = 1 and claim = '500MG' and found = '498MG' and ref = 'IP'").Rows.Count)
            ' The blank claim and ref of the second composition are stored as empty strings, which
            ' the query matches with ''.
            If job.Item2 = "FinProdAnalysis" Then Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from FinProdCompositiondetail where Sno = 1 and Compno = 2 and claim = '' and found = '30MG' and ref = ''").Rows.Count)

            Box(f, "Text1").Text = "1"
            Assert.Equal({job.Item3, "PACK TEST", "AR7", "20/03/2024", "6.8", "TDS", "12", "&Modify"}, {Box(f, "Text3").Text, Box(f, "Text2").Text, Box(f, "Text4").Text, Box(f, "MaskEdBox2").Text, CStr(dg(1, 0).Value), CStr(dg(0, 1).Value), CStr(dg(1, 1).Value), Box(f, "Command2").Text})
            ' The composition name sits in column 1 of dg1 on the finished form and in column 0 on
            ' the water form.
            If job.Item2 <> "PackProdAnalysis" Then Assert.Equal("PARACETAMOL", CStr(CType(Box(f, "dg1"), DataGridView)(If(job.Item2 = "FinProdAnalysis", 1, 0), 0).Value))
            CType(Box(f, "Command1"), Button).PerformClick()
            ' Delete removes header, detail and compositions, and returns the slip to untested.
            Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from " & job.Item2 & " union all select Sno from " & job.Item2 & "detail union all select Sno from FinProdCompositiondetail union all select Sno from WaterProdCompositiondetail union all select Sno from ISlip where Tested <> 0").Rows.Count)
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' With the date box blank, accept must stop before writing anything.
    ''' </summary>
    <Fact>
    Public Sub WaterAnalysisRefusesAnEmptyDateAndSavesNothing()
        Dim dir As String = SlipsToTest()
        Call New Main().pmsShowpmsSkFrmWaterProdAnalysis(G_Con)
        Dim f As Sk_FrmWaterProdAnalysis = OpenForm(Of Sk_FrmWaterProdAnalysis)()
        WhenIdle(Sub() Press(OpenForm(Of SK_FrmMulticolSelectionJK)().Controls.Find("MSHFlexGrid1", True).First(), Keys.Enter))
        Press(f.Text3, Keys.Enter)
        Type(f.Text4, "AR7") : Type(f.Text5, "PASSES")
        f.MaskEdBox1.Text = ""
        f.Command2.PerformClick()
        ' Exactly one message is shown, and focus is sent back to the empty date box.
        Assert.Equal({"1", "MaskEdBox1"}, {CStr(Messages.Count), f.ActiveControl.Name})
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from WaterProdAnalysis union all select Sno from WaterProdAnalysisdetail").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub PackWaterAndFinishedAnalysesPreviewTheirRecordInTheReportViewer()
        SlipsToTest()
        G_Con.Execute("insert into Comp (Compno, Compname) values (1, 'PARACETAMOL')")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        For Each job In {Tuple.Create("pmsShowpmsSkFrmPackProdAnalysis", "PackProdAnalysis", "IS1"),
                         Tuple.Create("pmsShowpmsSkFrmWaterProdAnalysis", "WaterProdAnalysis", "IS2"),
                         Tuple.Create("FrmFinProdAnalysis", "FinProdAnalysis", "IS3")}
            ' The records to preview are inserted directly, so only loading serial 1 and the
            ' preview button are exercised.
            mfg.Execute("insert into " & job.Item2 & " (Sno, Refno, ARno) values (1, '" & job.Item3 & "', 'AR7')")
            mfg.Execute("insert into " & job.Item2 & "detail (Sno, ItemPos, Analysis, Result) values (1, 1, 1, '6.8')")
            If job.Item2 <> "PackProdAnalysis" Then mfg.Execute("insert into " & job.Item2.Replace("Analysis", "Compositiondetail") & " (Sno, Compno, claim) values (1, 1, '500MG')")
            CallByName(New Main(), job.Item1, CallType.Method, G_Con, Nothing)
            Dim f As Form = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Visible AndAlso x.Name.EndsWith(job.Item2))
            Box(f, "Text1").Text = "1"
            ' The report name and every loaded value, including product, batch and analysis name,
            ' must appear in what Preview returns.
            Dim shown As String = Preview(CType(Box(f, "Command4"), Button))
            Assert.Contains(job.Item2 & ".rpt", shown)
            Assert.All({job.Item3, "AR7", "ASPIRIN", "B77", "PH", "6.8"}, Sub(v) Assert.Contains(v, shown))
            ' Only the water and finished previews include the composition, matching the forms
            ' that store one.
            Assert.Equal(job.Item2 <> "PackProdAnalysis", shown.Contains("PARACETAMOL"))
            f.Close()
        Next
        mfg.Close()
    End Sub

    ''' <summary>
    ''' The raw form lists the analyses flagged for raw material, saves against a raw slip, and
    ''' refuses to delete while a release order holds that slip.
    ''' </summary>
    <Fact>
    Public Sub RawMaterialAnalysisListsTheRawTestsIsReadBackAndDeleted()
        Dim dir As String = SlipsToTest()
        Call New Main().pmsShowpmsSkFrmRawProdAnalysis(G_Con)
        Dim f As Sk_FrmRawProdAnalysis = OpenForm(Of Sk_FrmRawProdAnalysis)()
        Assert.Equal({"1", "PH"}, {f.Text1.Text, CStr(f.dg(0, 0).Value)})
        WhenIdle(Sub() Press(OpenForm(Of SK_FrmMulticolSelectionJK)().Controls.Find("MSHFlexGrid1", True).First(), Keys.Enter))
        ' The first slip offered here is IS2, the slip of type 2, 'RAW MATERIAL'.
        Press(f.Text3, Keys.Enter)
        Type(f.Text4, "AR9") : Type(f.Text2, "COMPLIES")
        f.DTPicker2.Value = New Date(2024, 3, 20)
        f.dg(1, 0).Value = "98.5"
        f.Command2.PerformClick()
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from RawProdAnalysis where Sno = 1 and Refno = 'IS2' and ARno = 'AR9' and Ardate like '2024-03-20%' and Result = 'COMPLIES'").Rows.Count)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from RawProdAnalysisdetail where Sno = 1 and ItemPos = 1 and Analysis = 1 and Result = '98.5'").Rows.Count)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ISlip where Sno = 'IS2' and Tested <> 0").Rows.Count)
        Assert.Equal("2", f.Text1.Text)

        f.Text1.Text = "1"
        Assert.Equal({"IS2", "AR9", "COMPLIES", "98.5", "20/03/2024", "&Modify"}, {f.Text3.Text, f.Text4.Text, f.Text2.Text, CStr(f.dg(1, 0).Value), f.DTPicker2.Value.ToString("dd/MM/yyyy"), f.Command2.Text})
        ' A release order that holds the slip refuses the delete.
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into Rorder (Sno, ISlip) values ('R1', 'IS2')")
        f.Command1.PerformClick()
        ' The count of 3 is one header, one detail and the still-tested slip, so the refused
        ' delete changed nothing.
        Assert.Equal(3, Rows(dir, "pmsM1.Accdb", "select Sno from RawProdAnalysis union all select Sno from RawProdAnalysisdetail union all select Sno from ISlip where Tested <> 0").Rows.Count)
        mfg.Execute("delete from Rorder")
        mfg.Close()
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from RawProdAnalysis union all select Sno from RawProdAnalysisdetail union all select Sno from ISlip where Tested <> 0").Rows.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' A stock line is entered into the grid and saved with its voucher. The delete is refused
    ''' while the line shows a converted quantity and goes through once that quantity is zero.
    ''' </summary>
    <Fact>
    Public Sub MfgStockTakesAnInLineIsReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname, groupname) values (5, 'ASPIRIN', 'CHEMICALS')")
        Dim mfg As New ADODB.Connection
        mfg.Open(PmsConMfg)
        mfg.Execute("insert into ProdGroupType (Gno, Groupname, [Type]) values (1, 'CHEMICALS', 'R')")
        mfg.Execute("insert into batchtable (Sno, BatchTableName) values (1, 'SYRUP')")
        mfg.Close()
        LinkMainTables()
        Call New Main().FrmMfgStock(G_Con)
        Dim f As Sk_FrmMfgStock = OpenForm(Of Sk_FrmMfgStock)()

        f.MaskEdBox1.Text = "15/03/2024"
        ' Typing "I" records the line as an IN movement, shown as "IN" in the grid and stored as
        ' 'I'.
        Type(f.Text8, "I") : Press(f.Text8, Keys.Enter)
        Type(f.Text5, "ASPIRIN") : Press(f.Text5, Keys.Enter)
        f.MaskEdBox2.Text = "15/03/2024"
        Type(f.Text2, "SYRUP") : Press(f.Text2, Keys.Enter)
        Type(f.Text9, "10") : Type(f.Text7, "B77") : Type(f.Text11, "2.5")
        f.Command4.PerformClick()
        ' The line amount is quantity times rate: 10 × 2.5 = 25, shown as "25.00" in grid column
        ' 8.
        Assert.Equal({"IN", "ASPIRIN", "25.00"}, {CStr(f.dg(0, 0).Value), CStr(f.dg(1, 0).Value), CStr(f.dg(8, 0).Value)})
        f.Command2.PerformClick()
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from MfgStock where Sno = 1 and Sdate like '2024-03-15%' and noofitem = 1").Rows.Count)
        ' The protocol is stored both by name and by its batchtable number, which is 1 for SYRUP.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from MfgStockdetail where Sno = 1 and Pno1 = 5 and [Type] = 'I' and [Date] like '2024-03-15%' and Protocol = 'SYRUP' and ProtocolSno = 1 and Qty = 10 and Batchno = 'B77' and Rate = 2.5 and Amount = 25").Rows.Count)

        ' Once its one line is converted, the voucher is not deleted.
        mfg.Open(PmsConMfg) : mfg.Execute("update MfgStockdetail set ConvQty = 4") : mfg.Close()
        f.Text1.Text = "1"
        Assert.Equal({"IN", "ASPIRIN", "SYRUP", "B77", "15/03/2024", "&Modify"}, {CStr(f.dg(0, 0).Value), CStr(f.dg(1, 0).Value), CStr(f.dg(3, 0).Value), CStr(f.dg(5, 0).Value), f.MaskEdBox1.Text, f.Command2.Text})
        f.Command1.PerformClick()
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from MfgStockdetail").Rows.Count)
        mfg.Open(PmsConMfg) : mfg.Execute("update MfgStockdetail set ConvQty = 0") : mfg.Close()
        ' Setting Text to the value it already holds raises no TextChanged. Clearing it first
        ' makes the voucher load again, and the reload picks up ConvQty now at 0.
        f.Text1.Text = "" : f.Text1.Text = "1"
        f.Command1.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select Sno from MfgStock union all select Sno from MfgStockdetail").Rows.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' A BMR step is refused on No, saved on Yes, picked back from its grid with Enter, and
    ''' deleted.
    ''' </summary>
    <Fact>
    Public Sub StepIsSavedPickedFromItsListAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowFrmStepmaster(G_Con)
        Dim f As SK_FrmStepmaster = OpenForm(Of SK_FrmStepmaster)()

        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "GRANULATION")
        Answer = "No" : f.Command2.PerformClick() : Answer = "Yes"
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from BMRSteps").Rows.Count)
        f.Command2.PerformClick()
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BMRSteps where Sno = 1 and Sname = 'GRANULATION'").Rows.Count)
        ' After the save, the name box is cleared, serial 2 is offered, and grid column 1 lists
        ' the saved name.
        Assert.Equal({"2", "", "GRANULATION"}, {f.Text1.Text, f.Text2.Text, CStr(f.dgF2(1, 0).Value)})

        f.dgF2.CurrentCell = f.dgF2(0, 0)
        Press(f.dgF2, Keys.Enter)
        Assert.Equal({"1", "GRANULATION", "&Modify"}, {f.Text1.Text, f.Text2.Text, f.Command2.Text})
        f.Command3.PerformClick()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from BMRSteps").Rows.Count)
        ' After the delete, both the table and the grid are empty.
        Assert.Equal(0, f.dgF2.Rows.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' A composition is stored the moment Enter is pressed in Text4; no accept button is involved.
    ''' Reopening shows it, and the Delete key on its grid row removes it.
    ''' </summary>
    <Fact>
    Public Sub ProductCompositionIsAddedShownOnReopeningAndRemoved()
        Dim dir As String = NewDatabases()
        G_Con.Execute("insert into product (pno1, pname) values (5, 'ASPIRIN')")
        G_Con.Execute("insert into Comp (Compno, Compname) values (1, 'PARACETAMOL')")
        LinkMainTables()
        Call New Main().ProdComposition(G_Con)
        Dim f As SK_frmProdComposition = OpenForm(Of SK_frmProdComposition)()

        Type(f.Text1, "5") : Press(f.Text1, Keys.Enter)
        Assert.Equal("ASPIRIN", f.Text2.Text)
        Type(f.Text4, "PARACETAMOL") : Press(f.Text4, Keys.Enter)
        Assert.Equal(1, Rows(dir, "PMS10.accdb", "select * from ProdCompdetail where Pno = 5 and Compno = 1").Rows.Count)
        Assert.Equal({"PARACETAMOL", ""}, {f.MSHFlexGrid1.get_TextMatrix(1, 0), f.Text4.Text})
        f.Close()

        Call New Main().ProdComposition(G_Con)
        f = OpenForm(Of SK_frmProdComposition)()
        Type(f.Text1, "5") : Press(f.Text1, Keys.Enter)
        ' Rows counts the header, so 2 means one composition line.
        Assert.Equal({"2", "PARACETAMOL"}, {CStr(f.MSHFlexGrid1.Rows), f.MSHFlexGrid1.get_TextMatrix(1, 0)})
        f.MSHFlexGrid1.Row = 1
        Press(f.MSHFlexGrid1, Keys.Delete)
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProdCompdetail").Rows.Count)
        ' After the delete, only the header row is left, and the removed name is put back into
        ' Text4.
        Assert.Equal({"1", "PARACETAMOL"}, {CStr(f.MSHFlexGrid1.Rows), f.Text4.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub IntimationSlipOpensTheSampleStagesWhichAreSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowFrmISlip(G_Con)
        Dim f As SK_FrmISlip = OpenForm(Of SK_FrmISlip)()
        Dim saved, shown, left As DataTable
        Dim caption As String = ""
        ' The stage form is driven from the queued callback after Command5 opens it. Its results
        ' are copied into locals because Cmdclose shuts it before Command5's click returns and the
        ' assertions below run.
        WhenIdle(Sub()
                     Dim s As Sk_FrmSample = OpenForm(Of Sk_FrmSample)()
                     Type(s.Txtsamplename, "INITIAL") : s.btnok.PerformClick()
                     Type(s.Txtsamplename, "FINAL") : s.btnok.PerformClick()
                     s.BtnAccept.PerformClick()
                     saved = Rows(dir, "pmsM1.Accdb", "select Sno, Sname from SampleStage order by Sname")
                     s.TxtSamNO.Text = "1"
                     shown = New DataTable : shown.Columns.Add("n")
                     For Each r As DataGridViewRow In s.dg.Rows
                         shown.Rows.Add(r.Cells(0).Value)
                     Next
                     caption = s.BtnAccept.Text
                     s.Cmddelete.PerformClick()
                     left = Rows(dir, "pmsM1.Accdb", "select * from SampleStage")
                     s.Cmdclose.PerformClick()
                 End Sub)
        f.Command5.PerformClick()
        ' Both stages are saved under stage number 1, ordered by name here, so FINAL comes before
        ' INITIAL.
        Assert.Equal({"1 FINAL", "1 INITIAL"}, saved.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & r(1).ToString).ToArray())
        ' The reloaded grid lists the stages in the order they were entered, INITIAL then FINAL.
        Assert.Equal({"INITIAL", "FINAL"}, shown.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        Assert.Equal("&Modify", caption)
        Assert.Equal(0, left.Rows.Count)
        f.Close()
    End Sub

End Class
