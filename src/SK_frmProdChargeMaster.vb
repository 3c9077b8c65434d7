' Drives a data-entry form for rows of the ProdCharge table, keyed by the integer column Sno with
' the name column Sname. On load a new number is placed in Text1. Each edit, Escape or validation
' of Text1 passes that number to SK_CheckMultiIntSno, SK_SavemultiIntSno and related helpers, and
' Command2 and Command1 hand the whole form to the accept and delete routines. F2 in Text1 opens a
' selection list over all saved entries, and the grid dg, when shown, copies a chosen row back
' into Text1 and Text2. Every database step opens its own ADODB connection on PmsConMfg and closes
' it before the handler ends, so no connection is held between events.
Option Compare Text
#Region "Imports"
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
#End Region
Friend Class SK_frmProdChargeMaster
    
#Region "Variables And Constants"
    Private AllowResize As Boolean = True
    ''' <summary>
    ''' Set only by ForceCloseForm and read by Text1_Validating. Once True, validation of Text1
    ''' returns at once without touching the database, so a close the user has confirmed is not
    ''' blocked by a rejected number.
    ''' </summary>
    Private _forceClosing As Boolean = False
#End Region

#Region "Combo Functions"

#Region "Combo - GotFocus"
    Private Sub Combo1_GotFocus()
        On Error Resume Next

    End Sub
#End Region

#Region "Combo - KeyPress"
    Private Sub Combo1_KeyPress(ByRef KeyAscii As Short)
        On Error Resume Next

    End Sub


#End Region

#End Region

#Region "Command Functions"
#Region "Command - Click"
    ''' <summary>
    ''' Asks for confirmation first. Only a Yes answer passes the whole form to
    ''' SK_DeleteProdChargeno; No leaves every field as it is.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next

        Dim result As String = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If result = MsgBoxResult.Yes Then
            SK_DeleteProdChargeno(Me)
        End If
    End Sub
    ''' <summary>
    ''' Enter paints the focused button red and Leave restores pure green (OLE &amp;HFF00 decodes as
    ''' red 0, green 255, blue 0). Command2 and Command3 follow the same pair, and Frame2_MouseMove
    ''' resets all three to green.
    ''' </summary>
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        Command1.BackColor = Color.Red
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next

        ' Unlike Delete and Close, there is no confirmation step here; the whole form is passed to
        ' SK_AcceptProdChargeno.
        SK_AcceptProdChargeno(Me)
    End Sub
    ''' <summary>
    ''' Escape on any of the three buttons sends focus back to Text1, so the user can step back to
    ''' the number.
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
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = Color.Red

    End Sub
    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)

    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next

        ' Anything other than Yes keeps the form open and its fields untouched.
        Dim result As MsgBoxResult = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Production Charges")
        If result = MsgBoxResult.Yes Then

            ForceCloseForm()

        End If
    End Sub
    ''' <summary>
    ''' Order matters. The flag is raised and automatic validation is turned off before Hide, so the
    ''' focus change caused by hiding cannot run Text1_Validating's database checks or cancel the
    ''' close. Command3 is also set not to cause validation, as Load already does.
    ''' </summary>
    Private Sub ForceCloseForm()
        _forceClosing = True
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Command3.CausesValidation = False
        Me.Hide()
        Me.Dispose()
    End Sub
    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = Color.Red

    End Sub
    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
#End Region
#End Region

#Region "Form Functions"

#Region "Form - KeyPress"
    ''' <summary>
    ''' The character is read before RejectValidate runs and is written back into e.KeyChar
    ''' afterwards, so the key that reaches the control is the one captured here. The key is
    ''' swallowed only when that captured code is 0.
    ''' </summary>
    Private Sub SK_frmProdChargeMaster_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next

        Dim KeyAscii As Short = Asc(e.KeyChar)
        RejectValidate(e, Check1)
        e.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Form - Load"
    Private Sub SK_frmProdChargeMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Setting Text1.Text below raises Text1_TextChanged whenever it changes the text, so the
        ' number from SK_NewMultiIntSNo goes through the same check, save and previous-record
        ' calls as a typed number.
        Dim Conn As New ADODB.Connection
        Conn.Open(PmsConMfg)
        Text1.Text = SK_NewMultiIntSNo("Sno", "ProdCharge", Conn, "", "")
        ' Text1 stays out of the tab order until Text2 first receives focus (see Text2_Enter), and
        ' the grid stays hidden until something shows it.
        Text1.TabStop = False
        Me.Command3.CausesValidation = False
        dg.Visible = False
        Conn.Close()

    End Sub
#End Region

#Region "Form - Form Closed"
    Private Sub SK_frmProdChargeMaster_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Conn As New ADODB.Connection
        Conn.Open(PmsConMfg)

        ' Runs SK_CheckMultiIntSno once more with the final Text1 and Text5 values as the form
        ' closes.
        SK_CheckMultiIntSno(Text1, Text5, "Sno", "Sname", "ProdCharge", Conn)
        Conn.Close()
    End Sub
#End Region

#End Region

#Region "Frame Functions"

#Region "Frame - MouseMove"
    ''' <summary>
    ''' Moving the mouse over the frame resets all three buttons to green. This clears any red focus
    ''' highlight even while a button still has focus.
    ''' </summary>
    Private Sub Frame2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Frame2.MouseMove
        On Error Resume Next

        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
#End Region

#End Region

#Region "Grid Functions"
#Region "Grid - KeyPress"
    Private Sub MSHFlexGrid2_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent)
        On Error Resume Next

    End Sub
#End Region
#Region "Grid - Leave Cell"
    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

    End Sub

#End Region
#Region "Grid - Sel Change"
    Private Sub MSHFlexGrid2_SelChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

    End Sub


#End Region
#End Region

#Region "Text Functions"
#Region "Text - Change"
    ''' <summary>
    ''' Runs on every edit of Text1, including the one made in Load and the one made by
    ''' rKEditRecordGrid. The number is passed to the check and save helpers against ProdCharge,
    ''' then the form is given to SK_GetPrevProdChargeno. Each keystroke costs a fresh connection.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next

        Dim Conn As New ADODB.Connection
        Conn.Open(PmsConMfg)

        SK_CheckMultiIntSno(Text1, Text5, "Sno", "Sname", "ProdCharge", Conn)
        SK_SavemultiIntSno(Text1, "Sno", "ProdCharge", Conn)
        SK_GetPrevProdChargeno(Me)
        Conn.Close()
    End Sub
#End Region
#Region "Text - Enter"
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next

        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime

    End Sub
#End Region
#Region "Text - KeyDown"
    ''' <summary>
    ''' Escape acts as the key that confirms the number, not as a cancel. A connection is opened for
    ''' every key, but only Escape uses it.
    ''' </summary>
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next

        Dim Conn As New ADODB.Connection
        Conn.Open(PmsConMfg)

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            dg.Visible = False
            Dim lsno As String
            ' lsno is filled by Sk_MultiIntNoCreatable and shown after "Reserved By" when the
            ' number cannot be used; focus then stays in Text1.
            If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "ProdCharge", Conn, lsno) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & lsno & " ???", MsgBoxStyle.Information)

                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "ProdCharge", Conn) = True Then
                    ' When Check2 is ticked, a successful save is followed by one
                    ' SK_GetPrevProdChargeno call. The box is then cleared, so this happens only
                    ' once per tick.
                    If Check2.CheckState = CheckState.Checked Then
                        SK_GetPrevProdChargeno(Me)
                        Check2.CheckState = CheckState.Unchecked
                    End If
                    ' With a name already present the user goes to Command2 (accept). With a blank
                    ' or all-space name the next stop is Command3 (close).
                    If Text2.Text.Trim <> "" Then
                        Command2.Focus()
                    Else
                        Command3.Focus()
                    End If
                End If
            End If
        End If
        Conn.Close()
    End Sub
#End Region
#Region "Text - KeyPress"
    ''' <summary>
    ''' The three filters run in this order on the same event args; SK_SerialNoValidate also
    ''' receives kdepartchk.
    ''' </summary>
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next

        KeyF(e)
        SK_SerialNoValidate(e, kdepartchk)
        KeyValidate(e)
    End Sub
#End Region
#Region "Text - KeyUp"
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next

        Dim sqlText As String
        Dim colHeaders As String
        Dim colWidths As String
        Dim colFlags As String
        Dim Conn As New ADODB.Connection
        Conn.Open(PmsConMfg)

        ' Called on every released key with that key code, so the helper itself decides which keys
        ' act. The date, string and zero arguments are fixed here.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "sno", "Sname", "ProdCharge", Conn, Date.MinValue, "", 0)

        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            ' F2 lists every ProdCharge row in two columns: number 1000 wide and name 2000 wide,
            ' with flags 1,1. Text1 is passed in two argument positions of the selection window.
            colHeaders = "NO,PRODUCTION NAME"
            colWidths = "1000,2000"
            colFlags = "1,1"
            sqlText = "Select Sno ,Sname from ProdCharge"

            Call Sk_MultiColSelectionWindow(Text1, sqlText, Conn, Text1, colHeaders, colWidths, colFlags, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, sqlText, 0, Nothing, "", "", 0, "", 0)
        End If
        Conn.Close()

    End Sub
#End Region
#Region "Text - Leave"
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub

#End Region
#Region "Text - Validations"
    ''' <summary>
    ''' Decides whether focus may leave Text1. An unusable number or a failed save sets Cancel and
    ''' keeps the user in the box. A successful save may also trigger one Check2 previous-record
    ''' load, as in Text1_KeyDown.
    ''' </summary>
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next

        If (_forceClosing) Then
            e.Cancel = False
            Return
        End If
        ' Works on a local copy of Cancel and writes it back at the end. A True value already set
        ' on e is kept, and only a failure here can turn it True.
        Dim Cancel As Boolean = e.Cancel

        Dim Conn As New ADODB.Connection
        Conn.Open(PmsConMfg)

        Dim reservedBy As String

        If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "ProdCharge", Conn, reservedBy) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & reservedBy & " ???", MsgBoxStyle.Information)
            Cancel = True
        Else
            If SK_SavemultiIntSno(Text1, "Sno", "ProdCharge", Conn) = False Then
                Cancel = True
            Else
                If Check2.CheckState = CheckState.Checked Then
                    SK_GetPrevProdChargeno(Me)
                    Check2.CheckState = CheckState.Unchecked
                End If
            End If
        End If

        e.Cancel = Cancel
        Conn.Close()
    End Sub
#End Region
#End Region

#Region "Text (Bottom) Functions"
#Region "Text2"
#Region "Text - Enter"
    ''' <summary>
    ''' The first arrival in Text2 puts Text1 back into the tab order that Load removed it from;
    ''' later arrivals find TabStop already True.
    ''' </summary>
    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next

        Text2.SelectAll()
        If Text1.TabStop = False Then
            Text1.TabStop = True
        End If
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub
#End Region
#Region "Text - KeyDown"
    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next

        Keyb(e)
    End Sub
#End Region
#Region "Text - KeyPress"
    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next

        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter (13) becomes 0 and is swallowed below. Lowercase a to z (97 to 122) is uppercased,
        ' e.g. 'a' 97 becomes 'A' 65. KeyValidateSpecialChar may then replace the code, and a
        ' result of 0 also swallows the key.
        If KeyAscii = 13 Then KeyAscii = 0
        If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = Asc(UCase(Chr(KeyAscii)))
        KeyF(e)
        KeyAscii = KeyValidateSpecialChar(KeyAscii)
        e.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region "Text - Leave"
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub

#End Region
#End Region
#Region "Text5"
#Region "Text - Enter"
    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        On Error Resume Next

        Text5.SelectAll()
    End Sub
#End Region
#Region "Text - KeyDown"
    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        On Error Resume Next

        Keyb(e)
    End Sub
#End Region
#Region "Text - KeyPress"
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        On Error Resume Next

        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Text5 only uppercases lowercase letters. Unlike Text2, it lets Enter and special
        ' characters through unchanged.
        If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = Asc(UCase(Chr(KeyAscii)))
        KeyF(e)

        e.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub
#End Region
#End Region
#End Region

    ''' <summary>
    ''' Copies the grid's current row into the form. A row whose first cell gives Val 0 (empty, zero
    ''' or non-numeric text) is ignored. Column 0 goes to Text1 as a number, e.g. "12A" becomes 12,
    ''' which raises Text1_TextChanged. Column 1 goes to Text2, and focus then returns to Text1.
    ''' </summary>
    Public Sub rKEditRecordGrid()
        On Error Resume Next
        Dim rI As Integer = 0

        rI = dg.CurrentRow.Index
        If Val(dg.Item(0, rI).Value) = 0 Then
            Exit Sub
        End If

        If IsDBNull(dg.Item(0, rI).Value) = False Then
            Text1.Text = Val(dg.Item(0, rI).Value)
        End If
        If IsDBNull(dg.Item(1, rI).Value) = False Then
            Text2.Text = (dg.Item(1, rI).Value)
        End If

        Text1.Focus()

        rI = 0
    End Sub

    Private Sub dg_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub


    ''' <summary>
    ''' Double-click and Enter both take the current row and then hide the grid. Escape hides it
    ''' without copying and returns focus to Text1.
    ''' </summary>
    Private Sub dg_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        rKEditRecordGrid()
        dg.Visible = False
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            dg.Visible = False
            Text1.Focus()
        End If
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            rKEditRecordGrid()
            dg.Visible = False
        End If
    End Sub

    Private Sub Text2_TextChanged(sender As System.Object, e As System.EventArgs) Handles Text2.TextChanged

    End Sub

    Private Sub SK_frmProdChargeMaster_DoubleClick(sender As Object, e As System.EventArgs) Handles MyBase.DoubleClick

    End Sub

    ''' <summary>
    ''' A second handler for FormClosed, alongside SK_frmProdChargeMaster_FormClosed; it calls
    ''' FlushMem on a new jkMemoryCleaner.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim oCleaner As New jkMemoryCleaner
        oCleaner.FlushMem()
    End Sub

End Class
