' Runs a data-entry window for a slip kept in the ISlip table: a reference number in Text1, a type
' picked from Isliptype in Text20, a sample stage from Samplestage in Text9 and a product in
' Text6, while the buttons delete, accept, preview or close through Sk_ModISlip. Each lookup box
' follows one pattern: Enter on blank or unrecognised text opens a selection list, a shared
' validator checks the pick against its table, and a detail loader copies related fields onto the
' form; Escape moves on only when the value passes. Choosing a type rebuilds the reference number,
' and every change to Text1 checks and saves that number again, so the type must be settled before
' the number is final. Handlers share no connection: each one opens its own ADODB connection with
' PmsConMfg and closes it before returning. Option Compare Text makes every = between strings here
' ignore case, so tests such as the one against FINISHED match any casing.
Option Compare Text
Imports ADODB
Partial Friend Class SK_FrmISlip
	Inherits System.Windows.Forms.Form
	Dim AllowResize As Boolean = True

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' On Error Resume Next lets any error from the delete routine pass silently, so this
        ' handler shows no message of its own if the delete fails.
        On Error Resume Next
        Sk_ModISlip.SK_DeleteISlipRefno(Me)
    End Sub

    ''' <summary>
    ''' Each command button turns red while it has focus, and its LostFocus handler restores a
    ''' resting colour given as an OLE value, so the focused button stands out during keyboard
    ''' navigation.
    ''' </summary>
    Private Sub Command1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
        Command1.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        On Error Resume Next
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    ''' <summary>
    ''' Because this button keeps CausesValidation on, the box being left is validated first; a
    ''' cancelled Validating keeps focus in that box, so the accept step is not reached with a
    ''' rejected value.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Sk_ModISlip.Sk_AcceptISlipRefno(Me)
    End Sub

    ''' <summary>
    ''' Escape on any command button sends the user back to Text1, where the entry cycle starts.
    ''' </summary>
    Private Sub Command1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim Resp As MsgBoxResult

        Resp = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Intimation Slip")
        If Resp = MsgBoxResult.Yes Then
            ' AutoValidate is turned off before Close so that the Validating handlers of the
            ' boxes, several of which cancel on bad input, cannot hold the form open once the user
            ' has confirmed.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

    Private Sub Command3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.GotFocus
        Command2.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.LostFocus
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.GotFocus
        Command3.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.LostFocus
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        ' Text1 and Text2 identify the slip to preview; the remaining zero and blank arguments are
        ' passed as fixed values.
        Sk_ModISlip.SK_ISlipPrintPreview((Me), Text1.Text, Text2.Text, 0, "", 0, 0)
    End Sub

    Private Sub Command4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.GotFocus
        Command4.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.LostFocus
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        ' A fresh type master form is created on each click and handed to SK_MasterForm together
        ' with Text20, the type box it works on.
        Dim Frm As New SK_frmISlipType
        Sk_ModCompChemical.SK_MasterForm(Text20, Frm, 0)
    End Sub

    Private Sub Command6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.GotFocus
        Command6.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command6_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.LostFocus
        Command6.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub SK_FrmISlip_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Setting the date after Sk_PrepareISlipForm means today's date wins over whatever that
        ' routine leaves in MaskEdBox1. In .NET date formatting the / in dd/MM/yyyy becomes the
        ' current culture's date separator, so the text can differ between machines.
        Sk_ModISlip.Sk_PrepareISlipForm((Me))
        MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")

        ' The close button skips validation so that it can be reached and clicked while a box
        ' holds rejected text; Command3_Click then disables AutoValidate for the close itself.
        Command3.CausesValidation = False

    End Sub
	
	
    Private Sub SK_FrmISlip_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SK_ModGlobal.RejectValidate(eventArgs, Check1)
    End Sub

    ''' <summary>
    ''' On close the number in Text1 is checked once more against ISlip with Text21, the same call
    ''' that opens Text1_TextChanged; a new connection is opened because no handler keeps one open.
    ''' </summary>
    Private Sub SK_FrmISlip_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        SK_CheckMultiStrSno(Text1, Text21, "Sno", "Pno1", "ISlip", Con)

        Con.Close()
    End Sub

    Private Sub MaskEdBox1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskEdBox1.ValueChanged

    End Sub

    Private Sub MaskEdBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MaskEdBox1.GotFocus
        MaskEdBox1.Select()
    End Sub
    Private Sub MaskEdBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MaskEdBox1.KeyDown
        SK_ModGlobal.Keyb(e)
    End Sub
    ''' <summary>
    ''' Enter in the date box moves to Text9, the sample stage, so the keyboard path runs from date
    ''' to stage and on to the product boxes.
    ''' </summary>
    Private Sub MaskEdBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Text9.Focus()
        End If
    End Sub
    Private Sub MaskEdBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
    End Sub
    ''' <summary>
    ''' This runs on every edit of Text1, whether typed or assigned in code. The Text20 handlers
    ''' assign a new series number to Text1.Text, which re-enters here, so one type change also
    ''' repeats the check, the save and the previous-slip lookup on this handler's own connection.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.TextChanged
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        SK_CheckMultiStrSno(Text1, Text21, "Sno", "Pno1", "ISlip", Con)
        SK_SavemultiStrSno(Text1, "Sno", "ISlip", Con)
        ' SK_GetPrevISlipRefno receives the whole form and runs after the save, so it works with
        ' the number Text1 holds at that moment.
        Sk_ModISlip.SK_GetPrevISlipRefno(Me)

        Con.Close()
    End Sub
	
	
    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.GotFocus
        ' Selecting all on entry means the next keystroke replaces the whole reference number
        ' instead of appending to it.
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Escape acts as the commit key for Text1: the number must first be creatable, then be saved,
    ''' and only after both does focus move on to Text9.
    ''' </summary>
    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1.KeyDown
        Dim Con As Connection = New Connection
        Dim MoveId As String

        Con.Open(PmsConMfg)

        If e.KeyCode = Keys.Escape Then
            ' When creation is refused, MoveId is shown in the message as the holder of the
            ' number, and focus stays in Text1.
            If Sk_MultiStrNoCreatable(Text1, "Sno", "Pno1", "ISlip", Con, MoveId) = False Then
                MsgBox("Please Try Other Ref No !!!" + Chr(13) + "Ref No Reserved By " + MoveId + " ???", MsgBoxStyle.Information)
                Text1.Focus()
            Else
                If SK_SavemultiStrSno(Text1, "Sno", "ISlip", Con) = True Then
                    ' Check3 is the flag handed to SK_SerialNoValidate on each keypress in Text1;
                    ' when it is set, the previous slip is reloaded once and the flag is cleared,
                    ' so a later Escape does not reload again.
                    If Check3.Checked = True Then
                        Sk_ModISlip.SK_GetPrevISlipRefno(Me)
                        Check3.Checked = False
                    End If
                    Text9.Focus()
                End If
            End If
        End If
        ' Insert resets the date to today only while Command2 is captioned &Modify; under Option
        ' Compare Text this caption match ignores case.
        If e.KeyCode = Keys.Insert Then
            If Command2.Text = "&Modify" Then
                MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
            End If
        End If

        Con.Close()
    End Sub
    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text1.KeyPress
        SK_ModGlobal.KeyF(e)

        ' Codes 97 to 122 are the lower-case letters a to z and are raised to upper case, and code
        ' 39, the apostrophe, is overwritten. KeyF runs before both steps, so it sees the
        ' character as typed.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""

        ' The serial-number check receives the character after upper-casing, together with Check3.
        SK_ModGlobal.SK_SerialNoValidate(e, Check3)
    End Sub
	
	
    ''' <summary>
    ''' Every key released in Text1 goes to JK_PrevMultiStrSno with Text14's text, so that routine
    ''' decides which keys act; F2 also opens a grid listing all earlier slips.
    ''' </summary>
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        Call JK_RModFunctions.JK_PrevMultiStrSno(KeyCode, Text1, Text14.Text, "Sno", "Pno1", "ISlip", Con, Nothing, "", 0, 0, 0)

        If eventArgs.KeyCode = System.Windows.Forms.Keys.F2 Then

            Dim Coll As String
            ''Fld,DataBase field
            Dim Fld As String
            Dim Wid As String
            Dim Colm As String

            ' The three lists are comma-separated and matched by position: seven headings, seven
            ' widths and seven flags, so adding a column means extending all three in step.
            Coll = "REF NO,REF DATE,PRODUCT NAME,BATCH NO,SAMPLE QTY,TEST REQUIRED,TYPE" ''" Define Collumns
            Wid = "1500,1200,3000,2000,1500,3000,2000"
            Colm = "1,1,1,1,1,1,1"
            ' Fld holds the same query that is built again for the second argument, so both
            ' arguments carry one SQL text.
            Fld = Sk_ISlipRefnoGridSQLAll(Me)

            Sk_MultiColSelectionWindow(Text1, Sk_ISlipRefnoGridSQLAll(Me), Con, Text1, Coll, Wid, Colm, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, Fld)
        End If

        Con.Close()

    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' Validating repeats the Escape rules so that leaving Text1 by mouse or Tab is held to the
    ''' same checks; a refused number or a failed save cancels and keeps focus in Text1.
    ''' </summary>
    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        Dim MoveId As String
        Dim Cancel As Boolean
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        If Sk_MultiStrNoCreatable(Text1, "Sno", "Pno1", "ISlip", Con, MoveId) = False Then
            MsgBox("Please Try Other Ref No !!!" + Chr(13) + "Ref No Reserved By " + MoveId + " ???", MsgBoxStyle.Information)
            Cancel = True
        Else
            If SK_SavemultiStrSno(Text1, "Sno", "ISlip", Con) = False Then
                Cancel = True
            Else
                If Check3.Checked = True Then
                    Sk_ModISlip.SK_GetPrevISlipRefno(Me)
                    Check3.Checked = False
                End If
            End If
        End If
        e.Cancel = Cancel

        Con.Close()
    End Sub

    Private Sub Text10_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text10.TextChanged
    End Sub
    Private Sub Text10_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text10.GotFocus
        Text10.SelectAll()
        Text10.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Escape from Text10 jumps to Text15; Keyb sees the key first.
    ''' </summary>
    Private Sub Text10_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text10.KeyDown
        SK_ModGlobal.Keyb(e)
        If e.KeyCode = Keys.Escape Then
            Text15.Focus()
        End If
    End Sub
    Private Sub Text10_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text10.KeyPress
        SK_ModGlobal.KeyF(e)
        SK_ModGlobal.KeyValidate(e)
        If Asc(e.KeyChar) = 13 Then
            Text10.Focus()
        End If
    End Sub
    Private Sub Text10_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text10.LostFocus
        Text10.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text11_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text11.TextChanged
    End Sub
    Private Sub Text11_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text11.GotFocus
        Text11.SelectAll()
        Text11.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Escape from Text11 also jumps to Text15, after Keyb has seen the key.
    ''' </summary>
    Private Sub Text11_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text11.KeyDown
        SK_ModGlobal.Keyb(e)
        If e.KeyCode = Keys.Escape Then
            Text15.Focus()
        End If
    End Sub
    Private Sub Text11_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text11.KeyPress
        ' Here upper-casing and the apostrophe step run before KeyF, so KeyF sees the adjusted
        ' character, the reverse of the order in Text1 and Text10.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        SK_ModGlobal.KeyF(e)
    End Sub
    Private Sub Text11_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text11.LostFocus
        Text11.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text16_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text16.TextChanged
    End Sub
    Private Sub Text16_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text16.GotFocus
        Text16.SelectAll()
        Text16.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text16_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text16.KeyDown
        SK_ModGlobal.Keyb(e)
        If e.KeyCode = Keys.Escape Then
            ' Escape leads to Command2 only when Text6 holds a product; with Text6 blank it lands
            ' on Command3, so an entry without a product steers toward closing rather than
            ' accepting. Text15, Text17 and ArDate follow the same rule.
            If Text6.Text.Trim <> "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
    End Sub
    Private Sub Text16_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text16.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        SK_ModGlobal.KeyF(e)
    End Sub
    Private Sub Text16_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text16.LostFocus
        Text16.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text17_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text17.TextChanged
    End Sub

    Private Sub Text17_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text17.GotFocus
        Text17.SelectAll()
        Text17.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text17_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text17.KeyDown
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        If e.KeyCode = Keys.Escape Then
            If Text6.Text.Trim <> "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If

        Con.Close()
    End Sub
    Private Sub Text17_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text17.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        ' Tag counts Enter presses. Val of an empty Tag is 0, so the first three presses raise it
        ' to 1, 2 and 3; the fourth finds 3, resets it to 0 and passes the key to KeyF.
        If Asc(e.KeyChar) = 13 Then
            If Val(Text17.Tag) = 3 Then
                Text17.Tag = 0
                SK_ModGlobal.KeyF(e)
            Else
                Text17.Tag = Val(Text17.Tag) + 1
            End If
        End If
        ' Whatever the count, every Enter then moves focus to Command2.
        If Asc(e.KeyChar) = 13 Then Command2.Focus()
    End Sub
    Private Sub Text17_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text17.LostFocus
        ' Sk_ResetMultiLineText runs on each exit from Text17, before the colour is reset.
        SK_ModGlobal.Sk_ResetMultiLineText(Text17)
        Text17.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text2.TextChanged
        ' Text2 decides how the product lookups behave: FINISHED relabels Label23 and hides four
        ' labels, and any other value restores them. The same Text2 value picks the SQL source in
        ' Text6_DoubleClick and Text6_KeyPress.
        If Text2.Text = "FINISHED" Then
            Label23.Text = "Process Name"
            Label27.Visible = False
            Label28.Visible = False
            Label29.Visible = False
            Label30.Visible = False
        Else
            Label23.Text = "Purchase S.No"
            Label27.Visible = True
            Label28.Visible = True
            Label29.Visible = True
            Label30.Visible = True
        End If
    End Sub

    Private Sub Text20_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text20.TextChanged
        ' Command6 is a Tab stop only while Text20 is blank, so the keyboard reaches the button
        ' that opens the type master form only when no type has been entered.
        If Text20.Text.Trim = "" Then
            Command6.TabStop = True
        Else
            Command6.TabStop = False
        End If
    End Sub
    Private Sub Text20_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text20.DoubleClick
        Dim ATypeSQL As String

        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        ' A new selection form is assigned to the shared Sk_FrmSelection before Sk_Selectionwindow
        ' is called, so each list starts from a fresh instance.
        Sk_FrmSelection = New Sk_FrmSelectionJK

        ATypeSQL = ("Select Sname As B From Isliptype Where Sname is not null Order By SName")
        Sk_Selectionwindow(Text20, ATypeSQL, "ISLIP TYPE LIST", Con, Text9)

        ' After the pick, the type is checked against Isliptype with Text12 as its companion box,
        ' the type details are loaded, and only then is the series number built from Text14, the
        ' date in MaskEdBox1 and Text13.
        SK_ModGlobal.SK_Strvalidate(Text20, Text12, "Sno", "Sname", "Isliptype", Con)

        Sk_ModISlip.Sk_GetISlipTypedetail(Me)

        SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text21, "Sno", "Pno1", "ISlip", Con)
        ' CLng needs Text13 to hold a number; empty or non-numeric text raises an error here.
        ' Assigning Text1.Text fires Text1_TextChanged, which checks and saves the new number.
        Text1.Text = SK_NewMultiSeriesNo(Text14.Text, "Sno", "ISlip", Con, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))

        Con.Close()
    End Sub

    Private Sub Text20_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text20.GotFocus
        Text20.SelectAll()
        Text20.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text20_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text20.KeyDown
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        SK_ModGlobal.Keyb(e)
        If e.KeyCode = Keys.Escape Then
            ' VB's Or evaluates both sides, so SK_Strvalidate runs even when Text20 is blank; a
            ' blank type and a recognised type both let Escape move on to Text6.
            If Text20.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text20, Text12, "Sno", "Sname", "Isliptype", Con) Then
                ' Check4 is handed to RejectValidate on each keypress in Text20; when it is set,
                ' the type details and the number are rebuilt once and the flag is cleared.
                If Check4.Checked = True Then
                    Sk_ModISlip.Sk_GetISlipTypedetail(Me)
                    SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text21, "Sno", "Pno1", "ISlip", Con)
                    Text1.Text = SK_NewMultiSeriesNo(Text14.Text, "Sno", "ISlip", Con, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))
                    Check4.Checked = False
                End If
                Text6.Focus()
            End If
        End If

        Con.Close()
    End Sub
	
    Private Sub Text20_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text20.KeyPress
        Dim ATypeSQL As String

        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        ' RejectValidate sees the keystroke before upper-casing.
        SK_ModGlobal.RejectValidate(e, Check4)

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""

        Sk_FrmSelection = New Sk_FrmSelectionJK

        ' Enter opens the type list only when the text is blank or fails the check; both sides of
        ' Or are evaluated. A recognised type passes Enter on to KeyF instead.
        If Asc(e.KeyChar) = 13 Then
            If Text20.Text.Trim = "" Or (SK_ModGlobal.SK_Strvalidate(Text20, Text12, "Sno", "Sname", "Isliptype", Con) = False) Then
                ATypeSQL = ("Select Sname As B From Isliptype Where Sname is not null Order By SName")
                Sk_Selectionwindow(Text20, ATypeSQL, "ISLIP TYPE LIST", Con, Text9)

                SK_ModGlobal.SK_Strvalidate(Text20, Text12, "Sno", "Sname", "Isliptype", Con)

                Sk_ModISlip.Sk_GetISlipTypedetail(Me)

                SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text21, "Sno", "Pno1", "ISlip", Con)
                Text1.Text = SK_NewMultiSeriesNo(Text14.Text, "Sno", "ISlip", Con, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))
            Else

                SK_ModGlobal.KeyF(e)

            End If
        End If

        Con.Close()
    End Sub

    Private Sub Text20_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text20.LostFocus
        ' Lookup boxes return to a tinted resting colour instead of the white used by the
        ' free-text boxes.
        Text20.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub Text20_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text20.Validating
        Dim Cancel As Boolean
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        ' Unlike Escape in Text20_KeyDown, this check gives no separate pass for blank text, so
        ' whether a blank type is accepted rests on SK_Strvalidate alone.
        If SK_ModGlobal.SK_Strvalidate(Text20, Text12, "Sno", "Sname", "Isliptype", Con) = False Then
            e.Cancel = True
        Else
            If Check4.Checked = True Then
                Sk_ModISlip.Sk_GetISlipTypedetail(Me)
                SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text21, "Sno", "Pno1", "ISlip", Con)
                Text1.Text = SK_NewMultiSeriesNo(Text14.Text, "Sno", "ISlip", Con, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))
                Check4.Checked = False
            End If
        End If

        Con.Close()
    End Sub

    Private Sub Text4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text4.TextChanged
    End Sub

    Private Sub Text4_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text4.GotFocus
    End Sub

    Private Sub Text4_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text4.KeyDown
        SK_ModGlobal.Keyb(e)
    End Sub

    Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text4.KeyPress
    End Sub
    Private Sub Text5_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text5.TextChanged
        ' Clearing Text5 zeroes Text19 and blanks Text22, so the run tied to an earlier pick is
        ' dropped; Text5_Validating then finds Val(Text22) equal to 0 and relies on
        ' SK_Prodstartvalidate alone.
        If Text5.Text.Trim = "" Then
            Text19.Text = 0
            Text22.Text = ""
        End If
    End Sub
    Private Sub Text5_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text5.GotFocus
        Text5.SelectAll()
        Text5.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text5_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text5.DoubleClick
        Dim ProdSQL As String
        Dim Coll As String
        ''Fld,DataBase field
        Dim Fld As String
        Dim Wid As String
        Dim Colm As String

        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        ' The double-click list draws from SK_ModlslipSource and is checked with
        ' SK_ModIslipvalidate, whereas Enter in Text5_KeyPress uses SK_ProdStartRSource and
        ' SK_Prodstartvalidate; both pass Text22, Text19 and Text5.
        ProdSQL = Sk_ModISlip.SK_ModlslipSource(1)

        ' Twelve headings, twelve widths and twelve flags, matched by position.
        Coll = "PROD START NO,S DATE,PRODUCT NAME,GROUP NAME,BATCH NO,BATCH SIZE,MFG DATE,EXP DATE,BMR NO,COMMENCE DATE,COMPLETE DATE,PROTOCOL NAME" ''" Define Collumns
        Wid = "2000,1200,3000,2000,2000,1500,1200,1200,2000,1850,1850,2000"
        Colm = "1,1,1,1,1,1,1,1,1,1,1,1"

        Sk_MultiColSelectionWindow(Text5, ProdSQL, Con, Text6, Coll, Wid, Colm, 1, 11, Nothing, "LIST OF PRODUCTS IN MFG PROCESS")
        Sk_ModISlip.SK_ModIslipvalidate(Text22, Text19, Text5)

        Con.Close()
    End Sub
    Private Sub Text5_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text5.KeyDown
        SK_ModGlobal.Keyb(e)
        ' Escape leaves Text5 for Text6 with no check of its own; Text5_Validating still applies
        ' when focus actually moves.
        If e.KeyCode = Keys.Escape Then
            Text6.Focus()
        End If
    End Sub
    Private Sub Text5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text5.KeyPress
        Dim ProdSQL As String
        Dim Coll As String
        ''Fld,DataBase field
        Dim Fld As String
        Dim Wid As String
        Dim Colm As String
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""

        If Asc(e.KeyChar) = 13 Then
            ' Enter opens the list when Text5 is blank or fails SK_Prodstartvalidate; because Or
            ' evaluates both sides, the validator runs even for blank text.
            If Text5.Text.Trim = "" Or (Sk_ModProdstart.SK_Prodstartvalidate(Text22, Text19, Text5) = False) Then
                ProdSQL = Sk_ModRqTable.SK_ProdStartRSource(1)

                Coll = "PROD START NO,S DATE,PRODUCT NAME,GROUP NAME,BATCH NO,BATCH SIZE,MFG DATE,EXP DATE,BMR NO,COMMENCE DATE,COMPLETE DATE,PROTOCOL NAME" ''" Define Collumns
                Wid = "2000,1200,3000,2000,2000,1500,1200,1200,2000,1850,1850,2000"
                Colm = "1,1,1,1,1,1,1,1,1,1,1,1"

                Sk_MultiColSelectionWindow(Text5, ProdSQL, Con, Text6, Coll, Wid, Colm, 1, 0, Nothing, "LIST OF PRODUCTS IN MFG PROCESS")
                Sk_ModProdstart.SK_Prodstartvalidate(Text22, Text19, Text5)
            Else

                SK_ModGlobal.KeyF(e)

            End If
        End If

        Con.Close()
    End Sub
	
	
    Private Sub Text5_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text5.LostFocus
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub Text5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text5.Validating
        Dim Cancel As Boolean

        ' Only text with no run behind it is refused. A run picked from the double-click list or
        ' read back with a saved slip shows its protocol name, which SK_Prodstartvalidate rejects
        ' although Text22 holds the run's number.
        If Sk_ModProdstart.SK_Prodstartvalidate(Text22, Text19, Text5) = False And Val(Text22.Text) = 0 Then
            Cancel = True
        End If
        e.Cancel = Cancel
    End Sub
    Private Sub Text6_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.DoubleClick
        Dim Msg As String
        Dim ProdSQL As String
        Dim Coll As String
        ''Fld,DataBase field
        Dim Fld As String
        Dim Wid As String
        Dim Colm As String
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        ' FINISHED, in any casing, lists processed products through Sk_ProcessingProdSql; any
        ' other value lists items for that Text2 value through SK_PurchProdSql. Both are filtered
        ' by Val(Text18.Text), which is 0 when Text18 is blank.
        If Text2.Text.ToUpper = "FINISHED" Then
            ProdSQL = Sk_ModISlip.Sk_ProcessingProdSql(Val(Text18.Text))
            Coll = "Processing No, P.Date,Product Name,Batch No.,Batch Size,Mfg Date,Exp Date,Plan For Processing,Prod Start No.,Group Name,Mfg By,Supplied By "
            Wid = "2000,2000,3000,2000,2000,2000,2000,3000,2000,3000,3000,3000"
            Colm = "1,1,1,1,1,1,1,1,1,1,1,1"

            Sk_MultiColSelectionWindow(Text6, ProdSQL, Con, Text10, Coll, Wid, Colm, 1, 1, Nothing, "LIST OF FINISHED PRODUCTS")
            ' The picked name is checked against Product, with Text4 as companion box, before the
            ' finished-product details are loaded.
            SK_ModGlobal.SK_Strvalidate(Text6, Text4, "Pno1", "Pname", "Product", Con)
            Sk_ModISlip.SK_GetFinProdDetailForIslip(Me)

        Else

            Msg = "LIST OF " & Text2.Text.ToUpper
            ProdSQL = Sk_ModISlip.SK_PurchProdSql(Val(Text18.Text), Text2.Text)
            ' The first column, Pno1, has width 1, so it travels with the grid but is effectively
            ' hidden; thirteen headings, widths and flags line up by position.
            Coll = "Pno1,S No., S.Date,INV No.,INV Date,Product Name,Batch No.,Batch size,Mfg Date,Exp Date,Group Name,Mfg By,Supplied By"
            Wid = "1,2000,2000,2000,2000,3000,2000,2000,2000,2000,3000,3000,3000"
            Colm = "1,1,1,1,1,1,1,1,1,1,1,1,1"

            Sk_MultiColSelectionWindow(Text6, ProdSQL, Con, Text10, Coll, Wid, Colm, 1, 1, Nothing, Msg)
            SK_ModGlobal.SK_Strvalidate(Text6, Text4, "Pno1", "Pname", "Product", Con)
            Sk_ModISlip.SK_GetRawProdDetailForIslip(Me)

        End If

        Con.Close()
    End Sub
    Private Sub Text6_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.GotFocus
        Text6.SelectAll()
        Text6.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text6_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text6.KeyDown
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        SK_ModGlobal.Keyb(e)
        If e.KeyCode = Keys.Escape Then
            ' Escape moves to Text10 if Text6 is blank, is recognised in Product, or passes
            ' Sk_ISlipProductValidate for the values of Text1, Text4, Label24, Label8, Text2 and
            ' Text18; all three are evaluated because Or does not short-circuit.
            If Text6.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text6, Text4, "Pno1", "Pname", "Product", Con) Or Sk_ModISlip.Sk_ISlipProductValidate(Text1.Text, Text4.Text, Label24.Text, Label8.Text, Text2.Text, Text18.Text) Then Text10.Focus()
        End If

        Con.Close()
    End Sub

    Private Sub Text6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text6.KeyPress
        ' On Error Resume Next lets this handler carry on past a failed lookup and still reach
        ' Con.Close.
        On Error Resume Next
        Dim ProdSQL As String
        Dim Coll As String
        ''Fld,DataBase field
        Dim Fld As String
        Dim Wid As String
        Dim Colm As String
        Dim Msg As String

        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        End If

        If Asc(e.KeyChar) = 39 Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 13 Then
            ' Here a name that Product recognises still reopens the list if
            ' Sk_ISlipProductValidate rejects it, whereas the Escape path in Text6_KeyDown moves
            ' on when any one of the three tests passes.
            If Text6.Text.Trim = "" Or (SK_ModGlobal.SK_Strvalidate(Text6, Text4, "Pno1", "Pname", "Product", Con) = False) Or (Sk_ModISlip.Sk_ISlipProductValidate(Text1.Text, Text4.Text, Label24.Text, Label8.Text, Text2.Text, Text18.Text) = False) Then
                If Text2.Text.ToUpper = "FINISHED" Then
                    ProdSQL = Sk_ModISlip.Sk_ProcessingProdSql(Val(Text18.Text))
                    Coll = "Processing No,P.Date,Product Name,Batch No.,Batch Size,Mfg Date,Exp Date,Plan For Processing,Prod Start No.,Group Name,Mfg By,Supplied By "
                    Wid = "3000,2000,3000,2000,2000,2000,2000,3000,2000,3000,3000,3000"
                    Colm = "1,1,1,1,1,1,1,1,1,1,1,1"

                    Sk_MultiColSelectionWindow(Text6, ProdSQL, Con, Text10, Coll, Wid, Colm, 1, 0, Nothing, "LIST OF FINISHED PRODUCTS", 0, 1, ProdSQL)
                    SK_ModGlobal.SK_Strvalidate(Text6, Text4, "Pno1", "Pname", "Product", Con)
                    Sk_ModISlip.SK_GetFinProdDetailForIslip(Me)

                Else
                    Msg = "LIST OF " & Text2.Text.ToUpper
                    ProdSQL = Sk_ModISlip.SK_PurchProdSql(Val(Text18.Text), Text2.Text)
                    Coll = "Pno1,S No., S.Date,INV No.,INV Date,Product Name,Batch No.,Batch size,Mfg Date,Exp Date,Group Name,Mfg By,Supplied By "
                    Wid = "1,2000,2000,2000,2000,3000,2000,2000,2000,2000,3000,3000,3000"
                    Colm = "1,1,1,1,1,1,1,1,1,1,1,1,1"

                    Sk_MultiColSelectionWindow(Text6, ProdSQL, Con, Text10, Coll, Wid, Colm, 1, 1, Nothing, "LIST OF FINISHED PRODUCTS")
                    SK_ModGlobal.SK_Strvalidate(Text6, Text4, "Pno1", "Pname", "Product", Con)
                    Sk_ModISlip.SK_GetRawProdDetailForIslip(Me)

                End If
            Else

                SK_ModGlobal.KeyF(e)

            End If
        End If

        Con.Close()
    End Sub
	
	
    Private Sub Text6_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.LostFocus
        Text6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub Text6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text6.Validating
    End Sub

    Private Sub Text9_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text9.TextChanged
        If Text9.Text.Trim = "" Then

            ' As with Command6 and Text20, Command5 is a Tab stop only while the stage box is
            ' blank.
            Command5.TabStop = True
        Else
            Command5.TabStop = False
        End If
    End Sub
    Private Sub Text9_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text9.DoubleClick
        Dim ProdSQL As String
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        Sk_FrmSelection = New Sk_FrmSelectionJK

        ProdSQL = ("Select Sname As B From Samplestage Order By Sname")
        ' Text5 is passed as the next control, so a pick here leads on to the run box. The stage
        ' name is then checked against Samplestage with Text18 as companion, and Text18's value
        ' later filters the product lists for Text6.
        Sk_Selectionwindow(Text9, ProdSQL, "SAMPLE STAGE", Con, Text5)

        SK_ModGlobal.SK_Strvalidate(Text9, Text18, "Sno", "Sname", "Samplestage", Con)

        Con.Close()
    End Sub

    Private Sub Text9_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text9.GotFocus
        Text9.SelectAll()
        Text9.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text9_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text9.KeyDown
        SK_ModGlobal.Keyb(e)
        If e.KeyCode = Keys.Escape Then
            ' Escape from the stage box goes straight to Text6 and skips Text5, whereas a pick
            ' from the stage list forwards focus to Text5.
            Text6.Focus()
        End If
    End Sub

    Private Sub Text9_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text9.KeyPress
        Dim ProdSQL As String
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""

        Sk_FrmSelection = New Sk_FrmSelectionJK

        If Asc(e.KeyChar) = 13 Then
            ' Enter opens the stage list when the text is blank or unrecognised; both sides of Or
            ' are evaluated, so the check runs even for blank text.
            If Text9.Text.Trim = "" Or (SK_ModGlobal.SK_Strvalidate(Text9, Text18, "Sno", "Sname", "Samplestage", Con) = False) Then
                ProdSQL = ("Select Sname As B From Samplestage Order By Sname")
                Sk_Selectionwindow(Text9, ProdSQL, "SAMPLE STAGE", Con, Text5)

                SK_ModGlobal.SK_Strvalidate(Text9, Text18, "Sno", "Sname", "Samplestage", Con)
            Else

                SK_ModGlobal.KeyF(e)

            End If
        End If

        Con.Close()
    End Sub
    Private Sub Text9_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text9.LostFocus
        Text9.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text9_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text9.Validating
        Dim Cancel As Boolean
        Dim Con As Connection = New Connection

        Con.Open(PmsConMfg)

        ' Only a stage that fails SK_Strvalidate cancels, which keeps focus in Text9.
        If SK_ModGlobal.SK_Strvalidate(Text9, Text18, "Sno", "Sname", "Samplestage", Con) = False Then e.Cancel = True

        Con.Close()
    End Sub

    Private Sub Text15_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text15.TextChanged
    End Sub
    Private Sub Text15_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text15.GotFocus
        Text15.SelectAll()
        Text15.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text15_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text15.KeyDown
        SK_ModGlobal.Keyb(e)
        If e.KeyCode = Keys.Escape Then
            If Text6.Text.Trim <> "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
    End Sub
    Private Sub Text15_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text15.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        SK_ModGlobal.KeyF(e)
    End Sub

    Private Sub Text15_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text15.LostFocus
        Text15.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text6_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.TextChanged
    End Sub

    Private Sub Text6_DragLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.DragLeave
    End Sub

    Private Sub Frame3_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Frame3.Enter
    End Sub

    Private Sub Command5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command5.Click
        On Error Resume Next
        ' The sample master form opens against Text4, the companion box passed with Text6 to
        ' SK_Strvalidate; On Error Resume Next ignores any failure in doing so.
        Dim Frm As New Sk_FrmSample
        Sk_ModCompChemical.SK_MasterForm(Text4, Frm, 0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Text1_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.MouseHover

    End Sub

    Private Sub Text1_ModifiedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.ModifiedChanged

    End Sub

    Private Sub Text6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.Click

    End Sub

    Private Sub ArDate_MaskInputRejected(ByVal sender As Object, ByVal e As MaskInputRejectedEventArgs) Handles ArDate.MaskInputRejected

    End Sub

    Private Sub ArDate_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ArDate.LostFocus

        ArDate.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub ArDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ArDate.GotFocus
        On Error Resume Next
        ArDate.SelectAll()
        ArDate.BackColor = System.Drawing.Color.Lime

    End Sub

    Private Sub ArDate_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ArDate.KeyDown
        On Error Resume Next
        ' Enter expands the typed date with Sk_Fulldate, and Keyb runs last, after the expansion
        ' and any focus move made for Escape.
        If e.KeyCode = Keys.Enter Then
            Sk_Fulldate(ArDate)
        End If
        If e.KeyCode = Keys.Escape Then
            If Text6.Text.Trim <> "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
        Keyb(e)
    End Sub

    Private Sub ArDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ArDate.KeyPress
        KeyF(e)
    End Sub

    Private Sub ArDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ArDate.Validating
        On Error Resume Next
        ' A failed Sk_MskDateValidate check both cancels validation and explicitly puts focus back
        ' in ArDate.
        If Sk_MskDateValidate(ArDate, 1) = False Then
            e.Cancel = True
            ArDate.Focus()
        End If
    End Sub


End Class
