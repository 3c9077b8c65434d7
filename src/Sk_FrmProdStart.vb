' Drives a data-entry form for production start records: a serial number in Text1, a protocol
' picked from the batchtable list in Text2, commence and complete dates, three batch text fields
' and two month/year dates, with Enter moving focus Text2 → MaskEdBox2 → MaskEdBox3 → Text3 →
' Text4 → Text5 → MaskEdBox4 → MaskEdBox5 → Command2. Most handlers hand the whole form or a
' single control to shared Sk_/SK_ helpers, which do the loading, validating, saving, deleting and
' previewing against the Prodstart table. Each handler that touches the database opens its own
' ADODB connection from PmsConMfg and closes it before returning, so no connection lives between
' events. Choosing or leaving the protocol reloads the grids through RefreshProtocolDetails, and
' closing runs SK_UnloadForm before SK_CheckMultiIntSno is given the serial number. Option Compare
' Text makes string comparisons case-insensitive, so "&Modify" also matches "&MODIFY".
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports PmsConversionNet4.PMS_Wrapper
Imports PmsConversionNet4.common
Imports Microsoft.VisualBasic.Compatibility
Imports ADODB
Imports PmsConversionNet4.SK_ModGlobal
Imports PmsConversionNet4.Sk_ErrLog
Partial Friend Class Sk_FrmProdStart
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Clears all three detail grids first, so a blank protocol leaves them empty rather than
    ''' showing rows from the previous protocol. Text2 is trimmed on both sides, so a protocol of
    ''' only spaces counts as blank, and the two loaders run only when a name is present.
    ''' </summary>
    Public Sub RefreshProtocolDetails()
        On Error Resume Next
        dglist1.Rows.Clear()
        dglist2.Rows.Clear()
        dgReport.Rows.Clear()
        If LTrim(RTrim(Text2.Text)) <> "" Then
            Call Sk_GetProdStartProtocol(Me)
            Call Sk_GetProdstartReportdetail(Me)
        End If
    End Sub

    ' Opens the Protocol master form (SK_FrmProtocol) if available.
    Private Sub OpenProtocolMaster()
        ' Any failure in the lookup or in creating the form jumps to L0, which shows the error
        ' text instead of raising it.
        On Error GoTo L0

        Dim protocolFormType As Type = Nothing
        Dim activeAssembly As System.Reflection.Assembly

        ' Every loaded assembly is searched, first for the namespace-qualified name and then for
        ' the bare name; the first assembly that yields either type ends the search.
        For Each activeAssembly In System.AppDomain.CurrentDomain.GetAssemblies()
            protocolFormType = activeAssembly.GetType("PMSWNET.SK_FrmProtocol", False)
            If IsNothing(protocolFormType) Then
                protocolFormType = activeAssembly.GetType("SK_FrmProtocol", False)
            End If
            If Not IsNothing(protocolFormType) Then Exit For
        Next

        If IsNothing(protocolFormType) Then
            MsgBox("Protocol master form was not found.", MsgBoxStyle.Information, "Production Start")
            Exit Sub
        End If

        ' Passing True lets Activator use a non-public parameterless constructor. The new form
        ' takes this form's owner, so both share the same owner rather than one owning the other.
        Dim protocolForm As Form = Activator.CreateInstance(protocolFormType, True)
        protocolForm.Owner = Me.Owner
        protocolForm.Show()
        Exit Sub

L0:
        MsgBox("Unable to open Protocol master." & vbCr & Err.Description, MsgBoxStyle.Information, "Production Start")
    End Sub


    Private Sub CommandCreateProtocol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandCreateProtocol.Click
        OpenProtocolMaster()
    End Sub

    ''' <summary>
    ''' Hands the whole form to SK_DeleteProdStartSno; with On Error Resume Next, any error it
    ''' raises is dropped silently.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Call SK_DeleteProdStartSno(Me)
    End Sub

    ''' <summary>
    ''' Escape on any of Command1, Command2 or Command3 sends focus back to the serial number box,
    ''' Text1.
    ''' </summary>
    Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then

            Text1.Focus()
        End If
    End Sub
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        ' ColorTranslator.FromOle reads the value as BGR, so &H80FF is full red plus half green
        ' (orange) while the button has focus, and &HFF00 is pure green once focus leaves. The
        ' same pair is used for Command1 through Command5.
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Call SK_AcceptProdstartSno(Me)
    End Sub

    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim Msg As Microsoft.VisualBasic.MsgBoxResult
        ' Style 36 is Yes/No buttons (4) plus the question icon (32), so only a Yes answer closes
        ' the form.
        Msg = MsgBox("Close ???" & VB.Chr(13) & "Are You Sure ?", 36, "Production Start")
        If Msg = MsgBoxResult.Yes Then
            ' Turning off AutoValidate before Close keeps the focused field's Validating handler
            ' from running while the form closes.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        ' Prints or previews the record numbered in Text1. The fifth argument is 0 here and 1 in
        ' Command5, which is the only difference between the two buttons.
        Call SK_ProdStartPrintPreview(Me, Text1.Text, 0, "", 0, 0)
    End Sub

    Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        On Error Resume Next
        ' Preview All: the start with its batch records.
        Call SK_ProdStartPrintPreview(Me, Text1.Text, 0, "", 1, 0)
    End Sub

    Private Sub Command5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Enter
        On Error Resume Next
        Command5.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Leave
        On Error Resume Next
        Command5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Sk_FrmProdStart_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
    End Sub
    Private Sub Sk_FrmProdStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Sk_PrepareProdstartForm runs first; every setting after it overrides whatever it left,
        ' so all entry boxes and both editable grids end up enabled and writable.
        Call Sk_PrepareProdstartForm(Me)
        ' KeyPreview is off, so key events go straight to the focused control and the form's own
        ' KeyPress handler does not see them first.
        Me.KeyPreview = False
        ' EnableAllowFocusChange still raises Validating when a field loses focus, but focus moves
        ' on even if a handler sets Cancel.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        ' Command3 does not cause validation, so clicking Close is not held up by the field the
        ' user is leaving.
        Command3.CausesValidation = False
        Text1.TabStop = True
        MaskEdBox1.TabStop = True
        Text2.TabStop = True
        MaskEdBox2.TabStop = True
        MaskEdBox3.TabStop = True
        Text3.TabStop = True
        Text4.TabStop = True
        Text5.TabStop = True
        MaskEdBox4.TabStop = True
        MaskEdBox5.TabStop = True
        Text1.ReadOnly = False
        Text2.ReadOnly = False
        Text3.ReadOnly = False
        Text4.ReadOnly = False
        Text5.ReadOnly = False
        Text1.Enabled = True
        Text2.Enabled = True
        Text3.Enabled = True
        Text4.Enabled = True
        Text5.Enabled = True
        MaskEdBox1.Enabled = True
        MaskEdBox2.Enabled = True
        MaskEdBox3.Enabled = True
        MaskEdBox4.Enabled = True
        MaskEdBox5.Enabled = True
        dgReport.ReadOnly = False
        dgReport.AllowUserToAddRows = True
        dgReport.AllowUserToDeleteRows = True
        Column3.ReadOnly = False
        Column4.ReadOnly = False
        Column5.ReadOnly = False
        dgReg.ReadOnly = False
        dgReg.AllowUserToAddRows = True
        dgReg.AllowUserToDeleteRows = True
        Column1.ReadOnly = False
        Column2.ReadOnly = False
        Text2.Focus()

    End Sub

    ''' <summary>
    ''' Runs on FormClosing despite its name. Setting Cancel when SK_UnloadForm returns False keeps
    ''' the form open; only when it returns True is SK_CheckMultiIntSno called with Text1 and Text8
    ''' on this connection.
    ''' </summary>
    Private Sub Sk_FrmProdStart_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim PmsCon As New ADODB.Connection
        ' Because of On Error Resume Next, a failed Open does not stop the close: the remaining
        ' steps still run, and any errors they raise are ignored.
        PmsCon.Open(PmsConMfg)

        If SK_UnloadForm(Check1, "Reject ???") = False Then
            Cancel = True
        Else
            SK_CheckMultiIntSno(Text1, Text8, "Sno", "ProtocolName", "Prodstart", PmsCon)
        End If
        eventArgs.Cancel = Cancel

        PmsCon.Close()
    End Sub

    Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
        On Error Resume Next
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub MaskEdBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
        On Error Resume Next
        ' Passes every key to the shared Keyb helper, as the other entry boxes do in their KeyDown
        ' handlers.
        Call Keyb(eventArgs)
    End Sub


    Private Sub MaskEdBox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter (13) passes the box to Sk_Fulldate, moves focus to Text2 and marks the key handled
        ' so that the box does not also receive it. The other entry fields follow the same Enter
        ' pattern with their own next field.
        If KeyAscii = 13 Then
            Call Sk_Fulldate(MaskEdBox1)
            Text2.Focus()
            eventArgs.Handled = True
        ElseIf KeyAscii <> 0 Then
        End If
    End Sub

    Private Sub MaskEdBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Leave
        MaskEdBox1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub MaskEdBox1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
        ' The second argument to Sk_MskDateValidate is 1 for the commence and entry dates and 0
        ' for an incomplete complete date in MaskEdBox3_Validating.
        If Sk_MskDateValidate(MaskEdBox1, 1) = False Then
            eventArgs.Cancel = False
        End If
    End Sub

    Private Sub MaskEdBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Enter
        On Error Resume Next
        MaskEdBox2.SelectAll()
        ' Turns tab stops back on for Text1 and MaskEdBox1 if something else has turned them off,
        ' so that shift-tab from the commence date can reach them again.
        If Text1.TabStop = False Then
            Text1.TabStop = True
        End If
        If MaskEdBox1.TabStop = False Then
            MaskEdBox1.TabStop = True
        End If
    End Sub

    Private Sub MaskEdBox2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox2.KeyDown
        On Error Resume Next
        ' KeyDown fires before KeyPress, so on Enter the box is passed to Sk_Fulldate here and
        ' again in MaskEdBox2_KeyPress before focus moves on.
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            Call Sk_Fulldate(MaskEdBox2)

        End If
        Call Keyb(e)
    End Sub


    Private Sub MaskEdBox2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox2.KeyPress
        On Error Resume Next
        If Asc(eventArgs.KeyChar) = 13 Then
            Call Sk_Fulldate(MaskEdBox2)
            MaskEdBox3.Focus()
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub MaskEdBox2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox2.Validating
        On Error Resume Next
        If Sk_MskDateValidate(MaskEdBox2, 1) = False Then
            eventArgs.Cancel = False
        End If
    End Sub

    Private Sub MaskEdBox3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox3.Enter
        MaskEdBox3.SelectAll()
    End Sub

    Private Sub MaskEdBox3_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox3.KeyDown
        On Error Resume Next
        On Error Resume Next

        ' As with MaskEdBox2, Return reaches Sk_Fulldate here and again in MaskEdBox3_KeyPress;
        ' Keyb still sees every key afterwards.
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            Call Sk_Fulldate(MaskEdBox3)

        End If
        Call Keyb(e)
    End Sub

    Private Sub MaskEdBox3_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox3.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            Call Sk_Fulldate(MaskEdBox3)
            Text3.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub MaskEdBox3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox3.Validating
        Dim Cancel As Boolean
        On Error Resume Next
        Cancel = eventArgs.Cancel
        ' If the text is not a full date, only the box itself is checked, with flag 0. If it is a
        ' full date, it must not be earlier than the commence date: complete 09/05/2024 against
        ' commence 10/05/2024 shows the message, while equal dates pass on to a re-check of
        ' MaskEdBox2.
        If IsDate(MaskEdBox3.Text) = False Then
            If Sk_MskDateValidate(MaskEdBox3, 0) = False Then
                eventArgs.Cancel = False
            End If
        Else
            If CDate(MaskEdBox3.Text) < CDate(MaskEdBox2.Text) Then
                MsgBox("Complete Date Cannot Be Less Than Commence Date ???", MsgBoxStyle.Information)
                eventArgs.Cancel = False
            Else
                If Sk_MskDateValidate(MaskEdBox2, 1) = False Then
                    eventArgs.Cancel = False
                End If
            End If
        End If
    End Sub

    Private Sub MaskEdBox4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox4.Enter
        On Error Resume Next
        MaskEdBox4.SelectAll()
        MaskEdBox4.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub MaskEdBox4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox4.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)
    End Sub

    Private Sub MaskEdBox4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then

            MaskEdBox5.Focus()
            eventArgs.Handled = True
        ElseIf KeyAscii <> 0 Then
        End If
    End Sub

    Private Sub MaskEdBox4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox4.Leave
        MaskEdBox4.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub MaskEdBox4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox4.Validating
        Dim vYYYY2, vYYYY1, vMM2, vMM1 As Object
        Dim Cancel As Boolean = eventArgs.Cancel
        ' MaskEdBox4 holds only month and year. A box still showing just its mask literals "  /
        ' " is the empty case and gets no date comparison.
        If IsDate(MaskEdBox4.Text) = False Then
            If MaskEdBox4.Text <> "  /    " Then
                eventArgs.Cancel = False
            End If
        Else
            ' Year and month are taken from both boxes with Format and compared numerically
            ' through Val: years first, then months only when the years are equal. Commence
            ' 15/03/2024 against mfg 02/2024 gives equal years 2024, month 2 < 3, so the message
            ' shows; 02/2025 passes because its year is greater.
            vMM1 = Format(MaskEdBox2.Text, "MM")
            vMM2 = Format(MaskEdBox4.Text, "MM")
            vYYYY1 = Format(MaskEdBox2.Text, "yyyy")
            vYYYY2 = Format(MaskEdBox4.Text, "yyyy")
            If Val(vYYYY2) < Val(vYYYY1) Then
                MsgBox("Mfg Date Cannot Be Less Than Commence Date ???", MsgBoxStyle.Information)
                eventArgs.Cancel = False
            End If
            If Val(vYYYY2) = Val(vYYYY1) Then
                If Val(vMM2) < Val(vMM1) Then
                    MsgBox("Mfg Date Cannot Be Less Than Commence Date ???", MsgBoxStyle.Information)
                    eventArgs.Cancel = False
                End If
            End If
        End If
        eventArgs.Cancel = False
    End Sub

    Private Sub MaskEdBox5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox5.Enter
        On Error Resume Next
        MaskEdBox5.SelectAll()
        MaskEdBox5.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub MaskEdBox5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox5.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)
    End Sub

    Private Sub MaskEdBox5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox5.KeyPress
        ' Enter in the last date field moves focus to Command2, the accept button, which ends the
        ' Enter chain.
        If Asc(eventArgs.KeyChar) = 13 Then

            Command2.Focus()
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub MaskEdBox5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox5.Leave
        MaskEdBox5.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub MaskEdBox5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox5.Validating

    End Sub

    Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent
        On Error Resume Next
        ' Each key typed in the grid is passed with its character code to Sk_Setsearchtext
        ' together with Text1, Label23 and Frame9.
        Call Sk_Setsearchtext(MSHFlexGrid3, Text1, Label23, eventArgs.keyAscii, Frame9)
    End Sub

    Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.LeaveCell
        On Error Resume Next

    End Sub

    Private Sub MSHFlexGrid3_SelChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.SelChange
        On Error Resume Next

    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next

    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        ' The machine name is what Sk_MultiIntNoCreatable receives and what the message shows as
        ' the holder of a number that cannot be taken.
        Dim Computer As String = String.Empty
        Computer = My.Computer.Name

        ' This handler has no error trap, so a failure to open the connection raises out of the
        ' KeyDown event. The connection is opened for every key, not only for Escape and Insert.
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(PmsConMfg)

        ' Escape commits the typed serial number: it must be creatable for this computer and then
        ' saved with SK_SavemultiIntSno before focus jumps to Text3. When Check2 is ticked, the
        ' previous record is also loaded, and the box is then cleared, so that load happens once
        ' per tick.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "ProtocolName", "Prodstart", PmsCon, Computer) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Computer & " ???", MsgBoxStyle.Information)
                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "Prodstart", PmsCon) Then
                    If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Call Sk_GetPrevProdStartSno(Me)
                        Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    Text3.Focus()
                End If
            End If
        End If

        ' Insert stamps today's date into the entry date as dd/MM/yyyy, but only while Command2
        ' reads "&Modify".
        If e.KeyCode = System.Windows.Forms.Keys.Insert Then
            If Command2.Text = "&Modify" Then
                MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
            End If
        End If
        PmsCon.Close()
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        ' The three helpers run in this order on the same event args, so each one sees any change
        ' to KeyChar or Handled made by the one before.
        Call KeyF(e)
        Call SK_SerialNoValidate(e, Check2)
        Call KeyValidate(e)
    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim PmsCon As New ADODB.Connection
        Dim COLUMNLIST As String
        Dim COLUMNWIDTH As String
        Dim COLUMNALIGNMENT As String
        Dim SELECTIONQUERY As String
        PmsCon.Open(PmsConMfg)
        ' JK_PrevMultiIntSno receives every released key code for Text1 on the Prodstart Sno and
        ' ProtocolName columns, not only F2.
        Call JK_RModFunctions.JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "ProtocolName", "Prodstart", PmsCon, Date.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            ' F2 opens a list of all earlier entries. The header, width and alignment lists each
            ' have 10 comma-separated items, one per column the query selects, so a column added
            ' to the query needs an entry in all three lists.
            COLUMNLIST = "S.NO,DATE,COMMENCE DATE,COMPLETE DATE,PROTOCOL NAME,BMR NO,BATCH NO,BATCH SIZE,MFG DATE,EXP DATE"
            COLUMNWIDTH = "1000,1200,1500,1500,3000,2000,2000,1500,1200,1200"
            COLUMNALIGNMENT = "1,1,1,1,1,1,1,1,1,1"
            SELECTIONQUERY = "Select Sno ,Format(Sdate,'dd/mm/yyyy'),Format(CommDate,'dd/mm/yyyy'),Format(CompleteDate,'dd/mm/yyyy'),ProtocolName,BMRNo,BatchNo,BatchSize,Format(MfgDate,'mm/yyyy'),Format(ExpDate,'mm/yyyy') from Prodstart Order By Sdate,Sno"
            Call Sk_MultiColSelectionWindow(Me.Text1, SELECTIONQUERY, PmsCon, Text1, COLUMNLIST, COLUMNWIDTH, COLUMNALIGNMENT, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SELECTIONQUERY, 0, Nothing, "", "", 0, "", 0)
        End If
        PmsCon.Close()

    End Sub

    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave

        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Computer As String = String.Empty
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(PmsConMfg)

        Computer = My.Computer.Name

        ' Repeats the Escape path of Text1_KeyDown when the field is left: check the number for
        ' this computer, save it, and load the previous record once if Check2 is ticked. The
        ' checks here only drive those side effects; focus is allowed to leave either way.
        If Sk_MultiIntNoCreatable(Text1, "Sno", "ProtocolName", "Prodstart", PmsCon, Computer) = False Then
            Cancel = False
        ElseIf Not SK_SavemultiIntSno(Text1, "Sno", "Prodstart", PmsCon) Then
            Cancel = False
        Else
            If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                Call Sk_GetPrevProdStartSno(Me)
                Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If

        eventArgs.Cancel = False
        PmsCon.Close()
    End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        On Error Resume Next
    End Sub

    Private Sub Text2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.DoubleClick
        Dim Sk_RequiredSelectionquery As String
        On Error Resume Next
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(PmsConMfg)
        ' A fresh Sk_FrmSelectionJK is assigned to Sk_FrmSelection before each Sk_Selectionwindow
        ' call, here and in Text2_KeyPress.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Sk_RequiredSelectionquery = String.Empty
        Sk_RequiredSelectionquery = "Select batchtablename As B From batchtable Order By batchtablename"
        Call Sk_Selectionwindow(Text2, Sk_RequiredSelectionquery, "PROTOCOLS LIST", PmsCon, Text2, Nothing, Nothing)
        ' After the pick, SK_Strvalidate matches Text2 against batchtable.batchtablename with
        ' Text7 and Sno, and the grids are then reloaded for the chosen name.
        Call SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", PmsCon, "")
        Call RefreshProtocolDetails()
        PmsCon.Close()
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next

        Text2.SelectAll()
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)

    End Sub
    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        Dim Sk_RequiredSelectionquery As String
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Lower-case letters are shifted up by 32 to upper case, so 'a' (97) becomes 'A' (65). An
        ' apostrophe (39) becomes 0, and the keystroke is then marked handled so that it never
        ' reaches the box.
        If KeyAscii >= Asc("a") And KeyAscii <= Asc("z") Then
            KeyAscii = KeyAscii - 32
        End If
        If KeyAscii = 39 Then
            KeyAscii = 0
        End If


        If KeyAscii = 13 Then
            Dim PmsCon As New ADODB.Connection
            PmsCon.Open(PmsConMfg)
            Sk_FrmSelection = New Sk_FrmSelectionJK
            ' Enter with a blank or unmatched protocol opens the selection list; a name that
            ' already matches reloads the grids at once and hands the key to KeyF.
            If LTrim(RTrim(Text2.Text)) = "" Or SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", PmsCon, "") = False Then

                Sk_RequiredSelectionquery = "Select batchtablename As B From batchtable Order By batchtablename"
                Call Sk_Selectionwindow(Text2, Sk_RequiredSelectionquery, "PROTOCOLS LIST", PmsCon, Text2, Nothing, Nothing)
                ' Not binds more loosely than =, so this reads Not (SK_Strvalidate(...) = False):
                ' the grids reload and focus moves to the commence date only when the picked name
                ' now validates.
                If Not SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", PmsCon, "") = False Then
                    Call RefreshProtocolDetails()
                    MaskEdBox2.Focus()
                End If

            Else
                Call RefreshProtocolDetails()
                Call KeyF(eventArgs)
            End If
            PmsCon.Close()
        End If
        ' The possibly upper-cased or zeroed character is written back, so the box receives the
        ' converted key.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        On Error Resume Next
        ' Leaving the protocol box always reloads the grids, even if Enter or a double-click has
        ' just done so.
        Call RefreshProtocolDetails()
        Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)

    End Sub

    Private Sub Text2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
        On Error Resume Next
        Dim PmsCon As New ADODB.Connection
        PmsCon.Open(PmsConMfg)
        If LTrim(RTrim(Text2.Text)) <> "" Then
            Call SK_Strvalidate(Text2, Text7, "Sno", "batchtablename", "batchtable", PmsCon, "")
        End If
        eventArgs.Cancel = False
        PmsCon.Close()
    End Sub

    Private Sub Text3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Enter
        On Error Resume Next
        Text3.SelectAll()
        Text3.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)
        ' Keyb sees the key first. Escape (27) then jumps to Command2 when a protocol is entered,
        ' otherwise to Command3.
        If eventArgs.KeyCode = 27 Then
            If LTrim(RTrim(Text2.Text)) <> "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If

        End If

    End Sub


    Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then

            Text4.Focus()
            eventArgs.Handled = True
        ElseIf KeyAscii <> 0 Then
        End If
    End Sub

    Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
        Text3.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter
        On Error Resume Next
        Text4.SelectAll()
        Text4.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text4_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        On Error Resume Next
        Call Keyb(e)

    End Sub
    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then

            Text5.Focus()
            e.Handled = True
        ElseIf KeyAscii <> 0 Then

        End If
    End Sub

    Private Sub Text4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Leave
        Text4.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        On Error Resume Next
        Text5.SelectAll()
        Text5.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)
    End Sub
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            MaskEdBox4.Focus()
            eventArgs.Handled = True
        ElseIf KeyAscii <> 0 Then
        End If
    End Sub

    Private Sub Text5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Leave
        Text5.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' GotFocus repeats the SelectAll from the Enter handler, so the whole mask text is selected
    ''' again; MaskEdBox1, 3, 4 and 5 have the same pair.
    ''' </summary>
    Private Sub MaskEdBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox2.GotFocus
        On Error Resume Next
        MaskEdBox2.SelectAll()
    End Sub

    Private Sub MaskEdBox3_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox3.MaskInputRejected
    End Sub

    Private Sub MaskEdBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox3.GotFocus
        MaskEdBox3.SelectAll()
    End Sub

    Private Sub MaskEdBox1_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox1.MaskInputRejected
    End Sub

    Private Sub MaskEdBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.GotFocus
        On Error Resume Next
        MaskEdBox1.SelectAll()
    End Sub

    Private Sub MaskEdBox4_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox4.MaskInputRejected
    End Sub

    Private Sub MaskEdBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox4.GotFocus
        On Error Resume Next
        MaskEdBox4.SelectAll()
    End Sub

    Private Sub MaskEdBox5_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox5.MaskInputRejected
    End Sub

    Private Sub MaskEdBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox5.GotFocus
        ' As in the other masked boxes, selecting everything on focus means the first keystroke
        ' replaces the whole month/year value.
        On Error Resume Next
        MaskEdBox5.SelectAll()
    End Sub
End Class
