' Gives a host application entry points for passing settings into this library and for opening its
' forms. The setter properties and InitializeConString write into G_Con, the two connection
' strings, Mytable328, LoginOperator, PMSFullScreen and a product-creation callback. Each method
' that takes a Connection stores it in G_Con before it constructs its form. The form then becomes
' an MDI child of the supplied parent, or a window owned by it, or a plain top-level window when
' no parent is passed. Option Compare Text makes any string comparison with =, < or Like in this
' file ignore case.
Option Compare Text

Imports ADODB
Imports Microsoft.Office.Interop.Access

''' <summary>
''' Members write values into the variables they name and open forms. PMSFullScreenVal is the only
''' member that gives a value back to the caller.
''' </summary>
Public Class Main
    ''' <summary>
    ''' Write-only, so the host can hand in its ADO Connection but cannot read it back through Main.
    ''' The Show methods that take a Connection write the same G_Con, so whichever assignment ran
    ''' last is the one in effect.
    ''' </summary>
    Public WriteOnly Property G_conJK() As Connection
        Set(ByVal value As Connection)
            G_Con = value
        End Set
    End Property
    ''' <summary>
    ''' Stores a DAO Recordset in Mytable328. Dao.Recordset is resolved relative to the imported
    ''' Access interop namespace. showProductionForm reads the Godown field of this recordset's
    ''' current row, so it must be set, and positioned on a row, before that method runs. Otherwise
    ''' the field access fails, and because showProductionForm has no error handler the exception
    ''' reaches its caller.
    ''' </summary>
    Public WriteOnly Property Mytable328JK() As Dao.Recordset
        Set(ByVal value As Dao.Recordset)
            Mytable328 = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only setter for LoginOperator. The string is stored exactly as given, with no trimming
    ''' and no check for an empty value.
    ''' </summary>
    Public WriteOnly Property LoginOperatorJK() As String
        Set(ByVal value As String)
            LoginOperator = value
        End Set
    End Property
    ''' <summary>
    ''' Sets both connection strings in one call. This has the same effect as assigning
    ''' Set_ADOStrcnn and then Set_PmsConMfg.
    ''' </summary>
    Public Sub InitializeConString(ByVal rADOStrcnn As String, ByVal rPmsConMfg As String)
        ' Any error raised by the assignments is ignored and execution moves on to the next
        ' statement, so this method never throws to its caller.
        On Error Resume Next
        ADOStrcnn = rADOStrcnn
        PmsConMfg = rPmsConMfg
    End Sub

    ''' <summary>
    ''' Use this when only PmsConMfg changes; ADOStrcnn keeps its previous value.
    ''' </summary>
    Public WriteOnly Property Set_PmsConMfg As String
        Set(ByVal value As String)
            PmsConMfg = value
        End Set
    End Property

    ''' <summary>
    ''' Changes only ADOStrcnn and leaves PmsConMfg as it was.
    ''' </summary>
    Public WriteOnly Property Set_ADOStrcnn As String
        Set(ByVal value As String)
            ADOStrcnn = value
        End Set
    End Property
    ''' <summary>
    ''' Stores a callback that receives a Form in Sk_RequisitionProductCreateNew, replacing any
    ''' earlier one. Assigning Nothing leaves no handler stored.
    ''' </summary>
    Public WriteOnly Property Set_ProductCreateHandler As Action(Of Form)
        Set(ByVal value As Action(Of Form))
            Sk_RequisitionProductCreateNew = value
        End Set
    End Property
    ''' <summary>
    ''' Read-write pass-through to PMSFullScreen with no validation, so the host can both set the
    ''' flag and query it.
    ''' </summary>
    Public Property PMSFullScreenVal As Boolean
        Get
            Return PMSFullScreen
        End Get
        Set(ByVal value As Boolean)
            PMSFullScreen = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the pattern the Show methods below repeat: store the connection, construct a fresh
    ''' form, attach it to mdiparent when one is given, then show it modelessly. A new instance is
    ''' built on every call, so calling twice opens two windows. The method returns as soon as the
    ''' form is visible.
    ''' </summary>
    Public Sub ShowConversionMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        ' Errors are suppressed here. If mdiparent is not an MDI container, or is not a Form at
        ' all, the MdiParent assignment fails silently and the form still opens as a top-level
        ' window.
        On Error Resume Next
        ' G_Con is assigned before the form's constructor runs. Any code in the form that reads
        ' G_Con while it is being built or loaded therefore sees this connection.
        G_Con = G_conx
        Dim mfrmPackEntry As New JK_FrmRecipeMasterJK
        ' mdiparent is typed Object. When present it is converted to a Form at run time for
        ' MdiParent, and WinForms raises an ArgumentException unless that parent has
        ' IsMdiContainer set.
        If Not IsNothing(mdiparent) Then
            mfrmPackEntry.MdiParent = mdiparent
        End If
        ' Setting Top to 0 and Left to 20 before Show gives a starting point of X 20, Y 0. For an
        ' MDI child these coordinates are measured inside the parent's client area.
        mfrmPackEntry.Top = 0
        mfrmPackEntry.Left = 20
        mfrmPackEntry.Show()
    End Sub
    ''' <summary>
    ''' Holds JK_FrmProductionEntryJK in a local variable. showProductionForm instead stores the
    ''' form in JK_FrmProductionEntry and adjusts its grids and fields, so this path leaves the form
    ''' with only its own defaults.
    ''' </summary>
    Public Sub ShowConversionEntry(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim mfrmPackEntry As New JK_FrmProductionEntryJK
        If Not IsNothing(mdiparent) Then
            mfrmPackEntry.MdiParent = mdiparent
        End If
        mfrmPackEntry.Top = 0
        mfrmPackEntry.Left = 20
        mfrmPackEntry.Show()
    End Sub
    Public Sub ShowProdGroupType(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim mfrmPackEntry As New JK_FrmProdGroupTypeJK
        If Not IsNothing(mdiparent) Then
            mfrmPackEntry.MdiParent = mdiparent
        End If
        mfrmPackEntry.Top = 0
        mfrmPackEntry.Left = 20
        mfrmPackEntry.Show()
    End Sub
    ''' <summary>
    ''' ShowProdLevel3 and ShowProdLevel4 differ only in the form type they construct. Both suppress
    ''' errors and place the form at X 20, Y 0.
    ''' </summary>
    Public Sub ShowProdLevel3(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim mfrmPackEntry As New JK_FrmProductlevel3JK
        If Not IsNothing(mdiparent) Then
            mfrmPackEntry.MdiParent = mdiparent
        End If
        mfrmPackEntry.Top = 0
        mfrmPackEntry.Left = 20
        mfrmPackEntry.Show()
    End Sub
    Public Sub ShowProdLevel4(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim mfrmPackEntry As New JK_FrmProductlevel4JK
        If Not IsNothing(mdiparent) Then
            mfrmPackEntry.MdiParent = mdiparent
        End If
        mfrmPackEntry.Top = 0
        mfrmPackEntry.Left = 20
        mfrmPackEntry.Show()
    End Sub

    ''' <summary>
    ''' Takes no connection and leaves G_Con unchanged, so whatever connection was stored last stays
    ''' in effect. Mytable328 must already have been set through Mytable328JK, because the Godown
    ''' check below reads it.
    ''' </summary>
    Public Sub showProductionForm(Optional ByVal mdiparent As Object = Nothing)
        ' The new instance replaces whatever JK_FrmProductionEntry held before. Any code that
        ' reads that variable afterwards reaches only the most recently opened production form.
        JK_FrmProductionEntry = New JK_FrmProductionEntryJK
        If Not IsNothing(mdiparent) Then
            JK_FrmProductionEntry.MdiParent = mdiparent
        End If
        ' New Point(0, 20) means X 0, Y 20, so this form opens 20 pixels down at the left edge.
        ' The Show methods that set Top 0 and Left 20 use the transposed position.
        JK_FrmProductionEntry.Location = New Point(0, 20)
        ' Both grid resize helpers receive the form before it is shown, so their changes are
        ' already in place when it first appears.
        JK_ResizeProcessOutDetailgrid(JK_FrmProductionEntry)
        JK_ResizeProcessInDetailgrid(JK_FrmProductionEntry)
        ' Tab order skips the serial number and date fields, but the user can still click into
        ' them.
        JK_FrmProductionEntry.Txtsno.TabStop = False
        ' Assigning a Date to Text converts it with the current culture's default format. The
        ' shown value therefore includes the time of day, and its layout depends on regional
        ' settings.
        JK_FrmProductionEntry.MTxtdate.Text = System.DateTime.Now
        JK_FrmProductionEntry.MTxtdate.TabStop = False
        ' With CausesValidation off, clicking BtnReject does not raise Validating on the control
        ' that is losing focus. The reject action can therefore be reached even while a field
        ' holds input that would fail validation.
        JK_FrmProductionEntry.BtnReject.CausesValidation = False
        ' When the Godown field of the current Mytable328 row is False, three inputs are disabled.
        ' Any other value leaves their Enabled state as the form's designer set it.
        If Mytable328.Fields("Godown").Value = False Then
            JK_FrmProductionEntry.TextBox8.Enabled = False
            JK_FrmProductionEntry.TxtIngodown.Enabled = False
            JK_FrmProductionEntry.TxtOutgodown.Enabled = False
        End If
        JK_FrmProductionEntry.Show()
        ' Focus is requested only after Show because a control on a form that is not yet visible
        ' cannot take focus.
        JK_FrmProductionEntry.TxtWmanager.Focus()
    End Sub

    ''' <summary>
    ''' Runs the same steps as the one-parameter overload. mdiparent is declared ByRef here, but the
    ''' body only reads it.
    ''' </summary>
    Public Sub showProductionForm(Optional ByRef mdiparent As Object = Nothing, Optional ByVal frm As Object = Nothing)
        JK_FrmProductionEntry = New JK_FrmProductionEntryJK
        If Not IsNothing(mdiparent) Then
            JK_FrmProductionEntry.MdiParent = mdiparent
        End If
        JK_FrmProductionEntry.Location = New Point(0, 20)
        JK_ResizeProcessOutDetailgrid(JK_FrmProductionEntry)
        JK_ResizeProcessInDetailgrid(JK_FrmProductionEntry)
        JK_FrmProductionEntry.Txtsno.TabStop = False
        JK_FrmProductionEntry.MTxtdate.Text = System.DateTime.Now
        JK_FrmProductionEntry.MTxtdate.TabStop = False
        JK_FrmProductionEntry.BtnReject.CausesValidation = False
        If Mytable328.Fields("Godown").Value = False Then
            JK_FrmProductionEntry.TextBox8.Enabled = False
            JK_FrmProductionEntry.TxtIngodown.Enabled = False
            JK_FrmProductionEntry.TxtOutgodown.Enabled = False
        End If
        JK_FrmProductionEntry.Show()
        JK_FrmProductionEntry.TxtWmanager.Focus()
    End Sub


    ''' <summary>
    ''' This method sets no position and has no error handler. If the MdiParent assignment fails
    ''' because the parent is not an MDI container, the exception goes to the caller and the form is
    ''' never shown.
    ''' </summary>
    Public Sub pmsShowFactoryMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmFactoryMaster As New Rk_FrmFactoryMaster
        If Not IsNothing(mdiparent) Then
            mfrmFactoryMaster.MdiParent = mdiparent
        End If
        mfrmFactoryMaster.Show()
    End Sub
    Public Sub pmsShowVehicleMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmvehiclemaster As New pmsvehiclemaster
        If Not IsNothing(mdiparent) Then
            mfrmvehiclemaster.MdiParent = mdiparent
        End If
        mfrmvehiclemaster.Show()
    End Sub
    Public Sub pmsShowCompositonMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmcompositionmaster As New pmscompositionmaster
        If Not IsNothing(mdiparent) Then
            mfrmcompositionmaster.MdiParent = mdiparent
        End If
        mfrmcompositionmaster.Show()
    End Sub
    Public Sub pmsShowUnitMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmunitmaster As New PmsUnitMaster
        If Not IsNothing(mdiparent) Then
            mfrmunitmaster.MdiParent = mdiparent
        End If
        mfrmunitmaster.Show()
    End Sub
    Public Sub pmsShowGodownMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmgodownmaster As New pmsgodownmaster
        If Not IsNothing(mdiparent) Then
            mfrmgodownmaster.MdiParent = mdiparent
        End If
        mfrmgodownmaster.Show()
    End Sub
    ''' <summary>
    ''' Named without the Show prefix but follows the same steps: store G_Con, attach the optional
    ''' MDI parent, then show.
    ''' </summary>
    Public Sub PmsShiftMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmshiftmaster As New SkFrmShiftMaster
        If Not IsNothing(mdiparent) Then
            mfrmshiftmaster.MdiParent = mdiparent
        End If
        mfrmshiftmaster.Show()
    End Sub
    Public Sub pmsShowProductServeMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmproductserve As New PmsproductserveMaster
        If Not IsNothing(mdiparent) Then
            mfrmproductserve.MdiParent = mdiparent
        End If
        mfrmproductserve.Show()
    End Sub
    Public Sub pmsShowGodownStructureMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmgodownstmaster As New PmsGodownStructure
        If Not IsNothing(mdiparent) Then
            mfrmgodownstmaster.MdiParent = mdiparent
        End If
        mfrmgodownstmaster.Show()
    End Sub

    Public Sub pmsShowFrmchequeIssuedetail(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmchequeIssuedetail As New as_FrmChequeIssueDetail_091011
        If Not IsNothing(mdiparent) Then
            mfrmchequeIssuedetail.MdiParent = mdiparent
        End If
        mfrmchequeIssuedetail.Show()
    End Sub

    ''' <summary>
    ''' Like its neighbours, this method needs an MDI container as parent; any other Form passed in
    ''' raises an exception before Show.
    ''' </summary>
    Public Sub pmsShowFrmChequeRevieveFromBank(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmChequeRevieve As New AS_frmChequeRevieveFromBank_091011
        If Not IsNothing(mdiparent) Then
            mfrmChequeRevieve.MdiParent = mdiparent
        End If
        mfrmChequeRevieve.Show()
    End Sub
    Public Sub pmsShowFrmTargetPlan(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmTargetPlan As New Target_Plan
        If Not IsNothing(mdiparent) Then
            mfrmTargetPlan.MdiParent = mdiparent
        End If
        mfrmTargetPlan.Show()
    End Sub
    Public Sub pmsShowpmsFrmSaletype(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmsaletype As New FrmSaletype
        If Not IsNothing(mdiparent) Then
            mfrmsaletype.MdiParent = mdiparent
        End If
        mfrmsaletype.Show()
    End Sub
    Public Sub pmsShowpmsFrmlaceEntryMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmplaceentry As New pmsFrmPlaceEntry
        If Not IsNothing(mdiparent) Then
            mfrmplaceentry.MdiParent = mdiparent
        End If
        mfrmplaceentry.Show()
    End Sub
    ''' <summary>
    ''' pmsShowpmsFrmProdLevel1Master and pmsShowpmsFrmProdLevel2Master differ only in the form
    ''' class they construct.
    ''' </summary>
    Public Sub pmsShowpmsFrmProdLevel1Master(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmproductlevel1 As New pmsFrmProdLevel1
        If Not IsNothing(mdiparent) Then
            mfrmproductlevel1.MdiParent = mdiparent
        End If
        mfrmproductlevel1.Show()
    End Sub
    Public Sub pmsShowpmsFrmProdLevel2Master(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmproductlevel2 As New pmsFrmProdLevel2
        If Not IsNothing(mdiparent) Then
            mfrmproductlevel2.MdiParent = mdiparent
        End If
        mfrmproductlevel2.Show()
    End Sub
    Public Sub pmsShowpmsFrmProductMSRRate(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmproductmsrrate As New ProductMSRRate
        If Not IsNothing(mdiparent) Then
            mfrmproductmsrrate.MdiParent = mdiparent
        End If
        mfrmproductmsrrate.Show()
    End Sub
    Public Sub pmsShowpmsFrmTargetEntryMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmtarget As New pmsFrmTargetEntry
        If Not IsNothing(mdiparent) Then
            mfrmtarget.MdiParent = mdiparent
        End If
        mfrmtarget.Show()
    End Sub
    Public Sub pmsShowpmsFrmBankcopyMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmbankcopy As New as_frmbankcopy
        If Not IsNothing(mdiparent) Then
            mfrmbankcopy.MdiParent = mdiparent
        End If
        mfrmbankcopy.Show()
    End Sub
    Public Sub pmsShowpmsFrmBankReconcilationMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmbankreconciliation As New kfrmpr
        If Not IsNothing(mdiparent) Then
            mfrmbankreconciliation.MdiParent = mdiparent
        End If
        mfrmbankreconciliation.Show()
    End Sub
    Public Sub pmsShowpmsFrmProductDetailMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmProductDetail As New Product_detail
        If Not IsNothing(mdiparent) Then
            mfrmProductDetail.MdiParent = mdiparent
        End If
        mfrmProductDetail.Show()
    End Sub
    Public Sub pmsShowpmsFrmBankInterestrateMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmbankinterestrate As New SKP_FrmPartyIntrate
        If Not IsNothing(mdiparent) Then
            mfrmbankinterestrate.MdiParent = mdiparent
        End If
        mfrmbankinterestrate.Show()
    End Sub
    Public Sub pmsShowpmsFrmPackPLanMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmpackplan As New Packplan
        If Not IsNothing(mdiparent) Then
            mfrmpackplan.MdiParent = mdiparent
        End If
        mfrmpackplan.Show()
    End Sub

    ''' <summary>
    ''' Each call creates a separate Sk_FrmMledger. Nothing checks whether one is already open.
    ''' </summary>
    Public Sub pmsShowpmsFrmMuliLedgerMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim mfrmMuliLedger As New Sk_FrmMledger
        If Not IsNothing(mdiparent) Then
            mfrmMuliLedger.MdiParent = mdiparent
        End If
        mfrmMuliLedger.Show()
    End Sub
    ''' <summary>
    ''' Uses Owner instead of MdiParent. The form stays a separate top-level window that remains
    ''' above mdiparent, is minimized with it and closes when it closes. Any Form is accepted as
    ''' owner, whether or not it is an MDI container.
    ''' </summary>
    Public Sub pmsShowsFrmSK_frmISlipType(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmISlipType As New SK_frmISlipType
        If Not IsNothing(mdiparent) Then
            Sk_FrmISlipType.Owner = mdiparent
        End If
        Sk_FrmISlipType.Show()
    End Sub
    ''' <summary>
    ''' The local named owner holds the form being shown, not its owner; the owner is still
    ''' mdiparent. Errors are suppressed, so a non-Form mdiparent leaves the form unowned instead of
    ''' failing.
    ''' </summary>
    Public Sub ProdComposition(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_frmProdComposition
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowsSK_FrmRqReturn(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_FrmRqReturn
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    ''' <summary>
    ''' Switches back to MdiParent with no error handler, so the caller must pass an MDI container
    ''' or nothing.
    ''' </summary>
    Public Sub pmsShowCompDiagnosisMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_frmCompDiagnosis As New SK_FrmCompDiagnosis
        If Not IsNothing(mdiparent) Then
            Sk_frmCompDiagnosis.MdiParent = mdiparent
        End If
        Sk_frmCompDiagnosis.Show()
    End Sub
    Public Sub pmsShowFrmDiagDoneMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Dm_FrmDiagonsis As New Dm_FrmDiagDoneMaster
        If Not IsNothing(mdiparent) Then
            Dm_FrmDiagonsis.MdiParent = mdiparent
        End If
        Dm_FrmDiagonsis.Show()
    End Sub
    ''' <summary>
    ''' With Owner and no error handler, an mdiparent that cannot be converted to a Form raises an
    ''' InvalidCastException to the caller before the form is shown.
    ''' </summary>
    Public Sub FrmMfgStock(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New Sk_FrmMfgStock
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowFrmDiagnosisMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Dm_frmDiagnosis As New Dm_FrmDiagnosisMaster
        If Not IsNothing(mdiparent) Then
            Dm_frmDiagnosis.MdiParent = mdiparent
        End If
        Dm_frmDiagnosis.Show()
    End Sub
    ''' <summary>
    ''' Unlike the Resume Next methods, errors here are reported. The handler shows Err.Description
    ''' in a message box, and execution then continues after the statement that failed, so a failed
    ''' Owner assignment still ends with the form shown.
    ''' </summary>
    Public Sub pmsShowFrmStepmaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error GoTo err
        G_Con = G_conx
        Dim Sk_frmStepmaster As New SK_FrmStepmaster
        If Not IsNothing(mdiparent) Then
            Sk_frmStepmaster.Owner = mdiparent
        End If
        Sk_frmStepmaster.Show()
        ' Exit Sub keeps the normal path from falling through into the handler below it.
        Exit Sub
err:
        MsgBox(Err.Description)
        ' Execution resumes at the statement after the one that failed. For example, if the
        ' constructor fails, Sk_frmStepmaster stays Nothing. The Owner line (when a parent was
        ' passed) and Show then each fail in turn, and each shows its own message box before the
        ' method exits.
        Resume Next
    End Sub
    Public Sub pmsShowFrmmdailyconsuption(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New kfrmdailyconsuption
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowFrmBMREqdetail(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New Sk_FrmBMREqdetail
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowFrmBMRMFGRecord(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New Sk_FrmBMRMFGRecord
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowFRMFrmProdStart(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New Sk_FrmProdStart
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowfrmRqReturnType(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New SK_frmRqReturnType
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    ''' <summary>
    ''' Opens SK_frmEqmaster as an owned window. Each call opens another instance alongside any
    ''' already open.
    ''' </summary>
    Public Sub pmsShowfrmEqmaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New SK_frmEqmaster
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowFrmISlipProdGroup(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New Sk_FrmISlipProdGroup
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowFrmkfrmwasting(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New kfrmwasting
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowpmsFrmkfrmdept(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New kfrmdept
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    ''' <summary>
    ''' Same Owner pattern with no handler, so errors from the constructor or from Show propagate to
    ''' the caller.
    ''' </summary>
    Public Sub pmsShowFrmBMRProcedure(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New SK_FrmBMRProcedure
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowfrmProdChargeMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New SK_frmProdChargeMaster
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowfrmProdSectionmaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New SK_frmProdSectionmaster
        ' Not mdiparent Is Nothing is the same test as Not IsNothing(mdiparent) used elsewhere;
        ' both are True only when a parent object was supplied.
        If Not mdiparent Is Nothing Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowfrmRorderType(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New SK_frmRorderType
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub


    Public Sub pmsShowFrmCompDrugGroup(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmCompDrugGroup As New SK_FrmCompDrugGroup
        If Not IsNothing(mdiparent) Then
            Sk_FrmCompDrugGroup.MdiParent = mdiparent
        End If
        Sk_FrmCompDrugGroup.Show()
    End Sub
    Public Sub pmsShowFrmProblemMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmProblem As New Dm_FrmProblemMaster
        If Not IsNothing(mdiparent) Then
            Sk_FrmProblem.MdiParent = mdiparent
        End If
        Sk_FrmProblem.Show()
    End Sub
    Public Sub pmsShowFrmPrecautionMaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Dm_FrmPrecaution As New Dm_FrmPrecautionMaster
        If Not IsNothing(mdiparent) Then
            Dm_FrmPrecaution.MdiParent = mdiparent
        End If
        Dm_FrmPrecaution.Show()
    End Sub

    ''' <summary>
    ''' The local variable has the same name as the form class. Inside this method, kfrmpatient
    ''' refers to the instance, so MdiParent and Show act on that instance.
    ''' </summary>
    Public Sub pmsShowkfrmpatient(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim kfrmpatient As New kfrmpatient
        If Not IsNothing(mdiparent) Then
            kfrmpatient.MdiParent = mdiparent
        End If
        kfrmpatient.Show()
    End Sub
    Public Sub pmsShowFrmCompContraInd(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmCompContraInd As New SK_FrmCompContraInd
        If Not IsNothing(mdiparent) Then
            Sk_FrmCompContraInd.MdiParent = mdiparent
        End If
        Sk_FrmCompContraInd.Show()
    End Sub
    Public Sub pmsShowFrmCompIndication(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmCompIndication As New SK_FrmCompIndication
        If Not IsNothing(mdiparent) Then
            Sk_FrmCompIndication.MdiParent = mdiparent
        End If
        Sk_FrmCompIndication.Show()
    End Sub
    ''' <summary>
    ''' Same MdiParent pattern; passing Nothing, or omitting the argument, opens the form as an
    ''' independent top-level window.
    ''' </summary>
    Public Sub pmsShowFrmCompDosage(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmCompDosage As New SK_FrmCompDosage
        If Not IsNothing(mdiparent) Then
            Sk_FrmCompDosage.MdiParent = mdiparent
        End If
        Sk_FrmCompDosage.Show()
    End Sub
    Public Sub pmsShowFrmRegularCustomer(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmRegular As New Sk_FrmRegularCust
        If Not IsNothing(mdiparent) Then
            Sk_FrmRegular.MdiParent = mdiparent
        End If
        Sk_FrmRegular.Show()
    End Sub
    Public Sub pmsShowFrmCompChemical(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim Sk_FrmCompChemical As New SK_FrmCompChemical
        If Not IsNothing(mdiparent) Then
            Sk_FrmCompChemical.MdiParent = mdiparent
        End If
        Sk_FrmCompChemical.Show()
    End Sub

    Public Sub pmsShowkfrmdosage(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim kfrmdosage As New kfrmdosage
        If Not IsNothing(mdiparent) Then
            kfrmdosage.MdiParent = mdiparent
        End If
        kfrmdosage.Show()
    End Sub

    Public Sub pmsShowFrmCompSideEffect(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim owner As New SK_FrmCompSideEffect
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    ''' <summary>
    ''' This group combines Owner with suppressed errors. If mdiparent cannot be used as a Form, the
    ''' Owner line is skipped and the form opens unowned. If the constructor fails, owner stays
    ''' Nothing, Show is skipped as well, and nothing is reported.
    ''' </summary>
    Public Sub pmsShowpmskfrmfreqmaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New kfrmfreqmaster
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    ''' <summary>
    ''' Nothing is returned, so a caller cannot tell whether SK_frmProdAnalysismaster actually
    ''' opened.
    ''' </summary>
    Public Sub pmsShowpmskfrmProdAnalysismaster(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_frmProdAnalysismaster
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    Public Sub pmsShowpmspmskfrmSK_frmRqTableType(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_frmRqTableType
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    Public Sub pmsShowpmskfrmplanning(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New kfrmplanning
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowpmskfrmwateranalysis(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New kfrmwateranalysis
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    ''' <summary>
    ''' Sk_FrmPackProdAnalysis, Sk_FrmWaterProdAnalysis and Sk_FrmRawProdAnalysis are opened by
    ''' three methods with identical steps.
    ''' </summary>
    Public Sub pmsShowpmsSkFrmPackProdAnalysis(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New Sk_FrmPackProdAnalysis
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    Public Sub pmsShowpmsSkFrmWaterProdAnalysis(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New Sk_FrmWaterProdAnalysis
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    Public Sub pmsShowpmsSkFrmRawProdAnalysis(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New Sk_FrmRawProdAnalysis
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    Public Sub pmsShowpmsSKFrmRqTable(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_FrmRqTable
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub SK_frmEqIssue(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_frmEqIssue
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub SK_FrmRorder(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_FrmRorder
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub pmsShowFrmISlip(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New SK_FrmISlip
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    ''' <summary>
    ''' Same suppressed-error Owner pattern. The connection is still stored in G_Con even when the
    ''' form then fails to open.
    ''' </summary>
    Public Sub pmsShowFrmProdStartBMRdetail(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New Sk_FrmProdStartBMRdetail
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    Public Sub FrmProtocolBMRdetail(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New Sk_FrmProtocolBMRdetail
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    ''' <summary>
    ''' The method name matches the form class name. The form is opened as an owned window, with
    ''' errors ignored.
    ''' </summary>
    Public Sub kfrmdailymgfwater(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New kfrmdailymgfwater
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub

    ''' <summary>
    ''' G_Con keeps this connection after the call returns, so any form opened later without its own
    ''' Connection argument sees it too.
    ''' </summary>
    Public Sub FrmFinProdAnalysis(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New Sk_FrmFinProdAnalysis
        If Not IsNothing(mdiparent) Then
            owner.Owner = mdiparent
        End If
        owner.Show()
    End Sub
    ''' <summary>
    ''' Unlike the other methods after the first group, this one sets Top 0 and Left 20. Combined
    ''' with MdiParent and suppressed errors, the form opens at X 20, Y 0 inside an MDI container
    ''' parent, or as a top-level window when the parent is unsuitable or absent.
    ''' </summary>
    Public Sub ShowMoneyReceiptIssue(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        On Error Resume Next
        G_Con = G_conx
        Dim owner As New pmsFrmmoneyReceipt
        If Not IsNothing(mdiparent) Then
            owner.MdiParent = mdiparent
        End If
        owner.Top = 0
        owner.Left = 20
        owner.Show()
    End Sub

    ''' <summary>
    ''' Constructs ColorProductMaster. There is no error handler, so an unsuitable parent surfaces
    ''' to the caller as an exception.
    ''' </summary>
    Public Sub EComProductMasterShow(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim EComProductMaster As New ColorProductMaster
        If Not IsNothing(mdiparent) Then
            EComProductMaster.MdiParent = mdiparent
        End If
        EComProductMaster.Show()
    End Sub

    ''' <summary>
    ''' Constructs ECommerceProduct the same way: MdiParent when a parent is given, otherwise a
    ''' top-level window, in both cases at the form's default start position.
    ''' </summary>
    Public Sub EComProductEntryShow(ByVal G_conx As Connection, Optional ByVal mdiparent As Object = Nothing)
        G_Con = G_conx
        Dim EComProductEntry As New ECommerceProduct
        If Not IsNothing(mdiparent) Then
            EComProductEntry.MdiParent = mdiparent
        End If
        EComProductEntry.Show()
    End Sub

End Class
