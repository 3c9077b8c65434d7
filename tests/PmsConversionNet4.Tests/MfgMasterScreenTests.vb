Imports PmsConversionNet4

' The small masters of the manufacturing screens, opened through Main: diagnosis, diagnosis done, precaution,
' problem; the slip types (intimation slip, requisition return, release order, requisition); equipment, equipment
' issue, production charge, section, analysis, BMR procedure and slip product group. Each: enter, save, read back, delete.
Public Class MfgMasterScreenTests
    Inherits JobTest

    Private Function Box(f As Form, name As String) As Control
        ' The search includes nested containers, and First throws if no control has that name. Box
        ' is used where a form is held only as Form and reached by control name.
        Return f.Controls.Find(name, True).First()
    End Function

    <Fact>
    Public Sub DiagnosisDiagnosisDoneAndPrecautionAreSavedReadBackAndDeleted()
        ' Each entry pairs a table with the Main launcher, typed as Action, and the form type it
        ' opens. The same steps then run on each screen against fresh databases.
        For Each job In {New With {.Table = "DiagMaster", .Open = CType(Sub() Call New Main().pmsShowFrmDiagnosisMaster(G_Con), Action), .Form = GetType(Dm_FrmDiagnosisMaster)},
                         New With {.Table = "DiagDoneMaster", .Open = CType(Sub() Call New Main().pmsShowFrmDiagDoneMaster(G_Con), Action), .Form = GetType(Dm_FrmDiagDoneMaster)},
                         New With {.Table = "PrecautionMaster", .Open = CType(Sub() Call New Main().pmsShowFrmPrecautionMaster(G_Con), Action), .Form = GetType(Dm_FrmPrecautionMaster)}}
            Dim dir As String = NewDatabases()
            job.Open.Invoke()
            ' Last picks the most recently opened form of that type.
            Dim f As Form = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType() Is job.Form)
            Assert.Equal("1", Box(f, "Text1").Text)
            Type(Box(f, "Text2"), "fever")
            CType(Box(f, "Command2"), Button).PerformClick()
            Settle()
            ' The name typed as "fever" is stored in capitals.
            Assert.Equal("FEVER", CStr(Rows(dir, "PMS10.accdb", "select Sname from " & job.Table & " where Sno = 1").Rows(0)(0)))
            ' After a save the number box moves on to 2.
            Assert.Equal("2", Box(f, "Text1").Text)

            Box(f, "Text1").Text = "1"
            Assert.Equal("FEVER", Box(f, "Text2").Text)
            ' Command2 saves and Command3 deletes on these screens.
            CType(Box(f, "Command3"), Button).PerformClick()
            Settle()
            Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from " & job.Table).Rows.Count)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub ProblemIsSavedReadBackOnReopeningAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowFrmProblemMaster(G_Con)
        Dim f As Dm_FrmProblemMaster = OpenForm(Of Dm_FrmProblemMaster)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "cough")
        f.Command2.PerformClick()
        ' This save is read back without Settle. The number box moves on to 2 and the name box is
        ' cleared.
        Assert.Equal("COUGH", CStr(Rows(dir, "PMS10.accdb", "select Sname from ProblemMaster where Sno = 1").Rows(0)(0)))
        Assert.Equal("2", f.Text1.Text)
        Assert.Equal("", f.Text2.Text)
        f.Close()

        Call New Main().pmsShowFrmProblemMaster(G_Con)
        f = OpenForm(Of Dm_FrmProblemMaster)()
        ' A reopened screen offers the next number after the saved one. Number 1 is listed in row
        ' 1 of MSHFlexGrid3.
        Assert.Equal("2", f.Text1.Text)
        Assert.Equal("1", f.MSHFlexGrid3.get_TextMatrix(1, 0))
        ' The number is typed in its box, which is checked as the focus leaves it for Delete.
        f.Text1.Focus() : f.Text1.Text = "" : Type(f.Text1, "1")
        Assert.Equal("COUGH", f.Text2.Text)
        f.Command3.Focus() : f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "PMS10.accdb", "select * from ProblemMaster").Rows.Count)
        ' Command4 hides the screen.
        f.Command4.PerformClick()
        Settle()
        Assert.False(f.Visible)
    End Sub

    ' Enters a slip type on the screen the launcher opens (name, type option, start number, prefix), saves it, reads it
    ' back by its number and deletes it; returns the row saved as the file held it.
    Private Function EnterSlipType(dir As String, open As Action, form As Type, table As String, typeOption As String) As DataRow
        ' The screen and its table live in pmsM1.Accdb, not PMS10.accdb.
        open()
        Dim f As Form = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType() Is form)
        Assert.Equal("1", Box(f, "Text1").Text)
        Type(Box(f, "Text6"), "GRANULES")
        CType(Box(f, typeOption), RadioButton).PerformClick()
        ' Start number and prefix are cleared before typing so the typed text replaces whatever
        ' the boxes already hold.
        Box(f, "Text2").Text = "" : Type(Box(f, "Text2"), "101")
        Box(f, "Text4").Text = "" : Type(Box(f, "Text4"), "GR-")
        CType(Box(f, "Command2"), Button).PerformClick()
        Settle()
        ' The saved table is read before the delete below and is returned at the end.
        Dim saved As DataTable = Rows(dir, "pmsM1.Accdb", "select * from " & table)
        Assert.Equal("2", Box(f, "Text1").Text)

        Box(f, "Text1").Text = "1"
        Assert.Equal("GRANULES", Box(f, "Text6").Text)
        Assert.True(CType(Box(f, typeOption), RadioButton).Checked)
        Assert.Equal("101", Box(f, "Text2").Text)
        Assert.Equal("GR-", Box(f, "Text4").Text)
        ' Loading an existing type turns the save button's caption to &Modify.
        Assert.Equal("&Modify", Box(f, "Command2").Text)
        ' Command1 deletes on these screens. The asserts that follow check the table is empty and
        ' the name box cleared.
        CType(Box(f, "Command1"), Button).PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from " & table).Rows.Count)
        Assert.Equal("", Box(f, "Text6").Text)
        f.Close()
        Assert.Equal(1, saved.Rows.Count)
        Return saved.Rows(0)
    End Function

    <Fact>
    Public Sub IntimationSlipAndRequisitionReturnTypesAreConfirmedSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Dim row As DataRow = EnterSlipType(dir, Sub() Call New Main().pmsShowsFrmSK_frmISlipType(G_Con), GetType(SK_frmISlipType), "ISliptype", "Option3")
        ' On the intimation slip screen Option3 is stored as the type FINISHED.
        Assert.Equal({"1", "GRANULES", "FINISHED", "101", "GR-"}, {CStr(row("Sno")), CStr(row("Sname")), CStr(row("Type")), CStr(row("Startno")), CStr(row("Prefix"))})
        row = EnterSlipType(dir, Sub() Call New Main().pmsShowfrmRqReturnType(G_Con), GetType(SK_frmRqReturnType), "RqReturntype", "Option2")
        ' On the requisition return screen Option2 is stored as PACK MATERIAL.
        Assert.Equal({"1", "GRANULES", "PACK MATERIAL", "101", "GR-"}, {CStr(row("Sno")), CStr(row("Sname")), CStr(row("Type")), CStr(row("Startno")), CStr(row("Prefix"))})
        ' Messages counts the message boxes raised. The two screens together raise four.
        Assert.Equal(4, Messages.Count)
    End Sub

    <Fact>
    Public Sub ReleaseOrderAndRequisitionTypesAreSavedReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        Dim row As DataRow = EnterSlipType(dir, Sub() Call New Main().pmsShowfrmRorderType(G_Con), GetType(SK_frmRorderType), "Rordertype", "Option2")
        ' Option2 is stored as FINISHED on the release order screen, but as PACK MATERIAL on the
        ' requisition screen.
        Assert.Equal({"1", "GRANULES", "FINISHED", "101", "GR-"}, {CStr(row("Sno")), CStr(row("Sname")), CStr(row("Type")), CStr(row("Startno")), CStr(row("Prefix"))})
        row = EnterSlipType(dir, Sub() Call New Main().pmsShowpmspmskfrmSK_frmRqTableType(G_Con), GetType(SK_frmRqTableType), "Rqtabletype", "Option2")
        Assert.Equal({"1", "GRANULES", "PACK MATERIAL", "101", "GR-"}, {CStr(row("Sno")), CStr(row("Sname")), CStr(row("Type")), CStr(row("Startno")), CStr(row("Prefix"))})
    End Sub

    <Fact>
    Public Sub EquipmentIsSavedReadBackRenamedAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowfrmEqmaster(G_Con)
        Dim f As SK_frmEqmaster = OpenForm(Of SK_frmEqmaster)()
        Assert.Equal("1", f.Text1.Text)
        Type(f.Text2, "MIXER")
        Type(f.Text4, "PLANETARY 50 L")
        f.Command2.PerformClick()
        Settle()
        Assert.Equal("2", f.Text1.Text)

        f.Text1.Text = "1"
        ' Loading equipment 1 brings back both boxes and switches the caption to &Modify.
        Assert.Equal({"MIXER", "PLANETARY 50 L", "&Modify"}, {f.Text2.Text, f.Text4.Text, f.Command2.Text})
        f.Text2.Text = "" : Type(f.Text2, "MIXER 2")
        f.Command2.PerformClick()
        Settle()
        ' Single shows the rename updated row 1 rather than adding a second row.
        Dim row As DataRow = Rows(dir, "pmsM1.Accdb", "select * from Eqmaster").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1", "MIXER 2", "PLANETARY 50 L"}, {CStr(row("Sno")), CStr(row("Name")), CStr(row("Description"))})

        f.Command1.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from Eqmaster").Rows.Count)
        Assert.Equal("", f.Text2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub EquipmentIssueTakesDepartmentAndItemsThenIsReadBackAndDeleted()
        Dim dir As String = NewDatabases()
        ' Departments and equipment are seeded through a separate connection on PmsConMfg, the
        ' database later read back as pmsM1.Accdb. The connection is closed before the screen
        ' opens.
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        cn.Execute("insert into Department (Sno, Sname) values (1, 'STORES'), (2, 'PACKING')")
        cn.Execute("insert into Eqmaster (Sno, Name) values (7, 'MIXER')")
        cn.Close()
        Call New Main().SK_frmEqIssue(G_Con)
        Dim f As SK_frmEqIssue = OpenForm(Of SK_frmEqIssue)()
        Assert.Equal("1", f.Text1.Text)
        Dim pick As Func(Of Control) = Function() OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).First()
        ' Enter in the department box opens the single-column list, and "PA" picks PACKING. Its
        ' number 2 goes into Text8.
        WhenIdle(Sub() Type(pick(), "PA"), Sub() Press(pick(), Keys.Enter))
        Press(f.Text4, Keys.Enter)
        Assert.Equal({"PACKING", "2"}, {f.Text4.Text, f.Text8.Text})
        ' The typed equipment name is resolved on Enter to equipment 7.
        Type(f.Text2, "MIXER")
        Press(f.Text2, Keys.Enter)
        Type(f.Text9, "3")
        ' Command5 adds the equipment and quantity as a row of dg.
        f.Command5.PerformClick()
        Assert.Equal(1, f.dg.Rows.Count)
        f.Command2.PerformClick()
        Settle()
        Assert.Equal("2", f.Text1.Text)
        Dim head As DataRow = Rows(dir, "pmsM1.Accdb", "select * from Eqissue").Rows.Cast(Of DataRow).Single()
        ' The header stores the department as its number (2) and the line count as 1.
        Assert.Equal({"1", "2", "1"}, {CStr(head("Sno")), CStr(head("Department")), CStr(head("noofitems"))})
        Dim item As DataRow = Rows(dir, "pmsM1.Accdb", "select * from Eqissuedetail").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1", "1", "7", "3"}, {CStr(item("Sno")), CStr(item("Slno")), CStr(item("Equipment")), CStr(item("Qty"))})

        f.Text1.Text = "1"
        Assert.Equal({"PACKING", "MIXER", "3", "&Modify"}, {f.Text4.Text, CStr(f.dg.Item(0, 0).Value), CStr(f.dg.Item(1, 0).Value), f.Command2.Text})
        ' Preview returns the text shown for Command4's report. It must name the report file and
        ' carry the department and equipment.
        Dim shown As String = Preview(f.Command4)
        Assert.True({"Eqissue.rpt", "PACKING", "MIXER"}.All(Function(x) shown.Contains(x)), shown)
        f.Command1.PerformClick()
        Settle()
        ' Delete removes both the header and its detail rows.
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from Eqissue").Rows.Count + Rows(dir, "pmsM1.Accdb", "select * from Eqissuedetail").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductionChargeAndSectionAreSavedPickedFromTheListAndDeleted()
        ' The two tables name their number and name columns differently, so each entry carries its
        ' own column names.
        For Each job In {New With {.Table = "ProdCharge", .No = "Sno", .Name = "Sname", .Open = CType(Sub() Call New Main().pmsShowfrmProdChargeMaster(G_Con), Action), .Form = GetType(SK_frmProdChargeMaster)},
                         New With {.Table = "ProdSection", .No = "Prodsno", .Name = "Prodsname", .Open = CType(Sub() Call New Main().pmsShowfrmProdSectionmaster(G_Con), Action), .Form = GetType(SK_frmProdSectionmaster)}}
            Dim dir As String = NewDatabases()
            job.Open.Invoke()
            Dim f As Form = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType() Is job.Form)
            For Each name In {"COATING", "GRANULATION"}
                Type(Box(f, "Text2"), name)
                CType(Box(f, "Command2"), Button).PerformClick()
                Settle()
            Next
            ' Two saves in a row give numbers 1 and 2 with their names.
            Assert.Equal({"1 COATING", "2 GRANULATION"}, Rows(dir, "pmsM1.Accdb", "select " & job.No & " || ' ' || " & job.Name & " from " & job.Table & " order by 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            Assert.Equal("3", Box(f, "Text1").Text)

            Dim pick As Func(Of Control) = Function() OpenForm(Of SK_FrmMulticolSelectionJK)().Controls.Find("MSHFlexGrid1", True).First()
            ' F2 in the number box opens the multi-column list, and "1" picks COATING back into
            ' the screen.
            WhenIdle(Sub() Type(pick(), "1"), Sub() Press(pick(), Keys.Enter))
            Press(Box(f, "Text1"), Keys.F2)
            Assert.Equal({"1", "COATING", "&Modify"}, {Box(f, "Text1").Text, Box(f, "Text2").Text, Box(f, "Command2").Text})
            CType(Box(f, "Command1"), Button).PerformClick()
            Settle()
            ' Only COATING is deleted; GRANULATION remains.
            Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from " & job.Table).Rows.Count)
            Assert.Equal("", Box(f, "Text2").Text)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub AnalysisIsSavedForWaterPickedFromItsListAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmskfrmProdAnalysismaster(G_Con)
        Dim f As SK_frmProdAnalysismaster = OpenForm(Of SK_frmProdAnalysismaster)()
        Type(f.Text2, "CONDUCTIVITY")
        ' Check7 on its own is saved as DM water and active water, with WaterPos 1 and forother
        ' left False.
        f.Check7.Checked = True
        f.Command2.PerformClick()
        Settle()
        Dim row As DataRow = Rows(dir, "pmsM1.Accdb", "select * from ProdAnalysismaster").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1", "CONDUCTIVITY", "True", "False", "True", "1"}, {CStr(row("Sno")), CStr(row("Sname")), CStr(CBool(row("ForDMWater"))), CStr(CBool(row("forother"))), CStr(CBool(row("ActiveWater"))), CStr(row("WaterPos"))})
        Assert.Equal("2", f.Text1.Text)

        ' F2 lists the saved analyses, with the water kind in column 2 as D.M. Water.
        Press(f.Text1, Keys.F2)
        Assert.Equal("D.M. Water", CStr(f.dg.Item(2, 0).Value))
        ' Enter on the listed row loads it back, ticking Check7 only.
        Press(f.dg, Keys.Enter)
        Assert.Equal({"1", "CONDUCTIVITY", "&Modify"}, {f.Text1.Text, f.Text2.Text, f.Command2.Text})
        Assert.Equal({True, False, False}, {f.Check7.Checked, f.Check4.Checked, f.Check5.Checked})
        f.Command1.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from ProdAnalysismaster").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub BmrProcedureRefusesADuplicateNameAndIsRenamedAndDeleted()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowFrmBMRProcedure(G_Con)
        Dim f As SK_FrmBMRProcedure = OpenForm(Of SK_FrmBMRProcedure)()
        Type(f.Text2, "MIXING")
        ' The first save is checked without Settle; the number moves on to 2.
        f.Command2.PerformClick()
        Assert.Equal("2", f.Text1.Text)
        ' Saving the same name again raises one message and adds no row.
        Type(f.Text2, "MIXING")
        f.Command2.PerformClick()
        Settle()
        Assert.Equal(1, Messages.Count)
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from BMRProcedure").Rows.Count)

        f.Text1.Text = "1"
        Assert.Equal({"MIXING", "&Modify"}, {f.Text2.Text, f.Command2.Text})
        f.Text2.Text = "" : Type(f.Text2, "DRY MIXING")
        ' Renaming keeps the row under number 1, and the number box stays at 1.
        f.Command2.PerformClick()
        Assert.Equal("DRY MIXING", CStr(Rows(dir, "pmsM1.Accdb", "select Sname from BMRProcedure where Sno = 1").Rows(0)(0)))
        Assert.Equal("1", f.Text1.Text)
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from BMRProcedure").Rows.Count)
        ' After a delete the name box is empty and the caption is back to &Accept.
        Assert.Equal({"", "&Accept"}, {f.Text2.Text, f.Command2.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub SlipProductGroupsAreAddedPerKindShownOnReopeningAndPulledBack()
        Dim dir As String = NewDatabases()
        ' Groups 3 and 4 are seeded so the pick and the typed name can each resolve to a number.
        G_Con.Execute("insert into [Group] (Gno, Groupname) values (3, 'TABLETS'), (4, 'LABELS')")
        Call New Main().pmsShowFrmISlipProdGroup(G_Con)
        Dim f As Sk_FrmISlipProdGroup = OpenForm(Of Sk_FrmISlipProdGroup)()
        Dim pick As Func(Of Control) = Function() OpenForm(Of Sk_FrmSelectionJK)().Controls.Find("MSHFlexGrid1", True).First()
        ' Enter in Text1 opens the single-column list, and "TA" picks TABLETS, with its number 3
        ' in Text4.
        WhenIdle(Sub() Type(pick(), "TA"), Sub() Press(pick(), Keys.Enter))
        Press(f.Text1, Keys.Enter)
        Assert.Equal({"TABLETS", "3"}, {f.Text1.Text, f.Text4.Text})
        f.Command1.PerformClick()
        ' The name typed into Text2 is resolved to group 4 when CommandAccept saves. The save also
        ' hides the screen.
        Type(f.Text2, "LABELS")
        f.CommandAccept.PerformClick()
        Settle()
        Assert.False(f.Visible)
        ' Each group is stored with a type letter for the kind it was added under: R for the group
        ' added by Command1 and P for the group typed into Text2.
        Assert.Equal({"3 TABLETS R", "4 LABELS P"}, Rows(dir, "pmsM1.Accdb", "select Gno || ' ' || Groupname || ' ' || Type from ProdGroupType order by Gno").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())

        Call New Main().pmsShowFrmISlipProdGroup(G_Con)
        f = OpenForm(Of Sk_FrmISlipProdGroup)()
        ' On reopening, each kind's grid is refilled from ProdGroupType, and the third grid is
        ' empty.
        Assert.Equal({"TABLETS", "LABELS", "0"}, {CStr(f.dg1.Item(1, 0).Value), CStr(f.dg2.Item(1, 0).Value), CStr(f.dg3.Rows.Count)})
        Type(f.Text2, "LABELS") : f.Command2.PerformClick()
        ' Adding LABELS again through Command2 leaves dg2 at its one row.
        Assert.Equal(1, f.dg2.Rows.Count)
        ' Enter on the dg2 row pulls LABELS back into Text2, with its number 4 in Text5.
        Press(f.dg2, Keys.Enter)
        Assert.Equal({"LABELS", "4"}, {f.Text2.Text, f.Text5.Text})
        ' After the pull-back the table holds one row instead of the two saved earlier.
        Assert.Equal(1, Rows(dir, "pmsM1.Accdb", "select * from ProdGroupType").Rows.Count)
        f.Close()
    End Sub

End Class
