Imports PmsConversionNet4

' The K masters and entries (dosage, frequency, daily consumption, washing, planning, DM water, patient), the Comp
' masters (diagnosis, indication, contra-indication, side effect, chemical, drug group, dosage) and the e-commerce
' product screens: each opened from its Main launcher, a record entered, saved, read back and deleted.
Public Class KAndCompScreenTests
    Inherits JobTest

    ' Seeds rows in the manufacturing database.
    Private Sub Mfg(sql As String)
        ' Each call opens and closes its own connection on PmsConMfg, so seeding the manufacturing
        ' file never depends on G_Con.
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
        ' A fresh dosage form proposes number 1.
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "SYRUP") : Type(f.TxtPrintName, "SYR")
        f.Command1.PerformClick()
        Settle()
        ' The filter dosagename <> '' leaves out rows with an empty name. Only after Close does
        ' the test expect the whole table to be empty.
        Dim saved As DataTable = Rows(dir, "PMS10.accdb", "select dosageno, dosagename, dosageprintname from dosage where dosagename <> ''")
        Assert.Equal({"1", "SYRUP", "SYR"}, saved.Rows(0).ItemArray.Select(Function(x) CStr(x)).ToArray())
        Assert.Equal("2", f.Text1.Text)

        f.Text1.Text = "1"
        Assert.Equal("SYRUP", f.Text2.Text)
        ' The caption &Modify shows that number 1 was read as an existing record.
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
        ' Frequency is stored in pmsM1.Accdb, while dosage above is stored in PMS10.accdb.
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
        ' The seeded Washing rows fill Combo1, and their Sno is what each detail line stores as
        ' Washingfor.
        Mfg("insert into Washing (Sno, Washingname) values (1, 'BOTTLES'), (2, 'VESSELS')")
        Call New Main().pmsShowFrmmdailyconsuption(G_Con)
        Dim f As kfrmdailyconsuption = OpenForm(Of kfrmdailyconsuption)()
        Assert.Equal("1", f.Text1.Text)
        f.MaskEdBox1.Text = "05/03/2024"
        For Each line In {({"VESSELS", "12"}), ({"BOTTLES", "8"})}
            ' Setting both Text and SelectedIndex makes the picked item match the name; Enter on
            ' the quantity then adds the line.
            f.Combo1.Text = line(0) : f.Combo1.SelectedIndex = f.Combo1.FindStringExact(line(0))
            Type(f.Text2, line(1))
            Press(f.Text2, Keys.Enter)
        Next
        ' 12 + 8 gives a total of 20 in Text3.
        Assert.Equal("20", f.Text3.Text)
        f.Command1.PerformClick()
        Settle()
        Assert.Equal("20", CStr(Rows(dir, "pmsM1.Accdb", "select total from DailyConsuptiondmwater where sno = 1").Rows(0)(0)))
        ' VESSELS 12 is stored as 2:12 and BOTTLES 8 as 1:8; ordering by Washingfor puts 1 first.
        Assert.Equal({"1:8", "2:12"}, Rows(dir, "pmsM1.Accdb", "select Washingfor || ':' || Quantity from DailyConsuptiondmwaterdetail where sno = 1 order by Washingfor").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())

        f.Text1.Text = "1"
        ' Read back, the total shows two decimals (20.00) against the 20 shown before the save.
        Assert.Equal("20.00", f.Text3.Text)
        Assert.Equal("05/03/2024", f.MaskEdBox1.Text)
        ' The grid holds the two saved lines.
        Assert.Equal(2, f.dg.Rows.Count)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from DailyConsuptiondmwater").Rows.Count + Rows(dir, "pmsM1.Accdb", "select * from DailyConsuptiondmwaterdetail").Rows.Count)

        ' The module's Insert-key routine drops the form's pending entry and offers the number after the highest left.
        Mfg("insert into DailyConsuptiondmwater (sno) values (4), (7)")
        ' Rows 4 and 7 are seeded and 7 is made the pending number. The routine then removes row 7
        ' and proposes 5, one past the highest row left (4).
        f.K_RejNo = 7
        K_Increament_DailyConsuptiondmwater_Insert(f, Keys.Insert)
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from DailyConsuptiondmwater where sno = 7").Rows.Count)
        Assert.Equal("5", f.Text1.Text)

        ' With no washing in the list the names are typed, so the lines have no code: each is saved, once, under 0.
        Mfg("delete from Washing")
        ' With Washing empty, the refill gives Combo1 no items, so the names below are only typed
        ' text.
        K_AddCombo_DailyConsuptiondmwater(f)
        For Each line In {({"SOAP", "5"}), ({"BRUSH", "3"})}
            f.Combo1.Text = line(0)
            Type(f.Text2, line(1))
            Press(f.Text2, Keys.Enter)
        Next
        f.Command1.PerformClick()
        Settle()
        ' Ordering by Quantity gives 0:3 then 0:5: both lines are under Washingfor 0, and neither
        ' is stored twice.
        Assert.Equal({"0:3", "0:5"}, Rows(dir, "pmsM1.Accdb", "select Washingfor || ':' || Quantity from DailyConsuptiondmwaterdetail where sno = 5 order by Quantity").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' The DAO paging routine pages the entries of the manufacturing file: from 5 PageUp gives 4.
        Assert.Equal(4, CInt(K_PageUp_PageDownDailyConsuptiondmwater("DailyConsuptiondmwater", "sno", 5, Keys.PageUp)))
        f.Close()
    End Sub

    <Fact>
    Public Sub DailyConsumptionLineTakenBackFromTheGridLeavesTheTotalOfTheOthers()
        Dim dir As String = NewDatabases()
        Mfg("insert into Washing (Sno, Washingname) values (1, 'BOTTLES'), (2, 'VESSELS')")
        Call New Main().pmsShowFrmmdailyconsuption(G_Con)
        Dim f As kfrmdailyconsuption = OpenForm(Of kfrmdailyconsuption)()
        f.MaskEdBox1.Text = "05/03/2024"
        For Each line In {({"VESSELS", "12"}), ({"BOTTLES", "8"})}
            f.Combo1.Text = line(0) : f.Combo1.SelectedIndex = f.Combo1.FindStringExact(line(0))
            Type(f.Text2, line(1))
            Press(f.Text2, Keys.Enter)
        Next
        ' Row index 1 is BOTTLES 8, the second line entered. Double-clicking it moves the line
        ' into the entry boxes and out of the total, which leaves 12.
        f.dg.CurrentCell = f.dg(0, 1)
        DoubleClick(f.dg)
        Assert.Equal({"BOTTLES", "8"}, {f.Combo1.Text, f.Text2.Text})
        Assert.Equal("12", f.Text3.Text)
        f.Command1.PerformClick()
        Settle()
        ' Only the VESSELS line is saved; the line taken back into the boxes is not written.
        Assert.Equal("12", CStr(Rows(dir, "pmsM1.Accdb", "select total from DailyConsuptiondmwater where sno = 1").Rows(0)(0)))
        Assert.Equal({"2:12"}, Rows(dir, "pmsM1.Accdb", "select Washingfor || ':' || Quantity from DailyConsuptiondmwaterdetail where sno = 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())

        ' A date field takes no blank date (the trigger refuses it as Access does): a Modify with the date box emptied
        ' writes no header, keeps the saved lines, tells the user and leaves the entry on the screen.
        Mfg("create trigger DateOfUseIsADate before update on DailyConsuptiondmwater when trim(new.dateofuse, ' /') = '' begin select raise(abort, 'Data type mismatch in criteria expression.'); end")
        f.Text1.Text = "1"
        f.MaskEdBox1.Text = ""
        f.Combo1.Text = "BOTTLES" : f.Combo1.SelectedIndex = f.Combo1.FindStringExact("BOTTLES")
        Type(f.Text2, "8")
        Press(f.Text2, Keys.Enter)
        f.Command1.PerformClick()
        Settle()
        ' Only the start of the last message, "OK ", is checked.
        Assert.StartsWith("OK ", Messages.Last())
        Assert.Equal({"2:12"}, Rows(dir, "pmsM1.Accdb", "select Washingfor || ':' || Quantity from DailyConsuptiondmwaterdetail where sno = 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' The grid keeps two lines, the read-back 2:12 and the newly added BOTTLES 8, because the
        ' failed Modify leaves the entry on the screen.
        Assert.Equal(2, f.dg.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub WashingIsSavedAndPickedBackFromTheF2List()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowFrmkfrmwasting(G_Con)
        Dim f As kfrmwasting = OpenForm(Of kfrmwasting)()
        For Each name In {"BOTTLES", "VESSELS"}
            Type(f.Text2, name)
            f.Command1.PerformClick()
            Settle()
        Next
        ' The two names saved in turn get numbers 1 and 2, and Text1 then proposes 3.
        Assert.Equal({"1:BOTTLES", "2:VESSELS"}, Rows(dir, "pmsM1.Accdb", "select Sno || ':' || Washingname from Washing order by Sno").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal("3", f.Text1.Text)

        Press(f.Text1, Keys.F2)
        Assert.True(f.dg.Visible)
        ' Enter on the grid row at index 1 reads back number 1, BOTTLES, and Delete then removes
        ' it.
        f.dg.CurrentCell = f.dg(0, 1)
        Press(f.dg, Keys.Enter)
        Assert.Equal("1", f.Text1.Text)
        Assert.Equal("BOTTLES", f.Text2.Text)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal({"VESSELS"}, Rows(dir, "pmsM1.Accdb", "select Washingname from Washing").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub PlanTakesTheProtocolsBatchSizeAndIsSavedPickedFromTheListAndDeleted()
        Dim dir As String = NewDatabases()
        ' The two protocols carry batch sizes of 100 and 5000; choosing one copies its size into
        ' Text2.
        Mfg("insert into batchtable (Sno, BatchTableName, BatchSizeUnit) values (1, 'SYRUP 100L', 100), (2, 'TABLET 5000', 5000)")
        Call New Main().pmsShowpmskfrmplanning(G_Con)
        Dim f As kfrmplanning = OpenForm(Of kfrmplanning)()
        Assert.Equal("1", f.Text1.Text)
        ' Dates are entered day first, so 04/03/2024 is stored as 2024-03-04, as the date() checks
        ' below show.
        f.MaskEdBox1.Text = "04/03/2024" : f.MaskEdBox2.Text = "11/03/2024"
        f.Combo1.SelectedIndex = f.Combo1.FindStringExact("TABLET 5000")
        Press(f.Combo1, Keys.Enter)
        Assert.Equal("5000", f.Text2.Text)
        f.Check1.Checked = True
        f.Command1.PerformClick()
        Settle()
        ' completed <> 0 turns the stored check value into 1 or 0, whatever value the file uses
        ' for true.
        Dim saved As DataRow = Rows(dir, "pmsM1.Accdb", "select ProtocolName, BatchSize, completed <> 0, date(Sdate), date(pdate) from prplanning where Sno = 1").Rows(0)
        Assert.Equal({"TABLET 5000", "5000", "1", "2024-03-04", "2024-03-11"}, saved.ItemArray.Select(Function(x) CStr(x)).ToArray())

        ' Text1 is emptied before F2, so the number can come only from the list pick.
        f.Text1.Text = ""
        Press(f.Text1, Keys.F2)
        Press(f.dg, Keys.Enter)
        Assert.Equal("1", f.Text1.Text)
        Assert.Equal("TABLET 5000", f.Combo1.Text)
        Assert.Equal("11/03/2024", f.MaskEdBox2.Text)
        Assert.True(f.Check1.Checked)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from prplanning").Rows.Count)
        ' After the delete the table is empty, so Text1 proposes 1 again.
        Assert.Equal("1", f.Text1.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub DailyDmWaterIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().kfrmdailymgfwater(G_Con)
        Dim f As kfrmdailymgfwater = OpenForm(Of kfrmdailymgfwater)()
        Assert.Equal("1", f.Text1.Text)
        f.MaskEdBox1.Text = "06/03/2024"
        Type(f.Text2, "500") : Type(f.Text3, "DM06")
        f.Command1.PerformClick()
        Settle()
        Dim saved As DataRow = Rows(dir, "pmsM1.Accdb", "select date(dateofmfg), quantityproduced, Batchno from Dailymfgdmwater where Sno = 1").Rows(0)
        Assert.Equal({"2024-03-06", "500", "DM06"}, saved.ItemArray.Select(Function(x) CStr(x)).ToArray())

        f.Text1.Text = ""
        ' The number is typed as keystrokes here, not assigned, and that alone reads the record
        ' back.
        Type(f.Text1, "1")
        Assert.Equal("06/03/2024", f.MaskEdBox1.Text)
        Assert.Equal("500", f.Text2.Text)
        Assert.Equal("DM06", f.Text3.Text)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from Dailymfgdmwater").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DmWaterAnalysisIsSavedWithItsLinesStampsTheMfgRowAndIsReadBackModifiedAndDeleted()
        Dim dir As String = NewDatabases()
        ' Mfg entry 3 has no test report, so Combo1 offers it. The two parameters seeded with
        ' forother -1 become the grid's lines.
        Mfg("insert into Dailymfgdmwater (Sno, Batchno, quantityproduced) values (3, 'DM03', 400)")
        Mfg("insert into ProdAnalysismaster (Sno, Sname, forother) values (4, 'PH', -1)")
        Mfg("insert into ProdAnalysismaster (Sno, Sname, forother) values (6, 'CONDUCTIVITY', -1)")
        Call New Main().pmsShowpmskfrmwateranalysis(G_Con)
        Dim f As kfrmwateranalysis = OpenForm(Of kfrmwateranalysis)()
        ' The value typed in a line's VALUE cell, as the grid takes it.
        Dim cell = Sub(row As Integer, text As String)
                       f.dg.CurrentCell = f.dg(2, row)
                       f.dg.BeginEdit(True)
                       f.dg.EditingControl.Text = ""
                       Type(f.dg.EditingControl, text)
                       f.dg.EndEdit()
                   End Sub
        Assert.Equal("1", f.Text1.Text)
        Assert.Equal("3", f.Combo1.Text)
        Assert.Equal({"PH", "CONDUCTIVITY"}, f.dg.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
        f.MaskEdBox1.Text = "07/03/2024" : f.MaskEdBox2.Text = "08/03/2024"
        Type(f.Text2, "DM03") : Type(f.Text3, "AR7") : Type(f.Text5, "12") : Type(f.Text6, "10") : Type(f.Text10, "ABSENT")
        cell(0, "7.1") : cell(1, "2.5")
        f.Command1.PerformClick()
        Settle()
        Dim saved As DataRow = Rows(dir, "pmsM1.Accdb", "select dmmfgsno, date(dateofreceipt), Batchno, analyticalreportno, date(dateofreport), totalarabicSpc, salmonella from DmWaterAnalysis where Sno = 1").Rows(0)
        Assert.Equal({"3", "2024-03-07", "DM03", "AR7", "2024-03-08", "12", "ABSENT"}, saved.ItemArray.Select(Function(x) CStr(x)).ToArray())
        ' Saving copies the report number AR7 onto Dailymfgdmwater row 3 as testreportno.
        Assert.Equal("AR7", CStr(Rows(dir, "pmsM1.Accdb", "select testreportno from Dailymfgdmwater where Sno = 3").Rows(0)(0)))
        ' The last untested entry is analysed: the Mfg No list and its box are empty.
        Assert.Equal("", f.Combo1.Text)
        ' lines flattens each detail row to "Sno Protocol value porder". Protocol holds the
        ' parameter's Sno (4, 6), and porder numbers the grid lines from 1.
        Dim lines = Function() Rows(dir, "pmsM1.Accdb", "select Sno, Protocol, protocolvalue, porder from DmWaterAnalysisdetail order by porder").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
        Assert.Equal({"1 4 7.1 1", "1 6 2.5 2"}, lines())

        f.Text1.Text = "1"
        Assert.Equal("AR7", f.Text3.Text)
        Assert.Equal("ABSENT", f.Text10.Text)
        Assert.Equal("08/03/2024", f.MaskEdBox2.Text)
        Assert.Equal("2.5", CStr(f.dg(2, 1).Value))

        ' Picked from the F2 list on a new number: the results go to the result boxes, the specification stays.
        f.Text1.Text = "2"
        Press(f.Text1, Keys.F2)
        Press(f.dgf2, Keys.Enter)
        Assert.Equal("12", f.Text5.Text)
        Assert.Equal("10", f.Text6.Text)
        Type(f.Text6, "5") : cell(0, "6.9")
        f.Command1.PerformClick()
        Settle()
        Assert.Equal({"12", "105"}, Rows(dir, "pmsM1.Accdb", "select totalarabicSpc, totalarabicres from DmWaterAnalysis where Sno = 1").Rows(0).ItemArray.Select(Function(x) CStr(x)).ToArray())
        Assert.Equal({"1 4 6.9 1", "1 6 2.5 2"}, lines())

        ' A number field takes no blank text (the trigger refuses it as Access does): a Modify with the Mfg No box emptied
        ' writes no record, keeps its lines and tells the user.
        Mfg("create trigger MfgNoIsANumber before update on DmWaterAnalysis when new.dmmfgsno = '' begin select raise(abort, 'Data type mismatch in criteria expression.'); end")
        f.Text1.Text = "1"
        f.Combo1.Text = ""
        cell(1, "3.5")
        ' Messages is cleared so that Last can only be the reply to this Modify.
        Messages.Clear()
        f.Command1.PerformClick()
        Settle()
        Assert.StartsWith("OK ", Messages.Last())
        Assert.Equal({"1 4 6.9 1", "1 6 2.5 2"}, lines())
        Assert.Equal("1", f.Text1.Text)

        f.Text1.Text = "1"
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from DmWaterAnalysis").Rows.Count)
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from DmWaterAnalysisdetail").Rows.Count)

        ' A pending number (K_RejNo) not saved is dropped when another number is read. The Insert routine proposes the
        ' number after the highest, and once that is saved it is no longer pending.
        Mfg("insert into DmWaterAnalysis (Sno) values (4), (5)")
        ' Rows 4 and 5 are seeded and 5 is made pending; reading 4 drops row 5, and Insert then
        ' offers 5 again because 4 is the highest row left.
        f.K_RejNo = 5
        f.Text1.Text = "4"
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from DmWaterAnalysis where Sno = 5").Rows.Count)
        K_Increament_DmWaterAnalysis_Insert(f, Keys.Insert)
        Assert.Equal("5", f.Text1.Text)
        f.MaskEdBox2.Text = "08/03/2024"
        f.Command1.PerformClick()
        Settle()
        ' After the save, row 5 exists again.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from DmWaterAnalysis where Sno = 5").Rows.Count)
        f.Close()
    End Sub

    ' The Comp masters over an ADODB command on the main database: the number typed in reads the entry back.
    <Fact>
    Public Sub CompMastersSaveReadBackByNumberAndDelete()
        ' Each tuple holds the launcher, the table and its name column. NewDatabases runs on every
        ' pass, so numbering starts from 1 for each screen.
        For Each c In {(New Action(Sub() Call New Main().pmsShowCompDiagnosisMaster(G_Con)), "CompDiagnosis", "Diagnosisname"),
                       (New Action(Sub() Call New Main().pmsShowFrmCompIndication(G_Con)), "CompIndication", "Sname"),
                       (New Action(Sub() Call New Main().pmsShowFrmCompContraInd(G_Con)), "CompContraInd", "Sname"),
                       (New Action(Sub() Call New Main().pmsShowFrmCompSideEffect(G_Con)), "CompSideeffect", "Sname")}
            Dim dir As String = NewDatabases()
            c.Item1.Invoke()
            ' Opening the screen as a plain Form held in an Object variable lets one loop body
            ' drive four form classes through late binding on their shared control names.
            Dim f As Object = OpenForm(Of Form)()
            Assert.Equal("1", f.Text1.Text)
            Type(f.Text2, "FEVER")
            f.Command2.PerformClick()
            Settle()
            Assert.Equal("FEVER", CStr(Rows(dir, "PMS10.accdb", "select " & c.Item3 & " from " & c.Item2 & " where Sno = 1").Rows(0)(0)))
            Assert.Equal("2", f.Text1.Text)

            f.Text1.Text = "1"
            Assert.Equal("FEVER", f.Text2.Text)
            Assert.Equal("&Modify", f.Command2.Text)
            f.Command3.PerformClick()
            Settle()
            ' Rows with a blank name are left out while the form is open; the count over the whole
            ' table is checked only after Close and Settle.
            Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from " & c.Item2 & " where " & c.Item3 & " <> ''").Rows.Count)
            f.Close()
            Settle()
            Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from " & c.Item2).Rows.Count)
        Next
    End Sub

    ' The Comp masters over OleDb, and the patient master on the manufacturing database: an entry is picked back from the grid.
    <Fact>
    Public Sub CompAndPatientMastersSaveAndArePickedBackFromTheGrid()
        ' This tuple also names the file, because the patient master is stored in pmsM1.Accdb and
        ' the others in PMS10.accdb.
        For Each c In {(New Action(Sub() Call New Main().pmsShowFrmCompChemical(G_Con)), "PMS10.accdb", "CompChemical", "Chemicalname"),
                       (New Action(Sub() Call New Main().pmsShowFrmCompDrugGroup(G_Con)), "PMS10.accdb", "CompDrugGroup", "Sname"),
                       (New Action(Sub() Call New Main().pmsShowFrmCompDosage(G_Con)), "PMS10.accdb", "CompDosage", "Sname"),
                       (New Action(Sub() Call New Main().pmsShowkfrmpatient(G_Con)), "pmsM1.Accdb", "Patient", "Sname")}
            Dim dir As String = NewDatabases()
            c.Item1.Invoke()
            Dim f As Object = OpenForm(Of Form)()
            For Each name In {"ASPIRIN", "PARACETAMOL"}
                ' The names are typed in lower case and expected back in upper case.
                Type(f.Text2, name.ToLower())
                f.Command2.PerformClick()
                Settle()
            Next
            Assert.Equal({"1:ASPIRIN", "2:PARACETAMOL"}, Rows(dir, c.Item2, "select Sno || ':' || " & c.Item4 & " from " & c.Item3 & " where " & c.Item4 & " <> '' order by Sno").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            Assert.Equal("3", f.Text1.Text)

            Dim g As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid = f.MSHFlexGrid3
            ' MSHFlexGrid3 shows the name in column 1 and a header in row 0, so the search starts
            ' at row 1.
            g.Row = Enumerable.Range(1, g.Rows - 1).First(Function(i) g.get_TextMatrix(i, 1) = "ASPIRIN")
            DoubleClick(g)
            Assert.Equal("1", f.Text1.Text)
            Assert.Equal("ASPIRIN", f.Text2.Text)
            f.Command3.PerformClick()
            Settle()
            f.Close()
            Settle()
            ' Only PARACETAMOL is left, and no blank row remains once the form is closed.
            Assert.Equal({"PARACETAMOL"}, Rows(dir, c.Item2, "select " & c.Item4 & " from " & c.Item3).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub ECommerceMasterEntriesOfEachGroupAreSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().EComProductMasterShow(G_Con)
        Dim f As ColorProductMaster = OpenForm(Of ColorProductMaster)()
        Assert.Equal("1", f.txtsno.Text)
        Type(f.TxtColorName, "RED")
        f.BtnAccept.PerformClick()
        ' RED was saved in the Color group; checking RdShortable makes WEDDING a Shortable entry,
        ' and the two take numbers 1 and 2 from one sequence.
        f.RdShortable.Checked = True
        Type(f.TxtColorName, "WEDDING")
        f.BtnAccept.PerformClick()
        Settle()
        Assert.Equal({"1:RED:Color", "2:WEDDING:Shortable"}, Rows(dir, "PMS10.accdb", "select Sno || ':' || MText || ':' || [Group] from EProductMaster where MText <> '' order by Sno").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())

        ' The Up key steps back to the entry saved last.
        Press(f.txtsno, Keys.Up)
        Assert.Equal("2", f.txtsno.Text)
        f.txtsno.Text = "2"
        Assert.Equal("WEDDING", f.TxtColorName.Text)
        Assert.Equal("&Modify", f.BtnAccept.Text)
        f.BtnDelete.PerformClick()
        Settle()
        ' With the colour group checked again, number 1 reads back as RED.
        f.RdColorName.Checked = True
        f.txtsno.Text = "1"
        Assert.Equal("RED", f.TxtColorName.Text)
        ' Number 1 is the colour's, so as a Suitable For entry it can't be added: the failed insert is shown and the
        ' number is kept.
        f.RdShortable.Checked = True
        ' The caption becomes &Accept, so the form treats number 1 as a new entry in this group.
        Assert.Equal("&Accept", f.BtnAccept.Text)
        Type(f.TxtColorName, "PARTY")
        Messages.Clear()
        f.BtnAccept.PerformClick()
        Settle()
        ' The number stays 1 and exactly one message is shown, the one for the failed insert.
        Assert.Equal("1", f.txtsno.Text)
        Assert.Equal(1, Messages.Count)
        f.Close()
        ' Only RED is left: WEDDING was deleted and PARTY was never written.
        Assert.Equal({"RED"}, Rows(dir, "PMS10.accdb", "select MText from EProductMaster").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub ECommerceProductTakesAColourFromItsPickerAndIsSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        ' Product 5 lets prdid show SAREE, and the two colours give the picker a choice.
        G_Con.Execute("insert into product (pno1, pname) values (5, 'SAREE')")
        G_Con.Execute("insert into EProductMaster (Sno, MText, [Group]) values (1, 'RED', 'Color'), (2, 'BLUE', 'Color')")
        Call New Main().EComProductEntryShow(G_Con)
        Dim f As ECommerceProduct = OpenForm(Of ECommerceProduct)()
        Type(f.prdid, "5")
        Assert.Equal("SAREE", f.LblMainProductShow.Text)
        Type(f.txtnewArivalsName, "SUMMER") : Type(f.txtsubgroupname, "SILK") : Type(f.txtworktag, "HANDLOOM")
        ' pick looks up the selection window's grid anew each time a queued action runs.
        Dim pick As Func(Of Control) = Function() OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).First()
        ' Typing bl narrows the list to BLUE, whose Sno 2 is then stored as ColorId.
        WhenIdle(Sub() Type(pick(), "bl"), Sub() Press(pick(), Keys.Enter))
        Press(f.txtcolor, Keys.Enter)
        Assert.Equal("BLUE", f.txtcolor.Text)
        f.BtnAccept.PerformClick()
        Settle()
        Dim saved As DataRow = Rows(dir, "PMS10.accdb", "select New_Arivals, Sub_Name, Work_Tag, ColorId from EProduct where Sno = 5").Rows(0)
        Assert.Equal({"SUMMER", "SILK", "HANDLOOM", "2"}, saved.ItemArray.Select(Function(x) CStr(x)).ToArray())
        ' After the save, prdid is cleared for the next entry.
        Assert.Equal("", f.prdid.Text)

        Type(f.prdid, "5")
        Assert.Equal("SILK", f.txtsubgroupname.Text)
        Assert.Equal("BLUE", f.txtcolor.Text)
        Assert.Equal("&Modify", f.BtnAccept.Text)
        f.BtnDelete.PerformClick()
        Settle()
        ' Rows with an empty Sub_Name are left out of the count.
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from EProduct where Sub_Name <> ''").Rows.Count)

        ' A picture browsed into the first slot turns its button to REMOVE, which takes it out again.
        Dim picture As String = IO.Path.Combine(dir, "saree.png")
        ' A 4 by 4 PNG is written into the test's folder, so the browse has a real file to point
        ' at.
        Using b As New Drawing.Bitmap(4, 4) : b.Save(picture, Drawing.Imaging.ImageFormat.Png) : End Using
        ' The queued action puts the picture's path into Ofiledailog.FileName and closes the last
        ' open form whose type is named DialogForm, which ends the browse that btnbrowser1 starts.
        WhenIdle(Sub()
                     Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.GetType().Name = "DialogForm")
                     f.Ofiledailog.FileName = picture
                     dialog.Close()
                 End Sub)
        f.btnbrowser1.PerformClick()
        Assert.Equal(picture, f.txtPImagepath1.Text)
        Assert.Equal("REMOVE", f.btnbrowser1.Text)
        ' Pressed a second time, the button clears the path and shows BROWSE again.
        f.btnbrowser1.PerformClick()
        Assert.Equal("", f.txtPImagepath1.Text)
        Assert.Equal("BROWSE", f.btnbrowser1.Text)
        f.Close()
    End Sub

    Private Sub DoubleClick(target As Control)
        ' OnDoubleClick is protected, so reflection calls it on the control to raise DoubleClick
        ' the way a real double-click would, with no mouse input.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub

End Class
