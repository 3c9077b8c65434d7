Option Compare Text
''' <summary>
''' The form links compositions to a product: Text1 holds the product number, Text2 its name, Text4
''' the composition name typed or picked, Text5 that composition's Compno, and MSHFlexGrid1 lists
''' the compositions already linked.
''' </summary>
Friend Class SK_frmProdComposition
    ' The product whose compositions the grid shows, so leaving Text1 unchanged does not reload it.
    Dim ShownPno As String = ""

    Private Sub SK_frmProdComposition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Sk_ProdCompositionForm fills the product and its grid before showing the form; opened
        ' without a product, the grid starts with its header only.
        If Text1.Text.Trim = "" Then
            ' With no product, three columns and the header row alone are set up, the same layout
            ' Sk_ShowProdComposition leaves when the product has no compositions.
            MSHFlexGrid1.Cols = 3
            MSHFlexGrid1.Rows = 1
            Sk_SetProdCompGridHead()
        Else
            ' Recording the preloaded number lets Text1_Validating skip a reload that would only
            ' rebuild the grid already shown.
            ShownPno = Text1.Text
            Text4.Select()
        End If
    End Sub

    Private Sub SK_frmProdComposition_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim erd As New jkMemoryCleaner
        erd.FlushMem()
    End Sub

    Private Sub Sk_SetProdCompGridHead()
        ' The column order follows the query in Sk_ShowProdComposition (Compname, Compno, Pno), so
        ' only column 0, the name, gets a visible width.
        MSHFlexGrid1.set_ColWidth(0, 4900)
        ' Compno and Pno stay in hidden columns for Sk_RemoveProdCompGridItem.
        MSHFlexGrid1.set_ColWidth(1, 1)
        MSHFlexGrid1.set_ColWidth(2, 1)
        MSHFlexGrid1.set_TextMatrix(0, 0, "Composition Name")
        MSHFlexGrid1.set_ColAlignmentFixed(0, 1)
        MSHFlexGrid1.set_ColAlignment(0, 1)
    End Sub

    ''' <summary>
    ''' Shows the name of the product in Text1 and the compositions linked to it.
    ''' </summary>
    Private Sub Sk_ShowProdComposition()
        On Error Resume Next
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(PmsConMfg)
        ' Text2 serves as the found test elsewhere: Text1_KeyDown moves on to Text4 only when it
        ' is filled, and Text4_KeyPress refuses to add anything while it is blank.
        Text2.Text = SK_CodeStr("Pname", "Pno1", Text1.Text.Trim, "Product", PmsCon)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = PmsCon
        ' Val on Pno makes the match numeric, so a typed 012 finds product 12; the single ? is
        ' filled by the parameter appended next.
        cmd.CommandText = "Select [Comp].Compname,[Comp].Compno,ProdCompdetail.Pno From ProdCompdetail INNER JOIN [Comp] On ProdCompdetail.Compno = [Comp].Compno Where Val(ProdCompdetail.Pno) = ?"
        cmd.Parameters.Append(cmd.CreateParameter("Pno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Text1.Text.Trim))
        Dim Rs_ProdCompdet As New ADODB.Recordset
        ' A static cursor is opened so RecordCount gives the real row count tested below; a
        ' forward-only ADO cursor would report -1.
        Rs_ProdCompdet.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic)
        MSHFlexGrid1.Cols = 3
        MSHFlexGrid1.Rows = 2
        MSHFlexGrid1.FixedRows = 1
        MSHFlexGrid1.Recordset = Rs_ProdCompdet
        ' With no rows the grid is cut back to the header row alone, so no empty data row is
        ' shown.
        If Rs_ProdCompdet.RecordCount = 0 Then MSHFlexGrid1.Rows = 1
        Rs_ProdCompdet.Close()
        ' Binding the recordset rewrites the grid, so the heading and column widths are set again
        ' after it.
        Sk_SetProdCompGridHead()
        ShownPno = Text1.Text
        PmsCon.Close()
    End Sub

    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F2 Or e.KeyCode = Keys.Enter Then
            Dim cn As New ADODB.Connection
            cn.Open(PmsConMfg)
            ' F2, or Enter on a number no product has, opens the product list; column 0 (Pno1)
            ' comes back into Text1.
            If e.KeyCode = Keys.F2 Or SK_CodeStr("Pname", "Pno1", Text1.Text.Trim, "Product", cn) = "" Then
                Sk_MultiColSelectionWindow(Text1, "Select Pno1, Pname From Product Order By Pname", cn, Text4, "NO,PRODUCT NAME", "1000,5000", "1,1", 1, 0, Nothing, "LIST OF PRODUCTS")
            End If
            cn.Close()
            ' The grid is reloaded on every F2 or Enter, even for an unchanged number, unlike
            ' Validating, which checks ShownPno first.
            Sk_ShowProdComposition()
            If Text2.Text <> "" Then Text4.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        If Text1.Text <> ShownPno Then Sk_ShowProdComposition()
    End Sub

    Private Sub Text4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.GotFocus
        Text4.SelectAll()
        Text4.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.LostFocus
        Text4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        Keyb(e)
        If e.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    ''' <summary>
    ''' Enter takes the composition named in Text4 (from the list when the name is blank or unknown),
    ''' puts its Compno in Text5 and adds it to the product.
    ''' </summary>
    Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        On Error Resume Next
        ' Lower-case letters a to z (codes 97 to 122) are turned into capitals as they are typed,
        ' so "a" arrives as "A".
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            If Text2.Text.Trim = "" Then
                MsgBox("Please Enter/Select Product ???", MsgBoxStyle.Information)
                Text1.Focus()
                Exit Sub
            End If
            Dim cn As New ADODB.Connection
            cn.Open(PmsConMfg)
            ' Text5 is cleared first, so a lookup that finds nothing leaves it blank and the add
            ' at the end is skipped instead of reusing an earlier Compno.
            Text5.Text = ""
            ' Or, unlike OrElse, evaluates both sides, so SK_Strvalidate still runs when the name
            ' is blank.
            If Text4.Text.Trim = "" Or SK_Strvalidate(Text4, Text5, "Compno", "Compname", "[Comp]", cn) = False Then
                Sk_MultiColSelectionWindow(Text4, "Select Compname, Compno From [Comp] Order By Compname", cn, Text4, "COMPOSITION NAME,NO", "5000,1000", "1,1", 0, 0, Nothing, "LIST OF COMPOSITIONS")
                ' Validating again after the list picks up the Compno of the chosen name into
                ' Text5.
                SK_Strvalidate(Text4, Text5, "Compno", "Compname", "[Comp]", cn)
            End If
            cn.Close()
            If Text5.Text.Trim <> "" Then Sk_FillProdCompositionGrid(Me)
        End If
    End Sub

    Private Sub MSHFlexGrid1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.DblClick
        Sk_RemoveProdCompGridItem(Me)
    End Sub

    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        ' Delete removes the selected composition the same way a double-click does; Escape returns
        ' to the name box.
        If e.keyCode = Keys.Delete Then Sk_RemoveProdCompGridItem(Me)
        If e.keyCode = Keys.Escape Then Text4.Focus()
    End Sub
End Class
