Imports PmsConversionNet4

' The department master (manufacturing database, through OleDb): enter, save, read back, rename, delete.
Public Class DepartmentTests
    Inherits JobTest

    <Fact>
    Public Sub DepartmentIsSavedReadBackRenamedAndDeleted()
        ' NewDatabases returns the folder whose database files the Rows queries read, so each
        ' assertion checks what was written to disk rather than what the form shows.
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmsFrmkfrmdept(G_Con)
        Dim f As kfrmdept = OpenForm(Of kfrmdept)()
        f.Text1.Text = "1" : f.Text2.Text = "Stores"
        f.Command1.PerformClick()
        Settle()
        Assert.Equal("Stores", CStr(Rows(dir, "pmsM1.Accdb", "select sname from Department where sno = 1").Rows(0)(0)))

        ' Text2 is blanked before the read, so the assertion below can pass only if
        ' K_Read_Department fills it from the stored row for number 1.
        f.Text1.Text = "1" : f.Text2.Text = ""
        K_Read_Department(f, 1)
        Assert.Equal("Stores", f.Text2.Text)

        f.Text2.Text = "Main Stores"
        f.Command1.PerformClick()
        Settle()
        Assert.Equal("Main Stores", CStr(Rows(dir, "pmsM1.Accdb", "select sname from Department where sno = 1").Rows(0)(0)))

        ' The count covers the whole Department table, not just sno 1, so it also shows that the
        ' rename left no second row behind.
        f.Text1.Text = "1"
        f.Command3.PerformClick()
        Settle()
        Assert.Equal(0, Rows(dir, "pmsM1.Accdb", "select * from Department").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ADepartmentLookedAtAfterInsertProposedANumberIsKeptOnClosing()
        Dim dir As String = NewDatabases()
        Call New Main().pmsShowpmsFrmkfrmdept(G_Con)
        Dim f As kfrmdept = OpenForm(Of kfrmdept)()
        f.Text1.Text = "1" : f.Text2.Text = "Stores"
        f.Command1.PerformClick()
        Settle()

        ' Insert on the number box proposes 2, one past the saved 1. Typing 1 back then shows the
        ' stored name, and the row must still be there after Close.
        Press(f.Text1, Keys.Insert)
        Assert.Equal("2", f.Text1.Text)
        f.Text1.Text = "1"
        Assert.Equal("Stores", f.Text2.Text)
        f.Close()
        Assert.Equal("Stores", CStr(Rows(dir, "pmsM1.Accdb", "select sname from Department where sno = 1").Rows(0)(0)))
    End Sub

End Class
