Imports PmsConversionNet4

' The numbering of the masters (SK_ModGlobal) over the XXX reservation table: the ADODB recordsets
' and their Access SQL (Max(Val()), Val(col) = '7', Like, Mid, delete *) as the program runs them.
Public Class NumberingTests
    Inherits JobTest

    ''' <summary>
    ''' The reservation rows in XXX record the computer that holds each number in their CL column,
    ''' so the test compares them with this machine's name.
    ''' </summary>
    Private ReadOnly ThisComputer As String = SystemInformation.ComputerName

    <Fact>
    Public Sub NewNumberFillsAGapThenTakesTheNextAndReservesItForThisComputer()
        Dim dir As String = NewDatabases()
        ' Numbers 1, 2 and 4 leave a gap at 3, which is lower than the next number after the
        ' highest one.
        G_Con.Execute("insert into dosage (dosageno, dosagename) values (1, 'Tablet'), (2, 'Syrup'), (4, 'Drops')")

        ' The first call fills the gap with 3 and reserves it. For the second call 3 is held in
        ' XXX, so it takes the highest number plus one: 4 + 1 = 5.
        Assert.Equal(3, CInt(SK_NewMultiIntSNo("dosageno", "dosage", G_Con)))
        Assert.Equal(5, CInt(SK_NewMultiIntSNo("dosageno", "dosage", G_Con)))

        ' Each reservation's Sno is the table name followed by the number, as in "dosage3". The
        ' rows G_Con writes are read back from PMS10.accdb in the folder that NewDatabases
        ' returned.
        Dim reservations As DataTable = Rows(dir, "PMS10.accdb", "select Sno, CL from XXX order by Sno")
        Assert.Equal({"dosage3", "dosage5"}, reservations.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Sno"))).ToArray())
        Assert.All(reservations.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(ThisComputer, CStr(r("CL"))))
    End Sub

    <Fact>
    Public Sub ANumberHeldElsewhereIsRefusedAndOwnReservationsAreSavedAndReleased()
        Dim dir As String = NewDatabases()
        ' Number 7 is reserved by another computer but is not in the dosage table, so only the
        ' reservation can stand in its way.
        G_Con.Execute("insert into XXX (Sno, [No], Name, CL) values ('dosage7', '7', 'dosage', 'OTHER-PC')")
        Dim box As New TextBox With {.Text = "7"}
        Assert.False(Sk_MultiIntNoCreatable(box, "dosageno", "", "dosage", G_Con, ""))

        box.Text = "8"
        Assert.True(Sk_MultiIntNoCreatable(box, "dosageno", "", "dosage", G_Con, ""))
        ' Saving keeps number 8's reservation in XXX, written under this computer's name.
        Assert.True(SK_SavemultiIntSno(box, "dosageno", "dosage", G_Con))
        Assert.Equal(1, Rows(dir, "PMS10.accdb", "select * from XXX where Sno = 'dosage8' and CL = '" & ThisComputer & "'").Rows.Count)

        ' Moving on from number 8 to 9 gives back this computer's hold on 8, never another's.
        Dim shown As New TextBox With {.Text = "9"}
        ' The box still holds 8 and the shown number is 9. Afterwards only OTHER-PC's row for 7 is
        ' left.
        SK_CheckMultiIntSno(shown, box, "dosageno", "", "dosage", G_Con)
        Assert.Equal("9", box.Text)
        Assert.Equal({"dosage7"}, Rows(dir, "PMS10.accdb", "select Sno from XXX").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Sno"))).ToArray())

        ' The refresh keeps the reservation that another computer holds, so the single row for 7
        ' is still there.
        Sk_RefreshXXX(G_Con)
        Assert.Equal(1, Rows(dir, "PMS10.accdb", "select * from XXX").Rows.Count)
    End Sub

    <Fact>
    Public Sub ANameIsFoundWithoutRegardToCaseOrByItsNumber()
        NewDatabases()
        G_Con.Execute("insert into dosage (dosageno, dosagename) values (12, 'Syrup')")
        Dim name As New TextBox With {.Text = "SYRUP"}, no As New TextBox
        ' The name is matched without regard to case. The box is rewritten with the stored
        ' spelling, and the number box is filled from the matching row.
        Assert.True(SK_Strvalidate(name, no, "dosageno", "dosagename", "dosage", G_Con))
        Assert.Equal("Syrup", name.Text)
        Assert.Equal("12", no.Text)

        name.Text = "12" : no.Text = ""
        ' A number typed into the name box finds the row by its number and puts the stored name in
        ' its place.
        Assert.True(SK_Strvalidate(name, no, "dosageno", "dosagename", "dosage", G_Con))
        Assert.Equal("Syrup", name.Text)

        name.Text = "Cream"
        ' A name with no row in the table fails validation.
        Assert.False(SK_Strvalidate(name, no, "dosageno", "dosagename", "dosage", G_Con))
    End Sub

End Class
