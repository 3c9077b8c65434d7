Imports AxMSHierarchicalFlexGridLib
Imports PmsConversionNet4

' The pick lists that nearly every screen opens with F2 or a double-click, through Sk_ModSelection's entry
' points as the screens call them: type to narrow, Enter to take the row, Escape to leave the field as it was.
Public Class SelectionTests
    Inherits JobTest

    ''' <summary>
    ''' The boxes go on a visible form of their own, so the selection windows have a field and a
    ''' next field to return to.
    ''' </summary>
    Private Function Screen(ParamArray boxes As Control()) As Form
        Dim f As New Form
        f.Controls.AddRange(boxes)
        f.Show()
        Return f
    End Function

    Private Function Grid(Of T As Form)() As AxMSHFlexGrid
        ' The grid is searched for by name through the whole open form of that kind. First throws
        ' if the form has no such grid.
        Return OpenForm(Of T)().Controls.Find("MSHFlexGrid1", True).OfType(Of AxMSHFlexGrid)().First()
    End Function

    <Fact>
    Public Sub SingleColumnListPutsTheTypedChoiceInTheFieldAndEscapeKeepsIt()
        NewDatabases()
        G_Con.Execute("insert into dosage (dosageno, dosagename) values (1, 'Tablet'), (2, 'Syrup'), (3, 'Drops')")
        Dim box As New TextBox With {.Text = "Old"}, nextBox As New TextBox
        Screen(box, nextBox)

        ' A new selection form is set into the global before each call to the entry point.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' The queued actions run while the selection window's modal loop waits. Typing "sy"
        ' narrows the list to Syrup, and Enter takes it.
        WhenIdle(Sub() Type(Grid(Of Sk_FrmSelectionJK)(), "sy"), Sub() Press(Grid(Of Sk_FrmSelectionJK)(), Keys.Enter))
        Sk_Selectionwindow(box, "Select dosagename From dosage", "DOSAGE", G_Con, nextBox)
        Assert.Equal("Syrup", box.Text)

        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Escape after typing "dr" leaves the box with the choice made before, not Drops.
        WhenIdle(Sub() Type(Grid(Of Sk_FrmSelectionJK)(), "dr"), Sub() Press(Grid(Of Sk_FrmSelectionJK)(), Keys.Escape))
        Sk_Selectionwindow(box, "Select dosagename From dosage", "DOSAGE", G_Con, nextBox)
        Assert.Equal("Syrup", box.Text)
    End Sub

    <Fact>
    Public Sub MultiColumnListSearchesTheFocusColumnAndReturnsTheReturnColumn()
        NewDatabases()
        G_Con.Execute("insert into dosage (dosageno, dosagename) values (1, 'Tablet'), (2, 'Syrup'), (3, 'Drops')")
        Dim box As New TextBox With {.Tag = ""}, nextBox As New TextBox
        Screen(box, nextBox)

        WhenIdle(Sub() Type(Grid(Of SK_FrmMulticolSelectionJK)(), "ta"), Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Enter))
        ' Typing "ta" matches Tablet by its name, yet the box receives Tablet's number. A return
        ' code of 0 means a row was taken.
        Dim code As Long = Sk_MultiColSelectionWindow(box, "Select dosageno, dosagename From dosage", G_Con, nextBox, "NO,NAME", "600,2000", "1,1", 1, 0)
        Assert.Equal(0, code)
        Assert.Equal("1", box.Text)

        WhenIdle(Sub() Press(Grid(Of SK_FrmMulticolSelectionJK)(), Keys.Escape))
        code = Sk_MultiColSelectionWindow(box, "Select dosageno, dosagename From dosage", G_Con, nextBox, "NO,NAME", "600,2000", "1,1", 1, 0)
        ' Leaving with Escape returns 5, and the box keeps the number it already had.
        Assert.Equal(5, code)
        Assert.Equal("1", box.Text)
    End Sub

    <Fact>
    Public Sub CriteriaBoxNarrowsTheMultiColumnListAndTheFieldKeepsTheCriteria()
        NewDatabases()
        G_Con.Execute("insert into dosage (dosageno, dosagename) values (1, 'Tablet'), (2, 'Syrup'), (3, 'Syringe'), (4, 'Drops')")
        Dim box As New TextBox With {.Tag = ""}, nextBox As New TextBox
        Screen(box, nextBox)
        Dim rows As Integer

        ' The criteria box is answered inside F2's own modal loop; the list is read once F2 is done.
        WhenIdle(Sub()
                     Dim g As AxMSHFlexGrid = Grid(Of SK_FrmMulticolSelectionJK)()
                     WhenIdle(Sub()
                                  Dim criteria As Sk_FrmcreteriaJK = OpenForm(Of Sk_FrmcreteriaJK)()
                                  criteria.Text1.Text = "SYR"
                                  Press(criteria.Text1, Keys.Enter)
                              End Sub)
                     Press(g, Keys.F2)
                     ' Rows counts the header row as well, so 3 means two matches: Syrup and
                     ' Syringe.
                     rows = g.Rows
                     Press(g, Keys.Enter)
                 End Sub)
        Sk_MultiColSelectionWindow(box, "Select dosageno, dosagename From dosage", G_Con, nextBox, "NO,NAME", "600,2000", "1,1", 1, 0)
        Assert.Equal(3, rows)
        ' Either match may be the row that Enter takes.
        Assert.Contains(box.Text, {"2", "3"})
        ' The box's Tag holds the criteria after the list closes.
        Assert.Contains("SYR", CStr(box.Tag).ToUpper())
    End Sub

    <Fact>
    Public Sub TickListReturnsTheTickedItemsAndEscapeKeepsTheField()
        Dim box As New TextBox With {.Text = "Old"}, nextBox As New TextBox
        Screen(box, nextBox)

        WhenIdle(Sub()
                     Dim g As AxMSHFlexGrid = Grid(Of SK_FrmMultiSelectionjk)()
                     ' Space on a row ticks it. Rows 1 and 3 are ticked, with row 0 taken to be
                     ' the header.
                     g.Row = 1 : Press(g, Keys.Space)
                     g.Row = 3 : Press(g, Keys.Space)
                     Press(g, Keys.Enter)
                 End Sub)
        ' The items come as a list ended by a comma. The two ticked items come back joined by a
        ' single comma.
        jk_SelectionwindowTx_multi(box, "KG,NOS,LTR,", "UNITS", nextBox)
        Assert.Equal(2, box.Text.Split(","c).Length)

        WhenIdle(Sub() Press(Grid(Of SK_FrmMultiSelectionjk)(), Keys.Escape))
        Dim before As String = box.Text
        ' This time the window is left with Escape, so the box's earlier text must survive.
        jk_SelectionwindowTx_multi(box, "KG,NOS,LTR,", "UNITS", nextBox)
        Assert.Equal(before, box.Text)
    End Sub

    <Fact>
    Public Sub ProductTickListNarrowsByNameAndByNumberWithF2()
        NewDatabases()
        G_Con.Execute("insert into ProdLevel3 (Sno, Sname, Level2no) values (1, 'COCONUT', 1)")
        ' Each product has a second number in Pno beside Pno1, and pack sizes in Pack1 and Pack2.
        G_Con.Execute("insert into product (Pno1, Pno, Pname, Pack1, Pack2) values (5, 'P5', 'PURE COCONUT OIL', 1, 100), (6, 'P6', 'ALMOND OIL', 1, 50), (7, 'P7', 'COCONUT HAIR OIL', 1, 200)")
        Call New Main().ShowProdLevel4(G_Con)
        Dim f As JK_FrmProductlevel4JK = OpenForm(Of JK_FrmProductlevel4JK)()
        Type(f.txtSname, "100 ML") : Type(f.txtlevel3, "COCONUT")
        ' Enter on the level 3 field is done before Command12, so the level is set when the list
        ' opens.
        Press(f.txtlevel3, Keys.Enter)
        Dim prefill As String = Nothing, byName As String() = Nothing, byNumber As String() = Nothing
        Dim tick As System.Drawing.Image = Nothing

        ' F2 on the product level's tick list: the criteria box starts with the cell's text, the name column and the
        ' number column each narrow the list, and the tick column is painted again after each reload.
        WhenIdle(Sub()
                     Dim w As SK_FrmMulticolMultiSelectionjk = OpenForm(Of SK_FrmMulticolMultiSelectionjk)()
                     Dim g As AxMSHFlexGrid = w.MSHFlexGrid1
                     ' The unticked picture, which the program's own resources hold and the placeholders here lack.
                     w.Image1.Image = New System.Drawing.Bitmap(12, 10)
                     ' The list starts on ALMOND OIL's row in the name column, so the criteria box
                     ' opens with that cell's text.
                     g.Row = Enumerable.Range(1, g.Rows - 1).First(Function(i) g.get_TextMatrix(i, 3) = "ALMOND OIL")
                     g.Col = 3
                     WhenIdle(Sub()
                                  Dim c As Sk_FrmcreteriaJK = OpenForm(Of Sk_FrmcreteriaJK)()
                                  prefill = c.Text1.Text
                                  c.Text1.Text = "COCONUT"
                                  Press(c.Text1, Keys.Enter)
                              End Sub)
                     Press(g, Keys.F2)
                     ' Once the criteria are answered, F2 has reloaded the list. It is read from
                     ' row 1, below the header.
                     byName = Enumerable.Range(1, g.Rows - 1).Select(Function(i) g.get_TextMatrix(i, 3)).ToArray()
                     g.Row = 1 : g.Col = 0
                     ' The tick cell of the first row is read to show that the tick column was
                     ' painted again after the reload.
                     tick = g.CellPicture

                     ' Column 2 is the number column, and the criteria "6" narrows the list to
                     ' ALMOND OIL.
                     g.Col = 2
                     WhenIdle(Sub()
                                  Dim c As Sk_FrmcreteriaJK = OpenForm(Of Sk_FrmcreteriaJK)()
                                  c.Text1.Text = "6"
                                  Press(c.Text1, Keys.Enter)
                              End Sub)
                     Press(g, Keys.F2)
                     byNumber = Enumerable.Range(1, g.Rows - 1).Select(Function(i) g.get_TextMatrix(i, 3)).ToArray()
                     g.Row = 1
                     ' The one row left is ticked and taken, so it lands in the level screen's
                     ' grid.
                     Press(g, Keys.Space)
                     Press(g, Keys.Enter)
                 End Sub)
        ' Command12 opens the tick list, and the queued work answers it inside its modal loop.
        f.Command12.PerformClick()
        Assert.Equal("ALMOND OIL", prefill)
        Assert.Equal({"COCONUT HAIR OIL"}, byName)
        Assert.NotNull(tick)
        Assert.Equal({"ALMOND OIL"}, byNumber)
        Assert.Equal("ALMOND OIL", f.MSHFlexGrid1.get_TextMatrix(1, 0))
        f.Close()
    End Sub

    <Fact>
    Public Sub NarrationMasterFromTheMenuEditsAPhrase()
        Dim dir As String = NewDatabases()
        ' Empty FName and LName make these phrases the ones the menu-opened master lists.
        G_Con.Execute("insert into NMaster (Sno, FName, LName, Ndetail) values (1, '', '', 'RECIEVED'), (2, '', '', 'PAID')")
        Dim f As New Sk_FrmNmasterJK
        f.Show()
        Settle()
        Dim g As AxMSHFlexGrid = f.MSHFlexGrid1
        g.Row = Enumerable.Range(1, g.Rows - 1).First(Function(i) g.get_TextMatrix(i, 0) = "RECIEVED")
        ' F2 on a row opens the editing box over the phrase that the row holds.
        Press(g, Keys.F2)
        Assert.True(f.Text2.Visible)
        f.Text2.Text = "RECEIVED"
        ' Enter in the editing box saves the new spelling over the old phrase.
        Press(f.Text2, Keys.Enter)

        Assert.Equal({"PAID", "RECEIVED"}, Rows(dir, "PMS10.accdb", "select Ndetail from NMaster order by Ndetail").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))).ToArray())
        f.Close()

        ' Opened with F2 from a field, the list is that field's: phrases that another field shares are edited and
        ' deleted in this field's records only.
        G_Con.Execute("insert into NMaster (Sno, FName, LName, Ndetail) values (3, 'Entry', 'Text1', 'CASH'), (4, 'Entry', 'Text2', 'CASH'), (5, 'Entry', 'Text1', 'BANK'), (6, 'Entry', 'Text2', 'BANK')")
        ' The box's name and its form's name match the LName and FName of the phrase rows, so the
        ' list holds Text2's phrases only.
        Dim box As New TextBox With {.Name = "Text2"}
        Dim entry As Form = Screen(box)
        entry.Name = "Entry"
        Sk_FrmNmaster = New Sk_FrmNmasterJK
        Dim pick As Func(Of String, AxMSHFlexGrid) = Function(text)
                                                         Dim pg As AxMSHFlexGrid = Grid(Of Sk_FrmNmasterJK)()
                                                         pg.Row = Enumerable.Range(1, pg.Rows - 1).First(Function(i) pg.get_TextMatrix(i, 0) = text)
                                                         Return pg
                                                     End Function
        ' The three actions run one after another while the master window waits: edit CASH, delete
        ' BANK, then leave with Escape.
        WhenIdle(Sub()
                     Press(pick("CASH"), Keys.F2)
                     Sk_FrmNmaster.Text2.Text = "CASH IN HAND"
                     Press(Sk_FrmNmaster.Text2, Keys.Enter)
                 End Sub,
                 Sub() Press(pick("BANK"), Keys.Delete),
                 Sub() Press(Grid(Of Sk_FrmNmasterJK)(), Keys.Escape))
        ' Calling with an F2 key opens the master for the entry form's box.
        NMasterCall(New KeyEventArgs(Keys.F2), entry, box, G_Con)
        ' Text1's CASH and BANK are left alone. Text2's CASH is renamed and Text2's BANK (row 6)
        ' is deleted.
        Assert.Equal({"3 CASH", "4 CASH IN HAND", "5 BANK"}, Rows(dir, "PMS10.accdb", "select Sno || ' ' || Ndetail from NMaster where Sno > 2 order by Sno").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))).ToArray())
        entry.Close()
    End Sub

End Class
