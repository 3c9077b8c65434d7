' Maintains I-slip type records in the ISliptype table. On load, Text1 gets a serial number from
' SK_NewMultiIntSNo. After that, each edit, Escape or validation of Text1 opens a fresh ADODB
' connection on PmsConMfg to check, save and reload the entry through the SK_ helpers. Option1 to
' Option3 fill a prefix in Text4, and Text5 holds a .Rpt report path that is either typed or
' picked from a file dialog. Command2 hands the form to SK_AcceptISlipno, Command1 hands it to
' SK_DeleteISlipno, and Command3 closes after a confirmation; Escape and Enter move focus between
' fields and these buttons. Option Strict Off is what lets the Option handlers read Checked from
' the untyped sender.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports PmsConversionNet4.RModFunctions
Imports PmsConversionNet4.Common

Friend Class SK_frmISlipType
	Inherits System.Windows.Forms.Form

    Dim AllowResize As Boolean = True
    Private Sub Combo1_GotFocus()
        On Error Resume Next
    End Sub
    Private Sub Combo1_KeyPress(ByRef KeyAscii As Short)
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Passes the whole form to SK_DeleteISlipno rather than individual values. On Error Resume
    ''' Next swallows any error raised inside that call, so this handler never shows one.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        SK_ModISlipType.SK_DeleteISlipno(Me)
    End Sub
    ''' <summary>
    ''' Each button turns red while focused and goes back to &amp;HFF00 on Leave. FromOle reads that
    ''' value as BGR, so &amp;HFF00 is pure green (R 0, G 255, B 0).
    ''' </summary>
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        SK_ModISlipType.SK_AcceptISlipno(Me)
    End Sub
    Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 leaves only the modifier bits: Shift+Escape is &H1001B,
        ' which gives 1, while Ctrl gives 2 and Alt gives 4. Escape (27) on any button sends focus
        ' back to the serial number box Text1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim ans As MsgBoxResult
        ' Chr(13) splits the prompt into two lines, and only a Yes answer continues to the close.
        ans = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Islip Type")
        If ans = MsgBoxResult.Yes Then
            ' With AutoValidate disabled, closing does not run the Validating handlers of Text1
            ' and Text5. Without this, a value those handlers reject could cancel the close.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub
    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        On Error Resume Next
        ' The dialog starts in WArea, and only the .Rpt filter is offered.
        CommonDialog1Open.InitialDirectory = WArea
        CommonDialog1Open.Filter = "Report File (*.Rpt)|*.Rpt"
        CommonDialog1Open.FilterIndex = 2
        ' Text5 is replaced only when the dialog returns OK, so Cancel keeps the existing path.
        ' Focus then goes to Text5 in both cases, which selects its text.
        If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Text5.Text = CommonDialog1Open.FileName
        Text5.Focus()
    End Sub
    Private Sub Command7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Enter
        On Error Resume Next
        ' Read as BGR, &H80FF is orange (R 255, G 128, B 0), so the browse button gets a different
        ' focus colour from the other buttons.
        Command7.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub
    Private Sub Command7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Leave
        On Error Resume Next
        Command7.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command7_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command7.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub
    Private Sub SK_frmISlipType_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        ' The character code is captured before RejectValidate sees the event together with
        ' Check1, and it is written back afterwards. A code of 0 marks the event handled, so the
        ' key is not passed on.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RejectValidate(eventArgs, Check1)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub SK_frmISlipType_Load(ByVal eventSender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim Cn As New ADODB.Connection
        ' This connection lives only for the duration of Load.
        Cn.Open(PmsConMfg, , , )
        ' Setting Text1 here fires Text1_TextChanged, which opens its own second connection and
        ' runs check, save and reload before this one is closed.
        Text1.Text = CStr(SK_NewMultiIntSNo("Sno", "ISliptype", Cn, , ))
        ' Lets the close button take focus and be clicked even while Text1 or Text5 would fail
        ' validation.
        Command3.CausesValidation = False
        ' Tab skips Text1 until Text6 is first entered; Text6_Enter turns the tab stop back on.
        Text1.TabStop = False
        Cn.Close()
    End Sub
    Private Sub SK_frmISlipType_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' On close, Text1 is checked once more against Text7 and Startno. This handler has no On
        ' Error Resume Next, so a failure to open the connection is raised from it.
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg, , , )
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Startno", "ISliptype", Cn)
        Cn.Close()
    End Sub
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        On Error Resume Next
        ' CheckedChanged fires both for the option being cleared and for the one being set. The
        ' test on the sender keeps only the newly selected one, which writes its prefix: R-, P- or
        ' F- for Option1, Option2 and Option3.
        If eventSender.Checked Then
            If Option1.Checked = True Then
                Text4.Text = "R-"
            End If
        End If
    End Sub
    Private Sub Option1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Option1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Escape on an option jumps to the button wired to SK_AcceptISlipno.
        If KeyCode = 27 Then
            Command2.Focus()
        End If
    End Sub
    Private Sub Option1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Option1.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter (13) on an option moves on to Text2. The character is then written back unchanged.
        If KeyAscii = 13 Then
            Text2.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        On Error Resume Next
        If eventSender.Checked Then
            If Option2.Checked = True Then
                Text4.Text = "P-"
            End If
        End If
    End Sub
    Private Sub Option2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Option2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 27 Then
            Command2.Focus()
        End If
    End Sub
    Private Sub Option2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Option2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            Text2.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        On Error Resume Next
        If eventSender.Checked Then
            If Option3.Checked = True Then
                Text4.Text = "F-"
            End If
        End If
    End Sub
    Private Sub Option3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Option3.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 27 Then
            Command2.Focus()
        End If
    End Sub
    Private Sub Option3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Option3.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            Text2.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change to Text1, including each keystroke and the value set in Load. The steps
    ''' go in a fixed order: check the number against Text7 and Startno, save it, then let
    ''' SK_GetPrevISlipno work on the form, all on one short-lived connection.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg, , , )
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Startno", "ISliptype", Cn)
        SK_SavemultiIntSno(Text1, "Sno", "ISliptype", Cn)
        SK_GetPrevISlipno(Me)
        Cn.Close()
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        ' The connection is opened for every key press, although it is used only when Escape is
        ' pressed.
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg, , , )
        Dim Rno As String
        If e.KeyCode = 27 Then
            ' On failure, the message shows whatever Rno holds after Sk_MultiIntNoCreatable
            ' returns, and focus stays in Text1.
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Startno", "ISliptype", Cn, Rno) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Rno & " ???", MsgBoxStyle.Information)
                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "ISliptype", Cn) = True Then
                    ' When Check2 is ticked, SK_GetPrevISlipno runs once and Check2 is cleared, so
                    ' later commits do not repeat it until Check2 is ticked again.
                    If Check2.CheckState = 1 Then
                        SK_GetPrevISlipno(Me)
                        Check2.CheckState = 0
                    End If
                    ' If Text6 holds non-blank text, focus goes to the SK_AcceptISlipno button;
                    ' otherwise it goes to the close button.
                    If Text6.Text.Trim <> "" Then
                        Command2.Focus()
                    Else
                        Command3.Focus()
                    End If
                End If
            End If
        End If
        Cn.Close()
    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        ' Three filters run in this order on the same event, so each later one sees any change an
        ' earlier one made to it.
        KeyF(e)
        SK_SerialNoValidate(e, kdepartchk)
        KeyValidate(e)
    End Sub
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim KeyCode As Short = e.KeyCode
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg, , , )
        ' Both previous-number helpers get every key-up. One takes the whole event and the other
        ' only the key code, each with its own column and table arguments.
        SK_PrevMultiIntSno(e, Text1, "Sno", "Startno", "ISliptype", Cn, #1/4/1890#, "")
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Sname", "[ISliptype]", Cn, Nothing, "", 0)
        ' F2 opens a selection list of all ISliptype rows, sorted by Sname and then Sno, and
        ' writes the chosen value back into Text1. Headers, widths and alignments are passed as
        ' comma-separated strings.
        If KeyCode = System.Windows.Forms.Keys.F2 Then
            Dim gridHeaders, gridWidths, gridAligns, strsql As String
            gridHeaders = "NO,NAME,TYPE,START NO,PREFIX,REPORT FILE NAME"
            gridWidths = "1000,2500,2500,1500"
            gridAligns = "1,1,1,1"
            strsql = "Select Sno ,Sname,Type,Startno,Prefix from [ISliptype] Order By Sname,Sno"
            Sk_MultiColSelectionWindow(Text1, strsql, Cn, Text1, gridHeaders, gridWidths, gridAligns, 1, 0, Nothing, "LIST OF I-SLIP TYPE", 0, 1, strsql, 0, Nothing, "", "", 0, "", 0)
        End If
        Cn.Close()
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim ThisComputer As String = String.Empty
        ' ThisComputer starts as this machine's name and is passed as the last argument. The
        ' message then shows whatever value it holds after the call.
        ThisComputer = My.Computer.Name
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg, , , )
        ' Starting from eventArgs.Cancel keeps any cancel already set. It becomes True when the
        ' number cannot be created or the save fails, which keeps focus in Text1.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Startno", "ISliptype", Cn, ThisComputer) Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & ThisComputer & " ???", MsgBoxStyle.Information)
            Cancel = True
        Else
            If Not SK_SavemultiIntSno(Text1, "Sno", "ISliptype", Cn) Then
                Cancel = True
            Else
                ' Same one-time reload as on Escape: SK_GetPrevISlipno runs only while Check2 is
                ' ticked, and Check2 is cleared straight after.
                If Check2.CheckState = 1 Then
                    SK_GetPrevISlipno(Me)
                    Check2.CheckState = 0
                End If
            End If
        End If
        eventArgs.Cancel = Cancel
        Cn.Close()
    End Sub
    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Keyb sees every key first. Escape then jumps to the SK_AcceptISlipno button.
        Keyb(eventArgs)
        If KeyCode = 27 Then
            Command2.Focus()
        End If
    End Sub
    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        KeyF(eventArgs)
    End Sub
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter
        On Error Resume Next
        Text4.SelectAll()
        Text4.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text4_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        On Error Resume Next
        Keyb(e)
        ' Enter moves to the next tab-stop control, searching forward through nested controls and
        ' wrapping at the end, and Escape goes to the SK_AcceptISlipno button.
        If e.KeyCode = Keys.Enter Then SelectNextControl(eventSender, True, True, True, True)
        If e.KeyCode = Keys.Escape Then Command2.Focus()
    End Sub
    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are ASCII a to z, so typing r (114) stores R and the prefix is always
        ' upper-case. Enter (13) also sends focus to Command2.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString().ToUpper
        End If
        If (Asc(e.KeyChar) = 13) Then
            Command2.Focus()
        End If
    End Sub
    Private Sub Text4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Leave
        Text4.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        On Error Resume Next
        ' Command7 stays in the tab order only while Text5 is blank, so Tab reaches the browse
        ' button only when no report path has been entered.
        If Text5.Text.Trim = "" Then
            Command7.TabStop = True
        Else
            Command7.TabStop = False
        End If
    End Sub
    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        On Error Resume Next
        Text5.SelectAll()
    End Sub
    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Keyb(eventArgs)
        ' Escape accepts the path only when Sk_ValidReportFile approves the trimmed text. On
        ' success, the trimmed value replaces the text and focus moves on; otherwise focus stays
        ' in Text5.
        If KeyCode = 27 Then
            Dim S As String = Text5.Text.Trim()
            If Sk_ValidReportFile(S) = True Then
                Text5.Text = S
                Command2.Focus()
            End If
        End If
    End Sub
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        On Error Resume Next
        ' Lower-case letters are upper-cased before KeyF sees the character.
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
            eventArgs.KeyChar = eventArgs.KeyChar.ToString().ToUpper()
        End If
        KeyF(eventArgs)
    End Sub
    Private Sub Text5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text5.Validating
        On Error Resume Next
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim S As String = Text5.Text.Trim()
        ' A trimmed value that Sk_ValidReportFile rejects, blank included, cancels validation and
        ' keeps focus in Text5. An accepted value is stored back without its surrounding spaces.
        If Sk_ValidReportFile(S) = True Then
            Text5.Text = S
        Else
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub Text6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Enter
        On Error Resume Next
        Text6.SelectAll()
        ' Entering Text6 once makes Text1 reachable by Tab from then on.
        If Text1.TabStop = False Then
            Text1.TabStop = True
        End If
        Text6.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text6_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text6.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Keyb(eventArgs)
        ' Escape follows the same rule as Text1: a non-blank Text6 leads to the SK_AcceptISlipno
        ' button, and a blank one leads to the close button.
        If KeyCode = 27 Then
            If Text6.Text.Trim <> "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
    End Sub
    Private Sub Text6_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text6.KeyPress
        On Error Resume Next
        ' ASCII a to z (97 to 122) is upper-cased before KeyF handles the key.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString().ToUpper
        End If
        KeyF(e)
    End Sub
    Private Sub Text6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Leave
        Text6.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' A second handler for the same FormClosed event. After the form closes, it creates a
    ''' jkMemoryCleaner and calls FlushMem.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim Cleaner As New jk.Helper.Utility.jkMemoryCleaner()
        Cleaner.FlushMem()

    End Sub

    Private Sub Text4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text4.TextChanged

    End Sub

    Private Sub Text6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.TextChanged

    End Sub

    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged

    End Sub
End Class
