Imports PmsConversionNet4

' The two starts: the main window (its menus, a screen inside it, and Update Link) and the class a host program calls.
Public Class StartTests
    Inherits JobTest

    <Fact>
    Public Sub MainWindowMenuOpensAScreenAndUpdateLinkReachesTheMainFile()
        ' The set is made in the program's own folder, which the main window works from.
        NewDatabases(IO.Path.GetDirectoryName(GetType(MDIParent1).Assembly.Location))
        G_Con.Execute("insert into product (pno1, pname) values (5, 'Aspirin')")
        G_Con.Close()
        Dim main As New MDIParent1
        main.Show()
        main.PlaceEntryToolStripMenuItem.PerformClick()
        Assert.NotNull(OpenForm(Of pmsFrmPlaceEntry)())
        main.ProductInformationForEcomerceToolStripMenuItem.PerformClick()
        Dim child As SK_frmISlipType = OpenForm(Of SK_frmISlipType)()
        ' The screen opens as an MDI child, inside the bounds of the main window's client area.
        Assert.True(main.Controls.OfType(Of MdiClient)().Single().ClientRectangle.Contains(child.Bounds))

        ' After Update Link, product 5 can be read through the manufacturing connection, which
        ' shows that the main file's table is linked there.
        main.UpdateLinkToolStripMenuItem.PerformClick()
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        Dim rs As New ADODB.Recordset
        rs.Open("select pname from product where pno1 = 5", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Assert.Equal("Aspirin", CStr(rs.Fields("pname").Value))
        rs.Close()
        cn.Close()
        main.Close()
    End Sub

End Class
