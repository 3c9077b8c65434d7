Option Compare Text

''' <summary>
''' An intimation slip is one ISlip row keyed by Sno: the sample of one product and batch, taken
''' from a processing record (type FINISHED) or a purchase line (any other type), at one sample
''' stage. All work goes through PmsConMfg; main database tables are reached through
''' Sk_ISlipMainDbRef. Values go into new SQL as parameters, or as numbers read through Val.
''' </summary>
Module Sk_ModISlip

    '==========================================================================================================
    Private Function Sk_ISlipMainDbRef() As String
    '==========================================================================================================
        ' The main file's external-database prefix, as the requisition return builds it.
        Sk_ISlipMainDbRef = Sk_RqReturnMainDbRef(New System.Data.OleDb.OleDbConnection(PmsConMfg))
    End Function

    '==========================================================================================================
    Private Function Sk_ISlipTable(ByVal P_Sql As String, ByVal ParamArray P_Values() As Object) As System.Data.DataTable
    '==========================================================================================================
        ' Runs a select on the manufacturing database; each ? takes the next value.
        Dim m_dt As New System.Data.DataTable
        Using m_Con As New System.Data.OleDb.OleDbConnection(PmsConMfg)
            m_Con.Open()
            Dim m_Cmd As New System.Data.OleDb.OleDbCommand(P_Sql, m_Con)
            For Each m_Value As Object In P_Values
                m_Cmd.Parameters.AddWithValue("?", m_Value)
            Next
            Dim m_Da As New System.Data.OleDb.OleDbDataAdapter(m_Cmd)
            m_Da.Fill(m_dt)
            m_Con.Close()
        End Using
        Return m_dt
    End Function

    '==========================================================================================================
    Private Sub Sk_ISlipExecute(ByVal P_Sql As String, ByVal ParamArray P_Values() As Object)
    '==========================================================================================================
        Using m_Con As New System.Data.OleDb.OleDbConnection(PmsConMfg)
            m_Con.Open()
            Dim m_Cmd As New System.Data.OleDb.OleDbCommand(P_Sql, m_Con)
            For Each m_Value As Object In P_Values
                m_Cmd.Parameters.AddWithValue("?", m_Value)
            Next
            m_Cmd.ExecuteNonQuery()
            m_Con.Close()
        End Using
    End Sub

    '==========================================================================================================
    Private Function Sk_ISlipDateText(ByVal P_Value As Object, ByVal P_Format As String) As String
    '==========================================================================================================
        If IsDBNull(P_Value) OrElse IsNothing(P_Value) OrElse Not IsDate(P_Value) Then Return ""
        Return Format(CDate(P_Value), P_Format)
    End Function

    '==============================================================================================================================
    Public Sub Sk_PrepareISlipForm(ByVal frm As SK_FrmISlip)
    '==============================================================================================================================
        ' A blank slip: today's date, the entry boxes and the source labels empty, the button in
        ' Accept mode.
        On Error Resume Next
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        Sk_ClearISlipForm(frm)
    End Sub

    '==============================================================================================================================
    Private Sub Sk_ClearISlipForm(ByVal frm As SK_FrmISlip)
    '==============================================================================================================================
        On Error Resume Next
        frm.Text9.Text = ""
        frm.Text18.Text = ""
        frm.Text5.Text = ""
        frm.Text22.Text = ""
        frm.Text6.Text = ""
        frm.Text4.Text = ""
        frm.Text10.Text = ""
        frm.Text11.Text = ""
        frm.Text15.Text = ""
        frm.ArDate.Text = ""
        frm.Text16.Text = ""
        frm.Text17.Text = ""
        Sk_ClearISlipSource(frm)
        frm.Command2.Text = "&Accept"
    End Sub

    '==============================================================================================================================
    Private Sub Sk_ClearISlipSource(ByVal frm As SK_FrmISlip)
    '==============================================================================================================================
        ' Frame5: batch, batch size, mfg/exp date, source number and date, invoice, group, mfg by,
        ' supplied by.
        For Each m_Label As Label In New Label() {frm.Label8, frm.Label10, frm.Label13, frm.Label15, frm.Label24, frm.Label26, frm.Label28, frm.Label30, frm.Label18, frm.Label20, frm.Label22}
            m_Label.Text = ""
        Next
    End Sub

    '=======================================================================================================================
    Public Sub Sk_GetISlipTypedetail(ByVal frm As SK_FrmISlip)
    '=======================================================================================================================
        ' The slip type in Text12 gives the source type (Text2: FINISHED or a purchase type), the
        ' number prefix (Text14) and the start number (Text13).
        On Error Resume Next
        Dim m_dt As System.Data.DataTable = Sk_ISlipTable("Select * From ISliptype Where Sno = ?", Val(frm.Text12.Text))
        If m_dt.Rows.Count > 0 Then
            frm.Text2.Text = m_dt.Rows(0)("Type").ToString()
            frm.Text14.Text = m_dt.Rows(0)("Prefix").ToString()
            If m_dt.Rows(0)("Startno").ToString() <> "" Then frm.Text13.Text = m_dt.Rows(0)("Startno").ToString()
        End If
        m_dt.Dispose()
    End Sub

    '==========================================================================================================================
    Public Sub Sk_AcceptISlipRefno(ByVal frm As SK_FrmISlip)
    '==========================================================================================================================
        On Error Resume Next
        Dim m_Response As MsgBoxResult
        Dim aMsg As String
        Dim m_Ardate As Object = DBNull.Value

        If frm.Text1.Text.Trim() = "" Then
            MsgBox("Please Enter Ref No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
        ElseIf frm.Text20.Text.Trim() = "" Then
            MsgBox("Please Enter I.Slip Type ???", MsgBoxStyle.Information)
            frm.Text20.Focus()
        ElseIf frm.Text9.Text.Trim() = "" Then
            MsgBox("Please Enter Sample Stage ???", MsgBoxStyle.Information)
            frm.Text9.Focus()
        ElseIf frm.Text6.Text.Trim() = "" Or Val(frm.Text4.Text) = 0 Then
            MsgBox("Please Select Product ???", MsgBoxStyle.Information)
            frm.Text6.Focus()
        Else
            aMsg = frm.Command2.Text.Trim()
            ' "&Accept" shows as "    Accept !!! " and the question line.
            aMsg = Space(4) & Mid(aMsg, 2, aMsg.Length) & " !!! " & Chr(13) & "Are You Sure ?"
            m_Response = MsgBox(aMsg, MsgBoxStyle.Information + MsgBoxStyle.YesNo, " Intimation Slip")
            If m_Response <> MsgBoxResult.Yes Then Exit Sub

            If IsDate(frm.ArDate.Text) Then m_Ardate = CDate(frm.ArDate.Text)
            Dim m_Values() As Object = {frm.MaskEdBox1.Value.Date, Val(frm.Text12.Text), Val(frm.Text4.Text), frm.Label8.Text.Trim(), Val(frm.Text10.Text), frm.Label24.Text.Trim(), frm.Text15.Text.Trim(), frm.Text11.Text.Trim(), Val(frm.Text18.Text), Val(frm.Text22.Text), m_Ardate, frm.Text16.Text.Trim(), frm.Text17.Text.Trim(), frm.Text1.Text.Trim()}

            ' The slip is updated when its Sno exists, otherwise inserted.
            If Sk_ISlipTable("Select Sno From ISlip Where Sno = ?", frm.Text1.Text.Trim()).Rows.Count > 0 Then
                Sk_ISlipExecute("Update ISlip Set Sdate = ?, [Type] = ?, Pno1 = ?, Batchno = ?, SampleQty = ?, psno = ?, ARno = ?, Testrequired = ?, Stage = ?, Prodno = ?, Ardate = ?, Analyzedby = ?, Result = ? Where Sno = ?", m_Values)
            Else
                Sk_ISlipExecute("Insert Into ISlip (Sdate, [Type], Pno1, Batchno, SampleQty, psno, ARno, Testrequired, Stage, Prodno, Ardate, Analyzedby, Result, Sno) Values (?,?,?,?,?,?,?,?,?,?,?,?,?,?)", m_Values)
            End If

            ' A new slip moves on to the next number; a modified one stays on screen.
            If frm.Command2.Text = "&Accept" Then
                Dim mycon1 As New ADODB.Connection
                mycon1.Open(PmsConMfg)
                frm.Text1.Text = SK_NewMultiSeriesNo(frm.Text14.Text, "Sno", "ISlip", mycon1, frm.MaskEdBox1.Text, "Sdate", CLng(Val(frm.Text13.Text)))
                mycon1.Close()
                frm.Text9.Focus()
            Else
                frm.Text1.Focus()
            End If
        End If
    End Sub

    '==========================================================================================================================
    Public Sub SK_DeleteISlipRefno(ByVal frm As SK_FrmISlip)
    '==========================================================================================================================
        On Error Resume Next
        If frm.Text1.Text.Trim() = "" Then Exit Sub
        If Sk_ISlipTable("Select Sno From ISlip Where Sno = ?", frm.Text1.Text.Trim()).Rows.Count = 0 Then
            MsgBox("Ref No. Not Found ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If MsgBox("    Delete !!! " & Chr(13) & "Are You Sure ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, " Intimation Slip") <> MsgBoxResult.Yes Then Exit Sub
        Sk_ISlipExecute("Delete From ISlip Where Sno = ?", frm.Text1.Text.Trim())
        Sk_ClearISlipForm(frm)
        frm.Text1.Focus()
    End Sub

    '========================================================================================================================
    Public Sub SK_GetPrevISlipRefno(ByVal frm As SK_FrmISlip)
    '========================================================================================================================
        ' Loads the slip whose number is in Text1. An unknown number leaves a blank slip in Accept
        ' mode with the type boxes as they are.
        On Error Resume Next
        Sk_ClearISlipForm(frm)
        Dim m_dt As System.Data.DataTable = Sk_ISlipTable("Select ISlip.*, ISliptype.Sname As Typename, SampleStage.Sname As Stagename From (ISlip Left Join ISliptype On ISlip.[Type] = ISliptype.Sno) Left Join SampleStage On ISlip.Stage = SampleStage.Sno Where ISlip.Sno = ?", frm.Text1.Text.Trim())
        If m_dt.Rows.Count = 0 Then m_dt.Dispose() : Exit Sub
        Dim m_Row As System.Data.DataRow = m_dt.Rows(0)

        If IsDate(m_Row("Sdate")) Then frm.MaskEdBox1.Text = Format(CDate(m_Row("Sdate")), "dd/MM/yyyy")
        If m_Row("Type").ToString() <> frm.Text12.Text Then
            frm.Text12.Text = m_Row("Type").ToString()
            frm.Text20.Text = m_Row("Typename").ToString()
            Sk_GetISlipTypedetail(frm)
        End If
        frm.Text9.Text = m_Row("Stagename").ToString()
        frm.Text18.Text = m_Row("Stage").ToString()
        frm.Text22.Text = m_Row("Prodno").ToString()
        If Val(frm.Text22.Text) > 0 Then
            Dim m_Ps As System.Data.DataTable = Sk_ISlipTable("Select ProtocolName From ProdStart Where Sno = ?", Val(frm.Text22.Text))
            If m_Ps.Rows.Count > 0 Then frm.Text5.Text = m_Ps.Rows(0)("ProtocolName").ToString()
        End If
        frm.Text4.Text = m_Row("Pno1").ToString()
        Dim m_Pr As System.Data.DataTable = Sk_ISlipTable("Select Pname From " & Sk_ISlipMainDbRef() & ".[Product] Where Pno1 = ?", Val(frm.Text4.Text))
        If m_Pr.Rows.Count > 0 Then frm.Text6.Text = m_Pr.Rows(0)("Pname").ToString()
        frm.Text10.Text = m_Row("SampleQty").ToString()
        frm.Text11.Text = m_Row("Testrequired").ToString()
        frm.Text15.Text = m_Row("ARno").ToString()
        frm.ArDate.Text = Sk_ISlipDateText(m_Row("Ardate"), "dd/MM/yyyy")
        frm.Text16.Text = m_Row("Analyzedby").ToString()
        frm.Text17.Text = m_Row("Result").ToString()

        ' The source labels come from the processing record or purchase line the slip names.
        Sk_ISlipSourceDetail(frm, m_Row("psno").ToString(), m_Row("Batchno").ToString())
        frm.Command2.Text = "&Modify"
        m_dt.Dispose()
    End Sub

    '==============================================================================================================================
    Private Sub Sk_ISlipSourceDetail(ByVal frm As SK_FrmISlip, ByVal P_Psno As String, ByVal P_Batch As String)
    '==============================================================================================================================
        ' Fills Frame5 from the source of product Text4: for FINISHED the processing record, else
        ' the purchase line. With P_Psno blank the latest record of the product (and batch, when
        ' given) is taken.
        On Error Resume Next
        Dim m_Sql As String
        Dim m_Values As New List(Of Object)
        m_Values.Add(Val(frm.Text4.Text))
        If frm.Text2.Text = "FINISHED" Then
            m_Sql = "Select processing.Sno As Psno, processing.dateofprocessing As Pdate, '' As Invno, Null As Invdate, processing.Batchno As Batchno, processing.BatchSizeLt As Batchsize, processing.Mfgdate As Mfgdate, processing.Expdate As Expdate, a.Groupname As Groupname, a.mfg As Mfgby, '' As Suppliedby From processing Left Join " & Sk_ISlipMainDbRef() & ".[Product] a On processing.Pno1 = a.Pno1 Where processing.Pno1 = ?"
            If P_Psno.Trim() <> "" Then m_Sql = m_Sql & " And processing.Sno = ?" : m_Values.Add(Val(P_Psno))
            If P_Batch.Trim() <> "" Then m_Sql = m_Sql & " And processing.Batchno = ?" : m_Values.Add(P_Batch.Trim())
            m_Sql = m_Sql & " Order By processing.dateofprocessing Desc, processing.Sno Desc"
        Else
            Dim m_Main As String = Sk_ISlipMainDbRef()
            m_Sql = "Select b.Sno As Psno, b.Sdate As Pdate, b.Invno As Invno, b.Invdate As Invdate, c.Batchno As Batchno, c.qtybilled As Batchsize, c.Mfgdate As Mfgdate, c.Expdate As Expdate, a.Groupname As Groupname, c.Mfgby As Mfgby, d.Pname As Suppliedby From ((" & m_Main & ".[Purchasedetail] c Inner Join " & m_Main & ".[Purchase] b On c.Sno = b.Sno) Left Join " & m_Main & ".[Product] a On c.Pno1 = a.Pno1) Left Join " & m_Main & ".[Party] d On b.Pcode = d.Pcode Where c.Pno1 = ?"
            If P_Psno.Trim() <> "" Then m_Sql = m_Sql & " And b.Sno = ?" : m_Values.Add(P_Psno.Trim())
            If P_Batch.Trim() <> "" Then m_Sql = m_Sql & " And c.Batchno = ?" : m_Values.Add(P_Batch.Trim())
            m_Sql = m_Sql & " Order By b.Sdate Desc, b.Sno Desc"
        End If
        Sk_ClearISlipSource(frm)
        Dim m_dt As System.Data.DataTable = Sk_ISlipTable(m_Sql, m_Values.ToArray())
        If m_dt.Rows.Count > 0 Then
            Dim m_Row As System.Data.DataRow = m_dt.Rows(0)
            frm.Label24.Text = m_Row("Psno").ToString()
            frm.Label26.Text = Sk_ISlipDateText(m_Row("Pdate"), "dd/MM/yyyy")
            frm.Label28.Text = m_Row("Invno").ToString()
            frm.Label30.Text = Sk_ISlipDateText(m_Row("Invdate"), "dd/MM/yyyy")
            frm.Label8.Text = m_Row("Batchno").ToString()
            frm.Label10.Text = m_Row("Batchsize").ToString()
            frm.Label13.Text = Sk_ISlipDateText(m_Row("Mfgdate"), "MM/yyyy")
            frm.Label15.Text = Sk_ISlipDateText(m_Row("Expdate"), "MM/yyyy")
            frm.Label18.Text = m_Row("Groupname").ToString()
            frm.Label20.Text = m_Row("Mfgby").ToString()
            frm.Label22.Text = m_Row("Suppliedby").ToString()
        Else
            ' A slip whose source is gone still shows its own batch and source number.
            frm.Label24.Text = P_Psno
            frm.Label8.Text = P_Batch
        End If
        m_dt.Dispose()
    End Sub

    '==============================================================================================================================
    Private Function Sk_ISlipPickedCell(ByVal P_Col As Integer) As String
    '==============================================================================================================================
        ' A cell of the row just picked in the multi-column list; blank when the list was left
        ' without a pick.
        On Error Resume Next
        Sk_ISlipPickedCell = ""
        With SK_FrmMulticolSelection
            If Val(.Text2.Text) = 0 And .Text1.Text.Trim() <> "" Then Sk_ISlipPickedCell = .MSHFlexGrid1.get_TextMatrix(.MSHFlexGrid1.Row, P_Col)
        End With
    End Function

    '==============================================================================================================================
    Public Sub SK_GetFinProdDetailForIslip(ByVal frm As SK_FrmISlip)
    '==============================================================================================================================
        ' After a pick from the processing list (Processing No, P.Date, Product Name, Batch No. ...):
        ' the picked record's product, number, batch and details. Without a pick, the latest
        ' processing record of the product.
        On Error Resume Next
        If Sk_ISlipPickedCell(0) <> "" Then
            frm.Text4.Text = Sk_ISlipTable("Select Pno1 From processing Where Sno = ?", Val(Sk_ISlipPickedCell(0))).Rows(0)("Pno1").ToString()
            frm.Text6.Text = Sk_ISlipPickedCell(2)
        End If
        Sk_ISlipSourceDetail(frm, Sk_ISlipPickedCell(0), Sk_ISlipPickedCell(3))
    End Sub

    '==============================================================================================================================
    Public Sub SK_GetRawProdDetailForIslip(ByVal frm As SK_FrmISlip)
    '==============================================================================================================================
        ' After a pick from the purchase list (Pno1, S No., S.Date, INV No., INV Date, Product Name,
        ' Batch No. ...): the picked line's product, purchase number, batch and details. Without a
        ' pick, the latest purchase line of the product.
        On Error Resume Next
        If Sk_ISlipPickedCell(0) <> "" Then
            frm.Text4.Text = Sk_ISlipPickedCell(0)
            frm.Text6.Text = Sk_ISlipPickedCell(5)
        End If
        Sk_ISlipSourceDetail(frm, Sk_ISlipPickedCell(1), Sk_ISlipPickedCell(6))
    End Sub

    '==============================================================================================================================
    Public Function Sk_ISlipProductValidate(ByVal P_Refno As String, ByVal P_Pno As String, ByVal P_Psno As String, ByVal P_Batch As String, ByVal P_Type As String, ByVal P_Stage As String) As Boolean
    '==============================================================================================================================
        ' True when the product, source number and batch name a processing record (FINISHED) or a
        ' purchase line, and no other slip has taken that sample at the same stage.
        On Error Resume Next
        Sk_ISlipProductValidate = False
        If Val(P_Pno) = 0 Or P_Psno.Trim() = "" Then Exit Function
        Dim m_dt As System.Data.DataTable
        If P_Type.Trim() = "FINISHED" Then
            m_dt = Sk_ISlipTable("Select Sno From processing Where Pno1 = ? And Sno = ? And Batchno = ?", Val(P_Pno), Val(P_Psno), P_Batch.Trim())
        Else
            m_dt = Sk_ISlipTable("Select Sno From " & Sk_ISlipMainDbRef() & ".[Purchasedetail] Where Pno1 = ? And Sno = ? And Batchno = ?", Val(P_Pno), P_Psno.Trim(), P_Batch.Trim())
        End If
        If m_dt.Rows.Count = 0 Then Exit Function
        m_dt = Sk_ISlipTable("Select Sno From ISlip Where Pno1 = ? And psno = ? And Batchno = ? And Stage = ? And Sno <> ?", Val(P_Pno), P_Psno.Trim(), P_Batch.Trim(), Val(P_Stage), P_Refno.Trim())
        Sk_ISlipProductValidate = (m_dt.Rows.Count = 0)
    End Function

    '==============================================================================================================================
    Public Function Sk_ProcessingProdSql(ByVal P_Stage As Double) As String
    '==============================================================================================================================
        ' The processing records (Processing No, P.Date, Product Name, Batch No., Batch Size, Mfg
        ' Date, Exp Date, Plan For Processing, Prod Start No., Group Name, Mfg By, Supplied By)
        ' that have no slip at stage P_Stage yet. The stage goes in as a number read through Val.
        Sk_ProcessingProdSql = "Select processing.Sno As Sno, Format(processing.dateofprocessing,'dd/mm/yyyy') As Pdate, a.Pname As Pname, processing.Batchno As Batchno, processing.BatchSizeLt As Batchsize, Format(processing.Mfgdate,'mm/yyyy') As Mfgdate, Format(processing.Expdate,'mm/yyyy') As Expdate, processing.planforprocessing As Planforprocessing, processing.Prodno As Prodno, a.Groupname As Groupname, a.mfg As Mfgby, '' As Suppliedby From processing Left Join " & Sk_ISlipMainDbRef() & ".[Product] a On processing.Pno1 = a.Pno1 Where processing.Sno Not In (Select Val(psno) From ISlip Where Stage = " & Val(P_Stage) & " And Val(Pno1) = processing.Pno1) Order By processing.dateofprocessing, processing.Sno"
    End Function

    '==============================================================================================================================
    Public Function SK_PurchProdSql(ByVal P_Stage As Double, ByVal P_Type As String) As String
    '==============================================================================================================================
        ' The purchase lines (Pno1, S No., S.Date, INV No., INV Date, Product Name, Batch No., Batch
        ' size, Mfg Date, Exp Date, Group Name, Mfg By, Supplied By) of products whose group is of
        ' the slip's type (ProdGroupType.Type, matched on its first letter: RAW gives R, PACKING P)
        ' and that have no slip at stage P_Stage yet.
        Dim m_Main As String = Sk_ISlipMainDbRef()
        Dim m_Type As String = Left(P_Type.Trim(), 1).Replace("'", "''")
        SK_PurchProdSql = "Select c.Pno1 As Pno1, b.Sno As Sno, Format(b.Sdate,'dd/mm/yyyy') As Sdate, b.Invno As Invno, Format(b.Invdate,'dd/mm/yyyy') As Invdate, a.Pname As Pname, c.Batchno As Batchno, c.qtybilled As Batchsize, Format(c.Mfgdate,'mm/yyyy') As Mfgdate, Format(c.Expdate,'mm/yyyy') As Expdate, a.Groupname As Groupname, c.Mfgby As Mfgby, d.Pname As Suppliedby From ((" & m_Main & ".[Purchasedetail] c Inner Join " & m_Main & ".[Purchase] b On c.Sno = b.Sno) Left Join " & m_Main & ".[Product] a On c.Pno1 = a.Pno1) Left Join " & m_Main & ".[Party] d On b.Pcode = d.Pcode Where a.Groupname In (Select Groupname From ProdGroupType Where Ltrim(Rtrim(Type)) = '" & m_Type & "') And b.Sno Not In (Select psno From ISlip Where Stage = " & Val(P_Stage) & " And Val(Pno1) = c.Pno1 And Batchno = c.Batchno) Order By b.Sdate, b.Sno"
    End Function

    '==============================================================================================================================
    Public Function SK_ModlslipSource(Optional ByVal P_Type As Integer = 0) As String
    '==============================================================================================================================
        ' The production runs to take a sample of: the same list (and columns) as the requisition
        ' slip's, P_Type 1 giving only runs not yet complete.
        SK_ModlslipSource = Sk_ModRqTable.SK_ProdStartRSource(P_Type)
    End Function

    '==============================================================================================================================
    Public Function SK_ModIslipvalidate(ByVal P_Startnobox As TextBox, ByVal P_Pnobox As TextBox, ByVal P_Namebox As TextBox) As Boolean
    '==============================================================================================================================
        ' Text5 holds the protocol name picked from the run list (column 11), or a run number
        ' typed in. The run's number goes to P_Startnobox and its product to P_Pnobox. A blank box
        ' is valid and clears both.
        On Error Resume Next
        If P_Namebox.Text.Trim() = "" Then
            P_Startnobox.Text = ""
            P_Pnobox.Text = "0"
            Return True
        End If
        Dim m_dt As System.Data.DataTable = Sk_ISlipTable("Select ProdStart.Sno As Sno, ProdStart.ProtocolName As ProtocolName, batchtabledetail2.Pno As Pno1 From ProdStart Left Join batchtabledetail2 On ProdStart.ProtocolName = batchtabledetail2.batchtablename Where Ltrim(Rtrim(ProdStart.ProtocolName)) = ? Or ProdStart.Sno = ? Order By ProdStart.Sdate Desc, ProdStart.Sno Desc", P_Namebox.Text.Trim(), Val(P_Namebox.Text))
        If m_dt.Rows.Count > 0 Then
            P_Startnobox.Text = m_dt.Rows(0)("Sno").ToString()
            P_Pnobox.Text = m_dt.Rows(0)("Pno1").ToString()
            P_Namebox.Text = m_dt.Rows(0)("ProtocolName").ToString()
            SK_ModIslipvalidate = True
        Else
            SK_ModIslipvalidate = False
        End If
        m_dt.Dispose()
    End Function

    '==============================================================================================================================
    Public Function Sk_ISlipRefnoGridSQLAll(ByVal frm As SK_FrmISlip) As String
    '==============================================================================================================================
        ' Every slip: REF NO, REF DATE, PRODUCT NAME, BATCH NO, SAMPLE QTY, TEST REQUIRED, TYPE.
        Sk_ISlipRefnoGridSQLAll = "Select ISlip.Sno As Sno, Format(ISlip.Sdate,'dd/mm/yyyy') As Sdate, a.Pname As Pname, ISlip.Batchno As Batchno, ISlip.SampleQty As SampleQty, ISlip.Testrequired As Testrequired, ISliptype.Sname As Typename From (ISlip Left Join " & Sk_ISlipMainDbRef() & ".[Product] a On ISlip.Pno1 = a.Pno1) Left Join ISliptype On ISlip.[Type] = ISliptype.Sno Order By ISlip.Sdate, ISlip.Sno"
    End Function

    '****************ISLIP PRINTPREVIEW*************************
    Public Function SK_ISlipPrintPreview(ByRef P_Frm As Object, ByRef P_Sno As Object, Optional ByRef P_Type As Object = "", Optional ByRef P_Prodno As Short = 0, Optional ByRef P_Filename As String = "", Optional ByRef P_Rtype As Integer = 0, Optional ByRef P_PageType As Integer = 0)
        ' The slip with the names of its type, sample stage and product.
        Sk_ReportPreview(PmsConMfg, "ISlip", P_Sno, "Select ISlip.*, ISliptype.Sname As Typename, SampleStage.Sname As Stagename, a.Pname As Pname From ((ISlip Left Join ISliptype On ISlip.[Type] = ISliptype.Sno) Left Join SampleStage On ISlip.Stage = SampleStage.Sno) Left Join " & Sk_ISlipMainDbRef() & ".[Product] a On ISlip.Pno1 = a.Pno1 Where ISlip.Sno = ?")
    End Function

End Module
