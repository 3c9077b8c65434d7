' Drives a data-entry form for unit records stored in the [unit] table, keyed by the integer
' column unitno and reached through the shared connection G_Con. The serial-number box txtSno is
' the hub: Load fills it, and its TextChanged, KeyDown, KeyUp and Validating handlers hand it to
' the SK_/JK_ helpers. Accept, Delete and Reject buttons, keyboard shortcuts and focus moves route
' the user between the name, subheading, grid and button controls. The boxes txtSname,
' txtSubheading1, txtSubheading2 and txtSno share the BkColor variable to highlight in lime while
' focused and restore afterwards. Every handler uses On Error Resume Next, so a failing statement
' is skipped and the handler carries on.
Option Compare Text
Imports BasicFunctionsCDotNet41
Imports PmsConversionNet4.ModResizer
Imports PmsConversionNet4.JK_RModFunctions
Imports PmsConversionNet4.SK_ModGlobal
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic
Imports ADODB
Partial Public Class PmsUnitMaster
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlMenuArrangement As Panel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents lblCallHelp As Label
    Public WithEvents chkForAll As CheckBox
    Friend WithEvents rbPack As RadioButton
    Friend WithEvents rbBatch As RadioButton
    Friend WithEvents rbCustom As RadioButton
    Friend WithEvents lblNote As Label
    Friend WithEvents pnlHelp As Panel
    Friend WithEvents Label9 As Label
    Public WithEvents Image4 As PictureBox
    Public WithEvents Image3 As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ShiftLeftToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShiftWightToolStripMenuItem As ToolStripMenuItem
    Public WithEvents pnlMUnit As Panel
    Public WithEvents txtmUnitName As TextBox
    Public WithEvents txtSname As TextBox

    ''' <summary>
    ''' Passed to Sk_MultiIntNoCreatable and then shown in the refusal message after "No Reserved
    ''' By"; no code here assigns it directly.
    ''' </summary>
    Dim P_CL As String

    Private WithEvents txtSubUnit As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Gates the one-time resize in Load; nothing in this file sets it to True.
    ''' </summary>
    Dim AllowResize As Boolean

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSubheading2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSno As System.Windows.Forms.TextBox
    Public WithEvents Textbox1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnReject As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnAccept As System.Windows.Forms.Button
    Friend WithEvents txtSubheading1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSubheading5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubheading4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubheading3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' F2 in txtSname or txtSno puts the current cell at column 0, row 0 of this grid; with no rows
    ''' the indexer fails, the error is skipped, and the grid still receives focus.
    ''' </summary>
    Public WithEvents dg As DataGridView
    Friend WithEvents CheckBox2 As CheckBox

    Private Sub Rk_FrmFactoryMaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' The close goes ahead only when SK_UnloadForm returns True for CheckBox1 and the "Reject
        ' ???" text; any other result sets e.Cancel and the form stays open.
        If SK_UnloadForm(CheckBox1, "Reject ???") = True Then
            SK_CheckMultiStrSno(txtSno, Textbox1, "unitno", " ", "[unit]", G_Con)
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub PmsUnitMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R runs the Reject handler directly, closing the form the same way the button does.
        If (e.Alt) Then
            Select Case e.KeyCode
                Case Keys.R
                    Call BtnReject_Click(sender, Nothing)
            End Select
        End If
    End Sub

    Private Sub Rk_FrmFactoryMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Clearing the flag after resizing keeps ResizeSelectionFormjk from running a second time
        ' if Load is raised again.
        If AllowResize Then
            Call ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If

        UnitNameSuggestionForGST()

        ADOStrcnn = G_Con.ConnectionString
        ' Assigning Text here also raises txtSno_TextChanged when the value changes, so the check,
        ' save and previous-record helpers already run during Load.
        txtSno.Text = SK_NewMultiIntSNo("unitno", "[unit]", G_Con, "", "")
        ' The serial box is skipped by Tab until the user first enters txtSname, which turns
        ' TabStop back on.
        txtSno.TabStop = False
        ' Without this, clicking Reject would first run txtSno_Validating, and a cancelled
        ' validation there would keep focus and block the close.
        BtnReject.CausesValidation = False

        ' Delete starts disabled, and nothing in this file enables it.
        BtnDelete.Enabled = False

        Dim ppp As String
        Dim SSS As String
        Dim FFF As String

        ppp = Sk_ParameterValue("Prodcasesname")
        SSS = Sk_ParameterValue("ProdUnitsizename")
        FFF = Sk_ParameterValue("ProdDpackname")
        ' Each parameter either supplies a trimmed caption or hides its label and textbox
        ' together; for example a value of "  Cases " becomes the caption "Cases", while a blank
        ' or all-space value hides Label4 and txtSubheading3.
        If ppp.Trim <> "" Then
            Label4.Text = ppp.Trim
        Else
            Label4.Visible = False
            txtSubheading3.Visible = False
        End If
        If SSS.Trim <> "" Then
            Label6.Text = SSS.Trim
        Else
            Label6.Visible = False
            txtSubheading4.Visible = False
        End If
        If FFF.Trim <> "" Then
            Label7.Text = FFF.Trim
        Else
            Label7.Visible = False
            txtSubheading5.Visible = False
        End If
        ' The form and panel sizes are fixed here after the optional resize above, so those
        ' numbers win over whatever the resize produced.
        pnlMUnit.Height = 35
        Me.Height = 348
        Me.Width = 685
        Call Sk_unitGrid()
        ppp = Nothing
        SSS = Nothing
        FFF = Nothing

    End Sub

    Private Sub txtSname_Enter(sender As Object, e As EventArgs) Handles txtSname.Enter
        On Error Resume Next
        If txtSno.TabStop = False Then txtSno.TabStop = True
    End Sub

    Private Sub txtSname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSname.GotFocus
        On Error Resume Next
        txtSname.SelectAll()
        BkColor = txtSname.BackColor
        txtSname.BackColor = Color.Lime
    End Sub

    Private Sub txtSname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSname.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F2 Then
            dg.CurrentCell = dg(0, 0)
            dg.Focus()
        End If
        ' Keyb runs before the PageDown and Return checks, so those checks see the key event after
        ' Keyb has handled it.
        SK_ModGlobal.Keyb(e)
        ' PageDown jumps to Accept only when a unit name has been typed; a blank or all-space name
        ' sends focus to Reject instead.
        If (e.KeyCode = Keys.PageDown) Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
        If e.KeyCode = Keys.Return Then
            txtSubheading1.Focus()
        End If
    End Sub

    Private Sub txtSname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSname.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are ASCII 'a' to 'z'; for example 'b' (98) becomes the string "B", and
        ' its single character is assigned back, so typed letters arrive in upper case before KeyF
        ' sees them.
        If (Asc(e.KeyChar) >= 97) And (Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Char.ConvertFromUtf32(Asc(e.KeyChar)).ToUpper
        End If
        Call KeyF(e)
    End Sub

    Private Sub txtSname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSname.LostFocus
        On Error Resume Next
        txtSname.BackColor = BkColor
    End Sub

    Private Sub txtproductname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading2.GotFocus
        On Error Resume Next
        txtSubheading2.SelectAll()
        BkColor = txtSubheading2.BackColor
        txtSubheading2.BackColor = Color.Lime
    End Sub

    Private Sub txtSubheading2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubheading2.KeyDown
        On Error Resume Next
        Call SK_ModGlobal.Keyb(e)
        If (e.KeyCode = Keys.PageDown) Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    Private Sub txtSubheading2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubheading2.KeyPress
        On Error Resume Next
        If (Asc(e.KeyChar) >= 97) And (Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Char.ConvertFromUtf32(Asc(e.KeyChar)).ToUpper
        End If
        Call KeyF(e)
    End Sub

    Private Sub txtSubheading2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading2.LostFocus
        On Error Resume Next
        txtSubheading2.BackColor = BkColor
    End Sub

    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        ' Turning off auto-validation lets Close proceed without running the Validating handlers
        ' of the focused control.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Close()
    End Sub

    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        Call SK_Acceptunitno()
    End Sub

    Private Sub txtSno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.GotFocus
        On Error Resume Next
        txtSno.SelectAll()
        BkColor = txtSno.BackColor
        txtSno.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtSno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape runs the same availability check and save as Validating, but passes " " where
            ' Validating passes "".
            If SK_ModGlobal.Sk_MultiIntNoCreatable(txtSno, "unitno", " ", "[unit]", G_Con, P_CL) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_CL & " ???", MsgBoxStyle.Information)
                txtSno.Focus()
            Else
                If SK_ModGlobal.SK_SavemultiIntSno(txtSno, "unitno", "[unit]", G_Con) Then
                    If CheckBox1.Checked Then
                        Call SK_GetPrevunitno()
                        CheckBox1.Checked = False
                    End If
                    ' This Accept focus can be overridden just below when the unit name is still
                    ' empty.
                    BtnAccept.Focus()
                End If
            End If
            ' Runs whether or not the check and save succeeded, so an empty name always ends with
            ' focus on Reject.
            If txtSname.Text = "" Then
                BtnReject.Focus()
            End If
        End If
    End Sub

    Private Sub txtSno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSno.KeyPress
        On Error Resume Next
        ' The three helpers run in this order on every key typed in the serial box, each receiving
        ' the same event args.
        SK_ModGlobal.KeyF(e)
        SK_ModGlobal.SK_SerialNoValidate(e, CheckBox1)
        SK_ModGlobal.KeyValidate(e)
    End Sub

    Private Sub txtSno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyUp
        On Error Resume Next
        Dim pp As Short
        ' The key code is narrowed to Short because JK_PrevMultiIntSno takes it in that form,
        ' along with Date.MinValue, "" and 0 for its remaining arguments.
        pp = e.KeyCode
        JK_PrevMultiIntSno(pp, txtSno, "unitno", "", "[unit]", G_Con, Date.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            dg.CurrentCell = dg(0, 0)
            dg.Focus()
        End If
    End Sub

    Private Sub txtSno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.LostFocus
        On Error Resume Next
        txtSno.BackColor = BkColor
    End Sub

    Private Sub txtSno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.TextChanged
        On Error Resume Next
        ' This check, save and previous-record load run on every change to the text, including
        ' each keystroke and the assignment in Load.
        SK_ModGlobal.SK_CheckMultiStrSno(txtSno, Textbox1, "unitno", "unitname", "[unit]", G_Con)
        SK_ModGlobal.SK_SavemultiIntSno(txtSno, "unitno", "[unit]", G_Con)
        SK_GetPrevunitno()
    End Sub

    Private Sub txtSno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSno.Validating
        On Error Resume Next

        ' Setting e.Cancel keeps focus in txtSno, so the user cannot leave it until the number
        ' passes both the availability check and the save.
        If SK_ModGlobal.Sk_MultiIntNoCreatable(txtSno, "unitno", "", "[unit]", G_Con, P_CL) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_CL & " ???", MsgBoxStyle.Information)
            e.Cancel = True
            Exit Sub
        End If
        If SK_ModGlobal.SK_SavemultiIntSno(txtSno, "unitno", "[unit]", G_Con) = False Then
            e.Cancel = True
            Exit Sub
        End If
        ' CheckBox1 acts as a one-shot request: when set, the previous record is loaded once and
        ' the box is cleared.
        If CheckBox1.Checked Then
            Call SK_GetPrevunitno()
            CheckBox1.Checked = False
        End If
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        Call SK_Deleteunitno()
    End Sub

    Private Sub BtnAccept_Enter(sender As Object, e As EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        ' Each button turns red while it has focus, and its Leave handler resets it to OLE colour
        ' 65280 (&HFF00); because OLE colours are ordered blue-green-red, that value is RGB(0,
        ' 255, 0), the same green as Color.Lime.
        BtnAccept.BackColor = Color.Red
    End Sub

    Private Sub BtnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape from Accept moves to CheckBox2, whereas Escape from Delete or Reject returns
            ' to the serial box.
            CheckBox2.Focus()
        End If
    End Sub

    Private Sub BtnAccept_Leave(sender As Object, e As EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        BtnAccept.BackColor = ColorTranslator.FromOle(65280)
    End Sub

    Private Sub BtnDelete_Enter(sender As Object, e As EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = Color.Red
    End Sub

    Private Sub BtnDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnDelete_Leave(sender As Object, e As EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = ColorTranslator.FromOle(65280)
    End Sub

    Private Sub BtnReject_Enter(sender As Object, e As EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = Color.Red
    End Sub

    Private Sub BtnReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnReject_Leave(sender As Object, e As EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = ColorTranslator.FromOle(65280)
    End Sub

    Private Sub txtSubheading1_GotFocus(sender As Object, e As EventArgs) Handles txtSubheading1.GotFocus
        On Error Resume Next
        txtSubheading1.SelectAll()
        BkColor = txtSubheading1.BackColor
        txtSubheading1.BackColor = Color.Lime
    End Sub

    Private Sub txtSubheading1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSubheading1.KeyDown
        ' Unlike txtSname, this box has no F2 or Return handling; only Keyb and the PageDown jump
        ' apply.
        On Error Resume Next
        Call SK_ModGlobal.Keyb(e)
        If (e.KeyCode = Keys.PageDown) Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    Private Sub txtSubheading1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSubheading1.KeyPress
        On Error Resume Next
        If (Asc(e.KeyChar) >= 97) And (Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Char.ConvertFromUtf32(Asc(e.KeyChar)).ToUpper
        End If
        Call KeyF(e)
    End Sub

    Private Sub txtSubheading1_LostFocus(sender As Object, e As EventArgs) Handles txtSubheading1.LostFocus
        On Error Resume Next
        ' BkColor is shared by all four highlighted boxes, so this restores whatever colour the
        ' most recent GotFocus saved.
        txtSubheading1.BackColor = BkColor
    End Sub
End Class
