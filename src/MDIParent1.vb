' Acts as the application's main window: on load it opens the shared ADO connection to the PMS10
' Access database beside the executable, and each menu item then creates and shows one form.
' Dbopen assigns the shared values File, WArea, ADOStrcnn and G_Con, and the link rebuild reads
' File later, so Dbopen has to run before any relink. Forms from the last four menu handlers open
' inside this window as MDI children, and the others open as independent top-level windows. Option
' Compare Text makes the = operator on strings case-insensitive in this file, but String methods
' such as Contains and Equals stay case-sensitive.
Option Compare Text
Imports System.IO

Public Class MDIParent1
    Private m_ChildFormNumber As Integer = 0

    ''' <summary>
    ''' The connection is set up first and the operator name is then stored in the shared
    ''' LoginOperator. Errors in either step are suppressed, so the window still appears.
    ''' </summary>
    Private Sub MDIParent1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Call Dbopen()
        LoginOperator = "programmer"
    End Sub

    ''' <summary>
    ''' Builds the database path and connection string from the executable's folder, then replaces
    ''' G_Con with a freshly opened connection. Because every error is resumed, a missing or locked
    ''' database leaves G_Con unopened and shows no message.
    ''' </summary>
    Public Sub Dbopen()
        On Error Resume Next
        WArea = My.Application.Info.DirectoryPath
        'file name
        File = WArea & "\PMS10"
        ADOStrcnn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & File & ".accdb;Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        ' A State of 1 is ADO's open state. A previous connection that is still open is closed
        ' before the reference is replaced, so it does not go on holding the database.
        If G_Con.State = 1 Then G_Con.Close()
        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        Exit Sub
        Resume Next
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handlers like this create a new instance on every click and show it without MdiParent.
    ''' Repeated clicks therefore open several independent copies outside the parent window.
    ''' </summary>
    Private Sub ProdLevel1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProdLevel1ToolStripMenuItem.Click
        Dim frm As New pmsFrmProdLevel1
        frm.Show()
    End Sub

    Private Sub ProdLevel2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProdLevel2ToolStripMenuItem.Click
        Dim frm As New pmsFrmProdLevel2
        frm.Show()
    End Sub

    Private Sub CheToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheToolStripMenuItem.Click
        Dim frm As New as_FrmChequeIssueDetail_091011
        frm.Show()
    End Sub

    Private Sub ChequeReceiveFromBankToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChequeReceiveFromBankToolStripMenuItem.Click
        Dim frm As New AS_frmChequeRevieveFromBank_091011
        frm.Show()
    End Sub

    Private Sub BankCopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BankCopyToolStripMenuItem.Click
        Dim frm As New as_frmbankcopy
        frm.Show()
    End Sub

    Private Sub SaleTypeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaleTypeToolStripMenuItem.Click
        Dim frm As New FrmSaletype
        frm.Show()
    End Sub

    Private Sub ProdGroupTypeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProdGroupTypeToolStripMenuItem.Click
        Dim frm As New JK_FrmProdGroupTypeJK
        frm.Show()
    End Sub

    Private Sub ProductionEntryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProductionEntryToolStripMenuItem.Click
        Dim frm As New JK_FrmProductionEntryJK
        frm.Show()
    End Sub

    Private Sub ProdLevel3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProdLevel3ToolStripMenuItem.Click
        Dim frm As New JK_FrmProductlevel3JK
        frm.Show()
    End Sub

    Private Sub ProdLevel4ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProdLevel4ToolStripMenuItem.Click
        Dim frm As New JK_FrmProductlevel4JK
        frm.Show()
    End Sub

    Private Sub ReceiptMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReceiptMasterToolStripMenuItem.Click
        Dim frm As New JK_FrmRecipeMasterJK
        frm.Show()
    End Sub

    Private Sub BankReconcilationfrmprToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BankReconcilationfrmprToolStripMenuItem.Click
        Dim frm As New kfrmpr
        frm.Show()
    End Sub

    Private Sub PackPlanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PackPlanToolStripMenuItem.Click
        Dim frm As New Packplan
        frm.Show()
    End Sub

    Private Sub CompositionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CompositionToolStripMenuItem.Click
        Dim frm As New pmscompositionmaster
        frm.Show()
    End Sub

    Private Sub FrmMoneyReceiptToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FrmMoneyReceiptToolStripMenuItem.Click
        Dim frm As New pmsFrmmoneyReceipt
        frm.Show()
    End Sub

    Private Sub PlaceEntryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PlaceEntryToolStripMenuItem.Click
        Dim frm As New pmsFrmPlaceEntry
        frm.Show()
    End Sub

    Private Sub GodownMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GodownMasterToolStripMenuItem.Click
        Dim frm As New pmsgodownmaster
        frm.Show()
    End Sub

    Private Sub GodownStructureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GodownStructureToolStripMenuItem.Click
        Dim frm As New PmsGodownStructure
        frm.Show()
    End Sub

    Private Sub ProductServeMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProductServeMasterToolStripMenuItem.Click
        Dim frm As New PmsproductserveMaster
        frm.Show()
    End Sub

    Private Sub UnitMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UnitMasterToolStripMenuItem.Click
        Dim frm As New PmsUnitMaster
        frm.Show()
    End Sub

    Private Sub VehicleMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VehicleMasterToolStripMenuItem.Click
        Dim frm As New pmsvehiclemaster
        frm.Show()
    End Sub

    Private Sub ProductDetailToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProductDetailToolStripMenuItem.Click
        Dim frm As New Product_detail
        frm.Show()
    End Sub

    Private Sub ProductMSRRateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProductMSRRateToolStripMenuItem.Click
        Dim frm As New ProductMSRRate
        frm.Show()
    End Sub

    Private Sub FactoryMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FactoryMasterToolStripMenuItem.Click
        Dim frm As New Rk_FrmFactoryMaster
        frm.Show()
    End Sub

    Private Sub CriteriaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CriteriaToolStripMenuItem.Click
        Dim frm As New Sk_FrmcreteriaJK
        frm.Show()
    End Sub

    Private Sub MLedgerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MLedgerToolStripMenuItem.Click
        Dim frm As New Sk_FrmMledger
        frm.Show()
    End Sub

    Private Sub NMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NMasterToolStripMenuItem.Click
        Dim frm As New Sk_FrmNmasterJK
        frm.Show()
    End Sub

    Private Sub PartyIntRateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PartyIntRateToolStripMenuItem.Click
        Dim frm As New SKP_FrmPartyIntrate
        frm.Show()
    End Sub

    Private Sub TargetPlanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TargetPlanToolStripMenuItem.Click
        Dim frm As New Target_Plan
        frm.Show()
    End Sub

    Private Sub TargetEntryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TargetEntryToolStripMenuItem.Click
        Dim frm As New pmsFrmTargetEntry
        frm.Show()
    End Sub

    Private Sub UpdateLinkToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateLinkToolStripMenuItem.Click
        ' Errors escaping the relink are suppressed; a link that cannot be re-created is reported inside it.
        On Error Resume Next
        JK_CreateLinkTableForMFG()
    End Sub

    ''' <summary>
    ''' Creates link tables inside the database opened by PmsConMfg, each pointing at the same-named
    ''' table in Newfile &amp; ".accdb". A table whose link already points there is left alone; any
    ''' other table in the list is dropped and re-created as a link. Errors on one table are
    ''' swallowed, a failed re-link is reported, and the next is tried.
    ''' </summary>
    Public Sub JK_CreateLinkTableForMFG()
        ' With LocalAttached False, the path logic below tries the UNC form of File before the
        ' local one.
        Dim LocalAttached As Boolean = False
        Dim AddTabllist As ArrayList = Nothing
        Dim acncn As New ADODB.Connection
        Try
            ' PmsConMfg names the database that receives the links. This is a separate connection
            ' from G_Con.
            acncn.ConnectionString = PmsConMfg
            acncn.Open()
            ' The list is built only after Open succeeds. If Open throws, AddTabllist stays
            ' Nothing, the Count read in the loop throws, and the outer Catch skips every table.
            AddTabllist = New ArrayList
            AddTabllist.Add("stock")
            AddTabllist.Add("taxplan")
            AddTabllist.Add("TaxStructure")
            AddTabllist.Add("product")
            AddTabllist.Add("party")
            AddTabllist.Add("unit")
            AddTabllist.Add("group")
            AddTabllist.Add("prodstockopening")
            AddTabllist.Add("productdetail")
            AddTabllist.Add("comp")
            AddTabllist.Add("purchase")
            AddTabllist.Add("purchasedetail")
            AddTabllist.Add("prodcompdetail")
        Catch ex As Exception
            Try
                If acncn.State <> ConnectionState.Closed Then acncn.Close()
            Catch ex1 As Exception
            End Try
        End Try
        ' An exception that the inner handlers do not catch ends the loop silently and leaves the
        ' later names unprocessed.
        Try
            Dim tblname As String = ""
            Dim Newfile As String = ""
            Try
                Newfile = File
                If Not LocalAttached Then
                    ' Turns the drive-letter path into a UNC path on this machine by dropping
                    ' everything up to the first colon. For example, File C:\Apps\PMS10 on machine
                    ' PC1 becomes \\PC1\Apps\PMS10. With no colon, IndexOf returns -1, so the
                    ' whole of File is appended after the machine name.
                    Newfile = "\\" & My.Computer.Name & File.Substring(File.IndexOf(":") + 1)
                    ' Falls back to the local path when no .accdb exists behind the UNC form, for
                    ' example when the folder is not shared.
                    If Not (System.IO.File.Exists(Newfile & ".accdb")) Then Newfile = File
                End If
            Catch ex As Exception
                Newfile = File
            End Try
            For r As Integer = 0 To AddTabllist.Count - 1
                tblname = ""
                tblname = AddTabllist(r).ToString
                ' Names containing MSYS, CONVERSION ERRORS or ParentNode are skipped, and none of
                ' the fixed names above match. Contains is case-sensitive despite Option Compare
                ' Text, so a name with lowercase msys would not be skipped.
                If (Not tblname.Contains("MSYS") And Not tblname.Contains("CONVERSION ERRORS") And Not tblname.Contains("ParentNode")) Then
                    Dim strPassword As String = "MS Access"
                    ' Sets the provider string stored on each link. It is plain "MS Access", or
                    ' has ";PWD=" and D_Pwd appended when D_Pwd is not blank after trimming.
                    If D_Pwd.Trim.Length > 0 Then strPassword = "MS Access;PWD=" & D_Pwd
                    ' A new Catalog and Table are made for each name, bound to the same open
                    ' connection, and released at the end of the iteration.
                    Dim cat As New ADOX.Catalog
                    Dim tbl As New ADOX.Table
                    cat.ActiveConnection = acncn
                    Try
                        Dim lockedfile As Boolean = False
                        Dim Ldsorce As String = ""
                        Try
                            ' When the table is absent or the property cannot be read, the empty
                            ' Catch leaves Ldsorce as "". The table is then treated as needing a
                            ' new link.
                            Ldsorce = CStr(cat.Tables(tblname).Properties("jet OLEDB:Link Datasource").Value)
                        Catch ex As Exception
                        End Try
                        If Ldsorce.Trim = "" Then
                            lockedfile = True
                        Else
                            ' Equals is an ordinal, case-sensitive comparison. A link to
                            ' c:\apps\pms10.accdb therefore does not match C:\Apps\PMS10.accdb,
                            ' and that table is rebuilt.
                            If Not Ldsorce.Equals(Newfile & ".accdb") Then lockedfile = True
                            If Not lockedfile Then
                                ' Only an exact match of the link source reaches here. The
                                ' existing table is kept and the loop moves on to the next name.
                                cat.Tables.Refresh()
                                cat = Nothing
                                tbl = Nothing
                                Continue For
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    ' Create Link makes the table a link, and Remote Table Name reuses the local
                    ' name. Each link therefore reads the same-named table in the source file.
                    tbl.Name = tblname
                    tbl.ParentCatalog = cat
                    tbl.Properties("jet OLEDB:Create Link").Value = True
                    tbl.Properties("jet OLEDB:Link Provider String").Value = strPassword
                    tbl.Properties("jet OLEDB:Link Datasource").Value = (Newfile & ".accdb")
                    tbl.Properties("jet OLEDB:Remote Table Name").Value = tblname
                    ' Append fails when a table of that name already exists, so the old one is
                    ' removed first. Delete errors are ignored so a missing table is fine. If
                    ' Append then fails, the table stays absent and a message names it.
                    Try
                        cat.Tables.Delete(tblname)
                    Catch ex As Exception
                    End Try
                    Try
                        cat.Tables.Append(tbl)
                    Catch ex As Exception
                        MsgBox("Link Not Updated : " & tblname & Chr(13) & ex.Message, MsgBoxStyle.Critical)
                    End Try
                    ' Refresh runs whether Append succeeded or failed, so the catalog reflects the
                    ' delete even when no new link was added.
                    cat.Tables.Refresh()
                    cat = Nothing
                    tbl = Nothing
                End If
            Next
        Catch ex As Exception
        End Try
        ' The connection is closed after the loop even if the list was never built or the loop
        ' stopped early.
        Try
            If acncn.State <> ConnectionState.Closed Then acncn.Close()
        Catch ex1 As Exception
        End Try
    End Sub

    Private Sub ProductionLadgerEntryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProductionLadgerEntryToolStripMenuItem.Click
        Dim frm As New SK_frmEqmaster
        ' Setting MdiParent before Show makes the form open inside this window's client area and
        ' close together with it.
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub RqTableToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RqTableToolStripMenuItem.Click
        Dim frm As New ColorProductMaster
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub MFGSTOCKToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MFGSTOCKToolStripMenuItem.Click
        Dim frm As New ECommerceProduct
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ProductInformationForEcomerceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProductInformationForEcomerceToolStripMenuItem.Click
        Dim frm As New SK_frmISlipType
        frm.MdiParent = Me
        frm.Show()
    End Sub
End Class
