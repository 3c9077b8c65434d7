' Manages which compositions are linked to a product: it loads a product and its linked
' compositions into a dialog grid, and it adds or removes links in both the ProdCompdetail table
' and that grid. Each database helper opens and closes its own connection from common.PmsConMfg.
' The grid has three columns: composition name, composition number and product number. Loading and
' adding both fill it in that order. The add and remove handlers check for duplicates, save or
' delete the record, then change the grid, all through the form's Text1 (product number), Text4
' (name) and Text5 (composition number).
Option Compare Text

Module SK_ModProdComposition
    Public Function Sk_ProdCompositionForm(ByRef P_Pno As Object, ByRef P_Nbox As TextBox)
        ' Any failing step is skipped silently, so an unknown product or a failed query leaves the
        ' dialog unshown or partly filled rather than raising.
        On Error Resume Next
        Dim O_frmAcc As New SK_frmProdComposition
        Dim Tsize, M_RecCount As Integer
        Dim M_SqlQry, M_ProdCompQry As String
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(common.PmsConMfg)
        Dim Rs_ProdMast As New ADODB.Recordset
        Dim Rs_ProdCompdet As New ADODB.Recordset

        M_SqlQry = "Select * From Product Where Val(Pno1) = '" & SqlText(P_Pno) & "'"
        Rs_ProdMast.Open(M_SqlQry, PmsCon, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        M_RecCount = Rs_ProdMast.RecordCount
        With O_frmAcc
            If M_RecCount > 0 Then
                .Text1.Text = P_Pno
                .Text2.Text = Rs_ProdMast.Fields("Pname").Value
                ' Starts with a header row and one blank data row; the bound recordset replaces
                ' the data rows when compositions exist.
                .MSHFlexGrid1.Cols = 3
                .MSHFlexGrid1.Rows = 2
                .MSHFlexGrid1.FixedRows = 1

                ' The select order Compname, Compno, Pno fixes the grid's column order, which the
                ' add and remove handlers rely on.
                M_ProdCompQry = "Select [Comp].Compname,[Comp].Compno,ProdCompdetail.Pno From ProdCompdetail INNER JOIN [Comp] On ProdCompdetail.Compno = [Comp].Compno Where Val(ProdCompdetail.Pno) = '" & SqlText(P_Pno) & "'"
                Rs_ProdCompdet.Open(M_ProdCompQry, PmsCon, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                M_RecCount = Rs_ProdCompdet.RecordCount
                If M_RecCount > 0 Then
                    .MSHFlexGrid1.Recordset = Rs_ProdCompdet
                End If
                Rs_ProdCompdet.Close()

                .MSHFlexGrid1.set_ColWidth(0, 4900)
                ' A width of 1 keeps the number columns present in the grid but effectively
                ' invisible.
                .MSHFlexGrid1.set_ColWidth(1, 1)
                .MSHFlexGrid1.set_ColWidth(2, 1)
                .MSHFlexGrid1.set_TextMatrix(0, 0, "Composition Name")
                .MSHFlexGrid1.set_ColAlignmentFixed(0, 1)
                .MSHFlexGrid1.set_ColAlignment(0, 1)
                ' With no compositions, the blank row is dropped so only the header is left, and
                ' the header cells are painted with the fixed-row colours.
                If M_RecCount = 0 Then
                    .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1

                    For Tsize = 0 To .MSHFlexGrid1.get_Cols(1)
                        .MSHFlexGrid1.Row = 0
                        .MSHFlexGrid1.Col = Tsize
                        .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColorFixed
                        .MSHFlexGrid1.CellForeColor = .MSHFlexGrid1.ForeColorFixed
                    Next
                End If

                ' Modal, so the caller's text box gets focus only after the dialog closes.
                .ShowDialog()
                P_Nbox.Focus()
            Else
                Rs_ProdMast.Close()
            End If
        End With
        O_frmAcc.Dispose()

        PmsCon.Close()
    End Function

    Public Sub Sk_FillProdCompositionGrid(ByVal FRM)
        Dim Cnt As Integer
        Dim M_Pno, M_Compno As String
        If FRM.Text4.Text = "" Then
            MsgBox("Please Enter Composition Name ???", MsgBoxStyle.Information)
            FRM.Text4.Focus()
            Exit Sub
        End If

        M_Pno = FRM.Text1.Text
        M_Compno = FRM.Text5.Text

        ' The values are written back to the text boxes after each database call, since the
        ' arguments are passed by reference.
        Dim M_chk As Boolean = Sk_DuplicateProdComp(M_Pno, M_Compno)
        FRM.Text5.Text = M_Compno
        FRM.Text1.Text = M_Pno
        If M_chk = True Then
            MsgBox("Duplicate Product Compsition Not Allowed ???", MsgBoxStyle.Information)
            FRM.Text4.Focus()
            Exit Sub
        End If

        ' After this swap, Text1 (the product number) is passed as P_Pno and Text5 as P_Compno.
        M_Compno = FRM.Text1.Text
        M_Pno = FRM.Text5.Text

        Call SK_SaveProdComposition(M_Compno, M_Pno)
        FRM.Text5.Text = M_Pno
        FRM.Text1.Text = M_Compno
        ' Rows counts the header, so the old count is the index of the new last row; for example,
        ' 3 rows (header plus 2) puts the new entry at index 3.
        Cnt = FRM.MSHFlexGrid1.Rows

        FRM.MSHFlexGrid1.Rows = Cnt + 1
        FRM.MSHFlexGrid1.set_TextMatrix(Cnt, 0, FRM.Text4.Text)
        FRM.MSHFlexGrid1.set_TextMatrix(Cnt, 1, FRM.Text5.Text)
        FRM.MSHFlexGrid1.set_TextMatrix(Cnt, 2, FRM.Text1.Text)
        If FRM.MSHFlexGrid1.Rows > 1 Then FRM.MSHFlexGrid1.FixedRows = 1
        FRM.Text4.Text = ""
        FRM.Text5.Text = ""
        FRM.Text4.Focus()
    End Sub

    Public Sub Sk_RemoveProdCompGridItem(ByVal FRM)
        Dim Cnt As Integer
        ' Row 0 is the header, so only a selected data row is removed.
        Cnt = FRM.MSHFlexGrid1.Row
        If Cnt > 0 Then
            FRM.Text4.Text = FRM.MSHFlexGrid1.get_TextMatrix(Cnt, 0)
            FRM.Text5.Text = FRM.MSHFlexGrid1.get_TextMatrix(Cnt, 1)

            Dim M_Pno = FRM.Text1.Text
            Dim M_Compno = FRM.Text5.Text
            Call SK_DeleteProdComposition(M_Pno, M_Compno)
            FRM.Text5.Text = M_Compno
            FRM.Text1.Text = M_Pno

            ' Shifts each later row up by one and then trims the last row; for example, with 4
            ' rows and row 1 selected, rows 2 and 3 move to 1 and 2, and Rows becomes 3.
            Do While Not Cnt = FRM.MSHFlexGrid1.Rows - 1
                FRM.MSHFlexGrid1.set_TextMatrix(Cnt, 0, FRM.MSHFlexGrid1.get_TextMatrix(Cnt + 1, 0))
                FRM.MSHFlexGrid1.set_TextMatrix(Cnt, 1, FRM.MSHFlexGrid1.get_TextMatrix(Cnt + 1, 1))
                FRM.MSHFlexGrid1.set_TextMatrix(Cnt, 2, FRM.MSHFlexGrid1.get_TextMatrix(Cnt + 1, 2))
                Cnt = Cnt + 1
            Loop
            FRM.MSHFlexGrid1.Rows = FRM.MSHFlexGrid1.Rows - 1
            FRM.Text4.Focus()
        End If
    End Sub

    Public Function SK_SaveProdComposition(ByRef P_Pno, ByRef P_Compno)
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(common.PmsConMfg)

        Dim M_SqlQry As String
        Dim M_Rs_ProdCompdet As New ADODB.Recordset

        M_SqlQry = "Select * From ProdCompdetail"
        ' The whole table is opened only so that AddNew can append one row with Update.
        M_Rs_ProdCompdet.Open(M_SqlQry, PmsCon, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)

        M_Rs_ProdCompdet.AddNew(Type.Missing, Type.Missing)
        M_Rs_ProdCompdet.Fields("Pno").Value = P_Pno
        M_Rs_ProdCompdet.Fields("Compno").Value = P_Compno
        M_Rs_ProdCompdet.Update(Type.Missing, Type.Missing)

        common.WriteUserlog_Thread("Composition Wise Product Entry", P_Pno.ToString() + "-" + P_Compno.ToString(), "MASTERCREATION", "", "", "", "", "", Nothing, 1, 0)

        M_Rs_ProdCompdet.Close()
        PmsCon.Close()
    End Function

    Public Function SK_DeleteProdComposition(ByRef P_Pno, ByRef P_Compno)
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(common.PmsConMfg)

        Dim M_SqlQry As String
        Dim M_Rs_ProdCompdet As New ADODB.Recordset

        M_SqlQry = "Select * From ProdCompdetail Where Val(Pno) = '" & SqlText(P_Pno) & "' And Val(compno) = '" & SqlText(P_Compno) & "'"
        M_Rs_ProdCompdet.Open(M_SqlQry, PmsCon, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Dim M_RecCount = M_Rs_ProdCompdet.RecordCount
        ' Only the current (first) matching record is deleted, even when several rows match.
        If M_RecCount > 0 Then
            M_Rs_ProdCompdet.Delete(ADODB.AffectEnum.adAffectCurrent)
            SK_ModGlobal.WriteUserlog("Composition Wise Product Delete", P_Pno.ToString() + "-" + P_Compno.ToString(), "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
        End If
        M_Rs_ProdCompdet.Close()
        PmsCon.Close()
    End Function

    Public Function Sk_DuplicateProdComp(ByRef P_Pno, ByRef P_Compno) As Boolean
        ' Returns True when at least one ProdCompdetail row already matches the product and
        ' composition pair.
        Sk_DuplicateProdComp = False
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(common.PmsConMfg)

        Dim M_SqlQry As String
        Dim M_Rs_ProdCompdet As New ADODB.Recordset

        M_SqlQry = "Select * From ProdCompdetail Where Val(Pno) = '" & SqlText(P_Pno) & "' And Val(compno) = '" & SqlText(P_Compno) & "'"
        M_Rs_ProdCompdet.Open(M_SqlQry, PmsCon, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Dim M_RecCount = M_Rs_ProdCompdet.RecordCount
        If M_RecCount > 0 Then
            Sk_DuplicateProdComp = True
        End If
        M_Rs_ProdCompdet.Close()
        PmsCon.Close()
    End Function

    Private Function SqlText(ByVal P_Value As Object) As String
        ' Appending "" turns a Nothing value into an empty string, and single quotes are doubled
        ' so the value can sit inside a quoted SQL literal.
        Return CStr(P_Value & "").Replace("'", "''")
    End Function

End Module
