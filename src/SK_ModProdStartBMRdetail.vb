' Support routines for the production batch record (ProdBMR) forms, working against the
' manufacturing database named by PmsConMfg. Product tables sit in a separate Access main file.
' Sk_ProdBMRMainDbRef uses Sk_ProdBMRConnectionPart to build a bracketed external-database prefix,
' which the preview statements and product lookups put before table names so one connection can
' join across both files. SK_PrepareProdBMRForm fills a new record's date and serial number, and
' Sk_GetBMRPrddetail copies one product's details and pack figures onto the form. Forms are passed
' late bound, so their controls are resolved at run time.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports ADODB
Partial Module SK_ModProdStartBMRdetail
    ''' <summary>
    ''' Returns the trimmed value of the first ;-separated part whose key matches P_Key, ignoring
    ''' case, for example ("Provider=X; Data Source = a.accdb", "data source") gives "a.accdb". It
    ''' returns an empty string when the string is Nothing or no part matches. Parts with no = or
    ''' beginning with = are skipped, and a value that itself holds ; is cut at it.
    ''' </summary>
    Private Function Sk_ProdBMRConnectionPart(ByVal P_ConnectionString As String, ByVal P_Key As String) As String
        If IsNothing(P_ConnectionString) = True Then Return ""
        Dim A_Parts As String() = P_ConnectionString.Split(CChar(";"))
        For Each A_One As String In A_Parts
            Dim A_KeyEnd As Integer = A_One.IndexOf(CChar("="))
            If A_KeyEnd > 0 Then
                Dim A_Key As String = A_One.Substring(0, A_KeyEnd).Trim()
                If String.Compare(A_Key, P_Key, True) = 0 Then Return A_One.Substring(A_KeyEnd + 1).Trim()
            End If
        Next
        Return ""
    End Function
    Private Function Sk_ProdBMRMainDbRef(ByVal P_MfgCon As OleDbConnection) As String
        Dim A_Cnn As String = ADOStrcnn.Trim()
        If A_Cnn = "" Then
            ' A failure reading G_Con is ignored and leaves A_Cnn empty, so both parts below come
            ' back empty and the fallbacks apply.
            On Error Resume Next
            A_Cnn = G_Con.ConnectionString
            On Error GoTo 0
        End If
        Dim A_DataSource As String = Sk_ProdBMRConnectionPart(A_Cnn, "Data Source")
        Dim A_Pwd As String = Sk_ProdBMRConnectionPart(A_Cnn, "Jet OLEDB:Database Password")
        If A_DataSource = "" Then
            ' With no data source in either string, the main file is taken to sit beside the
            ' manufacturing database, named by the File entry from makeMainFile plus ".accdb".
            A_DataSource = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(P_MfgCon.DataSource), makeMainFile(P_MfgCon)("File") & ".accdb")
        End If
        If A_Pwd = "" Then A_Pwd = D_Pwd
        ' The bracketed Jet/ACE form names another Access file, so a query run on the
        ' manufacturing connection can read "[...].[product]" from it.
        Return "[; PWD=" & A_Pwd & ";DATABASE=" & A_DataSource & "]"
    End Function
    ''' <summary>
    ''' The print preview's statements of the batch records whose P_Key (Sno or Prodno) is the one ?:
    ''' each record with its product's name, then its equipment, requisition and manufacturing lines
    ''' with the names of their masters.
    ''' </summary>
    Friend Function Sk_ProdBMRPreviewSql(ByVal P_Key As String) As String()
        ' The connection is built only so its DataSource can serve the fallback path, and it is
        ' never opened here.
        Dim A_Product As String = Sk_ProdBMRMainDbRef(New OleDbConnection(PmsConMfg)) & ".[product] a"
        ' P_Key is pasted in as a column name, so it must be a ProdBMR column. The value is bound
        ' to the single ? that each of the four statements carries.
        Dim A_Where As String = " Where ProdBMR." & P_Key & " = ?"
        ' The statements are returned in the order header, equipment, requisition, manufacturing.
        ' Left joins keep lines whose master row is missing, giving a null name. Detail lines sort
        ' by Sno first because a Prodno key can match several records.
        Return {"Select ProdBMR.*, a.Pname From ProdBMR Left Join " & A_Product & " On ProdBMR.Pno1 = a.Pno1" & A_Where,
                "Select ProdBMREqdetail.*, Eqmaster.Name From (ProdBMREqdetail Inner Join ProdBMR On ProdBMREqdetail.Sno = ProdBMR.Sno) Left Join Eqmaster On ProdBMREqdetail.Equipment = Eqmaster.Sno" & A_Where & " Order By ProdBMREqdetail.Sno, ProdBMREqdetail.Slno",
                "Select ProdBMRReqdetail.*, a.Pname From (ProdBMRReqdetail Inner Join ProdBMR On ProdBMRReqdetail.Sno = ProdBMR.Sno) Left Join " & A_Product & " On ProdBMRReqdetail.Pno1 = a.Pno1" & A_Where & " Order By ProdBMRReqdetail.Sno, ProdBMRReqdetail.Slno",
                "Select ProdBMRMfgdetail.*, BMRSteps.Sname As Stepname, BMRProcedure.Sname As Prcd From ((ProdBMRMfgdetail Inner Join ProdBMR On ProdBMRMfgdetail.Sno = ProdBMR.Sno) Left Join BMRSteps On ProdBMRMfgdetail.Stepno = BMRSteps.Sno) Left Join BMRProcedure On ProdBMRMfgdetail.[Procedure] = BMRProcedure.Sno" & A_Where & " Order By ProdBMRMfgdetail.Sno, ProdBMRMfgdetail.ItemPos"}
    End Function
    Public Sub SK_PrepareProdBMRForm(ByVal frm)
        Dim A_ConMfg As New ADODB.Connection
        A_ConMfg.Open(PmsConMfg)

        ' The date is set first because its text is passed on to number the record against the
        ' Sdate column.
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")

        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "ProdBMR", A_ConMfg, frm.MaskEdBox1.Text, "Sdate")

        A_ConMfg.Close()
    End Sub
    ''' <summary>
    ''' Fills the product fields of frm for product P_Pno and returns no value.
    ''' </summary>
    Function Sk_GetBMRPrddetail(ByVal frm, ByRef P_Pno)
        Dim K1, K2, A_Pack1, A_Pack2, A_Cnt, A_Pcnt As Integer

        Dim ADTM As New OleDbCommand
        Dim ADTA As New OleDbDataAdapter
        Dim ACnn As New OleDbConnection
        Dim ADT As New DataTable
        Dim ADT1 As New DataTable

        ACnn.ConnectionString = PmsConMfg
        ACnn.Open()


        ' The labels and Text17 are cleared so a product without rows shows blanks. Text3 is not
        ' cleared, so it keeps its old name when no Product row is found.
        frm.Label8.Text = ""                'Dwarning
        frm.Label10.Text = ""               'Sstorage
        frm.Label12.Text = ""               'shelfLife
        frm.Label14.Text = ""               'validup to
        frm.Label16.Text = ""               'LICENCE no
        frm.Label18.Text = ""                'Generic Strength 
        frm.Text17.Text = ""                'Product Master Text Format  


        ' Pno1 is compared through Val while the key is sent as a string. Only the first matching
        ' row feeds the labels.
        Dim A_ProductDetail As String = "Select * From " & Sk_ProdBMRMainDbRef(ACnn) & ".[ProductDetail] Where Val(Pno1) = ?"

        ADTA.SelectCommand = New OleDbCommand(A_ProductDetail, ACnn)
        ADTA.SelectCommand.Parameters.AddWithValue("?", Convert.ToString(P_Pno))
        ADTA.Fill(ADT)
        A_Cnt = ADT.Rows.Count

        If A_Cnt > 0 Then

            ' ToString turns a DBNull into an empty string, so a null column leaves its label
            ' empty whichever branch runs.
            If IsDBNull(ADT.Rows(0)("GenericName").ToString()) = False Then
                frm.Label18.Text = ADT.Rows(0)("GenericName").ToString()
            Else
                frm.Label18.Text = ""
            End If

            If IsDBNull(ADT.Rows(0)("MfgLicNo").ToString()) = False Then
                frm.Label16.Text = ADT.Rows(0)("MfgLicNo").ToString()
            Else
                frm.Label16.Text = ""
            End If


            If IsDBNull(ADT.Rows(0)("Validupto").ToString()) = False Then
                frm.Label14.Text = ADT.Rows(0)("Validupto").ToString()
            Else
                frm.Label14.Text = ""
            End If

            If IsDBNull(ADT.Rows(0)("ShelfLife").ToString()) = False Then
                frm.Label12.Text = ADT.Rows(0)("ShelfLife").ToString()
            Else
                frm.Label12.Text = ""
            End If

            If IsDBNull(ADT.Rows(0)("StoreCond").ToString()) = False Then
                frm.Label10.Text = ADT.Rows(0)("StoreCond").ToString()
            Else
                frm.Label10.Text = ""
            End If

            If IsDBNull(ADT.Rows(0)("DWarning").ToString()) = False Then
                frm.Label8.Text = ADT.Rows(0)("DWarning").ToString()
            Else
                frm.Label8.Text = ""
            End If

        End If
        ADT.Dispose()

        Dim A_Product As String = "Select * From " & Sk_ProdBMRMainDbRef(ACnn) & ".[Product] Where Val(Pno1) = ?"

        ADTA.SelectCommand = New OleDbCommand(A_Product, ACnn)
        ADTA.SelectCommand.Parameters.AddWithValue("?", Convert.ToString(P_Pno))
        ' A second table is filled because ADT was disposed after the detail lookup.
        ADTA.Fill(ADT1)
        A_Cnt = ADT1.Rows.Count


        If A_Cnt > 0 Then

            ' Here the raw value is tested, so a null pack gives 0 and the count below becomes 0.
            If IsDBNull(ADT1.Rows(0)("Pack1")) = False Then
                A_Pack1 = CInt(ADT1.Rows(0)("Pack1").ToString())
            Else
                A_Pack1 = 0
            End If

            If IsDBNull(ADT1.Rows(0)("Pack2")) = False Then
                A_Pack2 = CInt(ADT1.Rows(0)("Pack2").ToString())
            Else
                A_Pack2 = 0
            End If

            ' The pack count is Pack1 times Pack2, shown with two decimals: Pack1 10 and Pack2 3
            ' give "30.00".
            A_Pcnt = Val(A_Pack1) * Val(A_Pack2)

            frm.Text17.Text = Format(Val(A_Pcnt), "########0.00")

            If IsDBNull(ADT1.Rows(0)("Pname").ToString()) = False Then
                frm.Text3.Text = ADT1.Rows(0)("Pname").ToString()
            Else
                frm.Text3.Text = ""
            End If
        End If
        ADT1.Dispose()
        ' The connection is closed only after both lookups finish, and both tables are disposed
        ' before it.
        ACnn.Close()
    End Function


End Module
