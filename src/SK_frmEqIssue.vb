' Runs an equipment-issue entry screen. Text1 holds the issue number, which is checked and
' reserved against the Eqissue table, and MaskEdBox1 holds the issue date, which is normalised
' before it is checked. The department (Text4) and the equipment (Text2) are picked from lookup
' lists and matched against the Department and Eqmaster tables. Command5, Command2, Command1 and
' Command4 pass the form to module routines that fill the grid, accept, delete and preview an
' issue. Handlers that query the database open their own ADODB connection from PmsConMfg and close
' it before leaving, so no connection is shared between events.
Option Compare Text
Imports PmsConversionNet4.common
Imports PmsConversionNet4.kmdldailyconsuption
Imports PmsConversionNet4.JK_RModFunctions
Imports ADODB
Friend Class SK_frmEqIssue
	Inherits System.Windows.Forms.Form

    Private Sub Combo1_KeyPress(ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        KeyF(eventArgs)
    End Sub

    ''' <summary>
    ''' Escape on this button sends focus back to the issue number. Command1 and Command3 do the
    ''' same, while Command4 and Command5 send it to the equipment field Text2 instead.
    ''' </summary>
    Private Sub Command2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Accepting is left entirely to SK_AcceptEqissueno, which gets the whole form and so reads
    ''' whatever the controls hold when clicked. On Error Resume Next means a failure here produces
    ''' no message from this handler.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Call SK_AcceptEqissueno(Me) 'Accept New / Modify Issue No.

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click



    End Sub

    ''' <summary>
    ''' Runs on every keystroke in the issue number, so typing 1, 12, 123 opens and closes three
    ''' connections. Each change is checked against Eqissue with noofitems and Text10, then passed
    ''' to SK_SavemultiIntSno, and only after both steps is the form handed to SK_GetPrevEqissueno.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)

        SK_CheckMultiIntSno(Text1, Text10, "Sno", "noofitems", "Eqissue", Mconn)

        SK_SavemultiIntSno(Text1, "Sno", "Eqissue", Mconn)
        SK_GetPrevEqissueno(Me)
        Mconn.Close()

    End Sub
    Private Sub dg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgF2.Click


    End Sub

    ''' <summary>
    ''' Lime marks the field that has focus; MaskEdBox1_LostFocus restores white. Text2 and Text4
    ''' return to OLE colour &amp;HC0FFFF instead.
    ''' </summary>
    Private Sub MaskEdBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskEdBox1.GotFocus
        On Error Resume Next
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = System.Drawing.Color.Lime
    End Sub


    ''' <summary>
    ''' The form is prepared first and only then stamped with today's date, so Sk_PrepareEqIssueForm
    ''' cannot replace the default date. Text1 and MaskEdBox1 leave the tab order here, and
    ''' Text4_GotFocus puts them back. Command3 skips validation, so the form can be closed while
    ''' Text1 holds a number that has not been accepted.
    ''' </summary>
    Private Sub SK_frmEqIssue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Call Sk_PrepareEqIssueForm(Me)

        MaskEdBox1.Text = Format(Now, "dd/MM/yyyy")
        Command3.CausesValidation = False
        Text1.TabStop = False
        MaskEdBox1.TabStop = False

    End Sub

    Private Sub Text1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        Dim keycode As Short = Asc(e.KeyChar)
        keycode = SK_ModGlobal.KeyValidate(e)

        ' CheckBox1 goes along with the key. Text1_Validating and Text1_KeyDown later read
        ' CheckBox1.Text = 1 to decide whether to load the previous issue.
        SK_SerialNoValidate(e, CheckBox1)
        KeyF(e)

    End Sub

    Private Sub Text1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)
        Dim KeyCode As Integer
        KeyCode = e.KeyCode


        Dim Query, SearchMessage, ColWidth, ColAlign As String
        ' The key is narrowed to Short before JK_PrevMultiIntSno is called with Eqissue's sno and
        ' Sdate columns, and the value is copied back into KeyCode afterwards.
        Dim keycode_8 As Short = KeyCode
        JK_PrevMultiIntSno(keycode_8, Text1, "sno", "Sdate", "Eqissue", Mconn, Nothing, "", 0)
        KeyCode = keycode_8


        ' F2 opens a five-column list of every issue with its department name. SearchMessage,
        ' ColWidth and ColAlign are comma lists that must stay in step with the five SELECT
        ' columns: the fourth, noofitems, gets width 1000 and alignment 7, while every other
        ' column uses alignment 1. Because the join is INNER, an issue whose Department value has
        ' no Department row does not appear.
        If e.KeyCode = Keys.F2 Then  ' if Prev. Entries KeyCode = 113 (F2Key)
            SearchMessage = "ISSUE NO,ISSUE DATE,DEPARTMENT,N.ITEMS,REMARKS"
            ColWidth = "1000,1300,3000,1000,7500"
            ColAlign = "1,1,1,7,1"
            Query = "Select Eqissue.Sno ,Format(Eqissue.Sdate,'dd/MM/yyyy'),Department.Sname,Eqissue.noofitems,Eqissue.remarks from [Eqissue] INNER JOIN Department on Eqissue.Department = Department.Sno Order By Eqissue.Sdate,Eqissue.Sno"
            Sk_MultiColSelectionWindow(Text1, Query, Mconn, Text1, SearchMessage, ColWidth, ColAlign, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, Query, 0, Nothing, "", "", 0, "", 0)
        End If
        Mconn.Close()
    End Sub

    Private Sub Text1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        Text1.SelectAll()
    End Sub

    ''' <summary>
    ''' Leaving Text1 runs three steps in order. Sk_MultiIntNoCreatable rejects a number reserved by
    ''' another user and reports that user. SK_SavemultiIntSno must then succeed, or focus stays in
    ''' Text1. Only after both does CheckBox1.Text = 1 load the previous issue, and the flag is
    ''' reset to 0 so that load happens once.
    ''' </summary>
    Private Sub Text1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim UserName As String = String.Empty
        Dim Cancel As Boolean
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)

        If Sk_MultiIntNoCreatable(Text1, "Sno", "noofitems", "Eqissue", Mconn, UserName) = False Then
            MsgBox("Please Try Other Issue No !!!" & Chr(13) + "Issue No Reserved By " + UserName + " ???", MsgBoxStyle.Information)
            e.Cancel = True
            ' The Exit Sub here and the GoTo below both skip the final Close, so each failing path
            ' closes the connection itself.
            Mconn.Close()
            Exit Sub
        End If

        If (SK_SavemultiIntSno(Text1, "Sno", "Eqissue", Mconn) = False) Then
            e.Cancel = True
            Mconn.Close()

            GoTo EventExitSub
        End If
        If CheckBox1.Text = 1 Then
            SK_GetPrevEqissueno(Me)
            CheckBox1.Text = 0

        End If
        Mconn.Close()
EventExitSub:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Only a Yes answer closes the form. Validation is turned off first so that Text1_Validating
    ''' and the other Validating handlers cannot cancel the close, although
    ''' SK_frmEqIssue_FormClosing still runs afterwards.
    ''' </summary>
    Private Sub Command3_Click(sender As System.Object, e As System.EventArgs) Handles Command3.Click

        Dim statusStr As String
        statusStr = CStr(MsgBox("   Close !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo))
        If statusStr = MsgBoxResult.Yes Then
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If

    End Sub

    Private Sub Command3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If


    End Sub

    Private Sub Command1_Click(sender As System.Object, e As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Dim statusStr As String
        ' SK_DeleteEqissueno is reached only on Yes, and it is given the whole form rather than an
        ' issue number.
        statusStr = CStr(MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo))
        If statusStr = MsgBoxResult.Yes Then

            SK_DeleteEqissueno(Me)
        End If

    End Sub
    Private Sub Command1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If

    End Sub

    Private Sub MaskEdBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        On Error Resume Next
        KeyF(e)

    End Sub

    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        On Error Resume Next
        ' The equipment master form opens with Text2 as its target. Text2_TextChanged keeps this
        ' button in the tab order only while Text2 is blank.
        Call SK_MasterForm(Text2, New SK_frmEqmaster, 0)

    End Sub

    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        ' Unlike most handlers here, this one has no On Error Resume Next, so an exception from
        ' Sk_FillEqissuegrid is not swallowed.
        Call Sk_FillEqissuegrid(Me)

    End Sub

    Private Sub Command5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Command5.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The trimmed issue number fills the ? in both queries, and detail lines come out ordered by
    ''' Slno. LEFT JOINs keep the issue and its lines even when the department or equipment row is
    ''' missing; only the joined name is then empty.
    ''' </summary>
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        ' The issue with its department's name, and its lines with their equipment names.
        Sk_ReportPreview(PmsConMfg, "Eqissue", Text1.Text.Trim, "Select Eqissue.*, Department.Sname As Departmentname From Eqissue Left Join Department On Eqissue.Department = Department.Sno Where Eqissue.Sno = ?", _
            "Select Eqissuedetail.*, Eqmaster.Name As Equipmentname From Eqissuedetail Left Join Eqmaster On Eqissuedetail.Equipment = Eqmaster.Sno Where Eqissuedetail.Sno = ? Order By Eqissuedetail.Slno")
    End Sub

    Private Sub Command4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs after MaskEdBox1_Validating has already rewritten the text, and only a value that
    ''' IsDate rejects goes on to Sk_MskDateValidate.
    ''' </summary>
    Private Sub MaskEdBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.Validated
        On Error Resume Next
        Dim MaskChr As Integer
        Dim Cancel As Boolean
        If Not IsDate(MaskEdBox1.Text.ToString) Then 'Date
            If SK_ModGlobal.Sk_MskDateValidate(MaskEdBox1, 0) = False Then
                Cancel = True
                Exit Sub
            End If
            If MaskChr = 1 Then
                Cancel = True
                Exit Sub
            End If
        End If
    End Sub


    Private Sub MaskEdBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub MaskEdBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.LostFocus
        MaskEdBox1.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Escape accepts the issue number the same way leaving the field does. A reserved number shows
    ''' the message and keeps focus in Text1. A successful save optionally loads the previous issue
    ''' and moves focus to the equipment field Text2. The connection is opened for every key, not
    ''' just Escape.
    ''' </summary>
    Private Sub Text1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim UserName As String = String.Empty
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Sk_MultiIntNoCreatable(Text1, "Sno", "noofitems", "Eqissue", Mconn, UserName) = False Then
                MsgBox("Please Try Other Issue No !!!" & Chr(13) + "Issue No Reserved By " + UserName + " ???", MsgBoxStyle.Information)
                Text1.Focus()
            ElseIf SK_SavemultiIntSno(Text1, "Sno", "Eqissue", Mconn) = True Then
                If CheckBox1.Text = 1 Then
                    SK_GetPrevEqissueno(Me)
                    CheckBox1.Text = 0
                End If
                Text2.Focus()
            End If

        End If
        ' Insert resets the date to today, but only while Command2's caption is &Modify.
        If e.KeyCode = Keys.Insert Then
            If Command2.Text = "&Modify" Then
                MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
            End If
        End If
        Mconn.Close()
    End Sub

    ''' <summary>
    ''' An empty equipment field keeps Command6 reachable by Tab, so the user can open the equipment
    ''' master when no name has been entered.
    ''' </summary>
    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
        On Error Resume Next
        If Text2.Text.Trim = "" Then
            Command6.TabStop = True
        Else
            Command6.TabStop = False
        End If
    End Sub

    Private Sub Text2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.GotFocus
        On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' Double-clicking builds a fresh Sk_FrmSelectionJK, lists Eqmaster names in order, and then
    ''' matches the chosen text against Eqmaster.Name through SK_Strvalidate, with Text7 as its
    ''' companion box.
    ''' </summary>
    Private Sub Text2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.DoubleClick
        On Error Resume Next
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)

        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim Query As String = "Select name As B From Eqmaster Order By name" 'Ctrl + A Selection Window Query
        Call Sk_Selectionwindow(Text2, Query, "EQUIPMENT LIST", Mconn, Text9, Nothing, Nothing)

        SK_Strvalidate(Text2, Text7, "Sno", "Name", "Eqmaster", Mconn, "")
        Mconn.Close()
    End Sub

    ''' <summary>
    ''' Letters a to z (codes 97 to 122) become upper case, so typing b (98) gives B. The apostrophe
    ''' (39) is replaced. Enter (13) opens the equipment list whenever the field is blank or the
    ''' name is not found, then checks the choice again. A known name lets KeyF handle the key. Or
    ''' does not short-circuit, so SK_Strvalidate runs even when Text2 is blank.
    ''' </summary>
    Private Sub Text2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        Dim Query As String
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)
        Sk_FrmSelection = New Sk_FrmSelectionJK

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = (e.KeyChar.ToString).ToUpper

        End If
        If Asc(e.KeyChar) = 39 Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 13 Then

            If Text2.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text2, Text7, "Sno", "Name", "Eqmaster", Mconn, "") = False Then
                Query = "Select name As B From Eqmaster Order By name" 'Ctrl + A Selection Window Query
                Call Sk_Selectionwindow(Text2, Query, "EQUIPMENT LIST", Mconn, Text9, Nothing, Nothing)
                SK_Strvalidate(Text2, Text7, "Sno", "Name", "Eqmaster", Mconn, "")
            Else
                KeyF(e)
            End If
        End If
        Mconn.Close()
    End Sub

    ''' <summary>
    ''' Matches the equipment name again after focus leaves Text2, so a name typed without pressing
    ''' Enter is still checked against Eqmaster.
    ''' </summary>
    Private Sub Text2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.Validated
        On Error Resume Next
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        If SK_Strvalidate(Text2, Text7, "Sno", "Name", "Eqmaster", Mconn, "") = False Then
            Dim ValidateCancel As Boolean = True
        End If
        Mconn.Close()
    End Sub

    ''' <summary>
    ''' This runs for every key pressed in Text4, opening the department list and then matching the
    ''' choice against Department.Sname.
    ''' </summary>
    Private Sub Text4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        On Error Resume Next
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)

        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim Query As String = "Select Sname As B From Department Order By Sname"
        Call Sk_Selectionwindow(Text4, Query, "DEPARTMENT LIST", Mconn, Text2, Nothing, Nothing)
        SK_Strvalidate(Text4, Text8, "Sno", "Sname", "Department", Mconn, "")
        scon.Close()
        Mconn.Close()
    End Sub

    ''' <summary>
    ''' Entering the department field puts Text1 and MaskEdBox1 back in the tab order that the Load
    ''' handler took them out of.
    ''' </summary>
    Private Sub Text4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.GotFocus
        On Error Resume Next
        Text4.SelectAll()
        If Text1.TabStop = False Then Text1.TabStop = True
        If MaskEdBox1.TabStop = False Then MaskEdBox1.TabStop = True



        Text4.BackColor = System.Drawing.Color.Lime

    End Sub

    Private Sub Text9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text9.TextChanged

    End Sub

    Private Sub Text9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text9.GotFocus
        On Error Resume Next
        Text9.SelectAll()
        Text9.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text9_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text9.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    ''' <summary>
    ''' KeyF runs before KeyValidate here, the reverse of the order in Text1_KeyPress.
    ''' </summary>
    Private Sub Text9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text9.KeyPress
        On Error Resume Next
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub Text9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text9.LostFocus
        Text9.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown

    End Sub


    Private Sub DataGridView1_CellContentClick_1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    Private Sub MaskEdBox1_Click(sender As Object, e As System.EventArgs) Handles MaskEdBox1.Click

    End Sub

    Private Sub Text4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text4.DoubleClick
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)

        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim Query As String = String.Empty 'Ctrl + A Selection Window Query
        Query = "Select Sname As B From Department Order By Sname"
        Call Sk_Selectionwindow(Text4, Query, "DEPARTMENT LIST", Mconn, Text2, Nothing, Nothing)

        SK_Strvalidate(Text4, Text8, "Sno", "Sname", "Department", Mconn, "")
        Mconn.Close()
    End Sub

    ''' <summary>
    ''' Same flow as Text2_KeyPress but for departments: letters 97 to 122 are upper-cased, and
    ''' Enter on a blank or unknown name opens the Department list, with Text8 as the companion box
    ''' for SK_Strvalidate.
    ''' </summary>
    Private Sub Text4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        On Error Resume Next
        Dim MaskChr As Short = Asc(e.KeyChar)
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        If Asc(e.KeyChar) = 39 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        If Asc(e.KeyChar) = 13 Then  'press enter
            Sk_FrmSelection = New Sk_FrmSelectionJK
            If Text4.Text.Trim = "" Or Not SK_ModGlobal.SK_Strvalidate(Text4, Text8, "Sno", "Sname", "Department", Mconn, "") Then
                Dim Query As String = "Select Sname As B From Department Order By Sname"
                Call Sk_Selectionwindow(Text4, Query, "DEPARTMENT LIST", Mconn, Text2, Nothing, Nothing)
                SK_Strvalidate(Text4, Text8, "Sno", "Sname", "Department", Mconn, "")
            Else
                KeyF(e)
            End If
        End If
        Mconn.Close()
    End Sub

    ''' <summary>
    ''' Matches the department text again once focus has left Text4, so a name typed without Enter
    ''' is still checked.
    ''' </summary>
    Private Sub Text4_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text4.Validated
        On Error Resume Next
        Dim Mconn As New ADODB.Connection
        Mconn.Open(PmsConMfg)
        If SK_Strvalidate(Text4, Text8, "Sno", "Sname", "Department", Mconn, "") = False Then
            Dim ValidateCancel As Boolean = True
        End If
        Mconn.Close()
    End Sub

    Private Sub Text4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text4.Validating

    End Sub

    ''' <summary>
    ''' Sk_MaskDateConversion rewrites the typed date before MaskEdBox1_Validated tests it with
    ''' IsDate. e.Cancel is saved and written back unchanged, so this handler never cancels leaving
    ''' the field itself.
    ''' </summary>
    Private Sub MaskEdBox1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
        On Error Resume Next
        Dim Cancel As Boolean = e.Cancel
        MaskEdBox1.Text = Sk_MaskDateConversion(MaskEdBox1.Text)
        Dim tmpStr1 As String = Format(MaskEdBox1.Text, "")
        e.Cancel = Cancel
    End Sub

    Private Sub MaskEdBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskEdBox1.Enter
        On Error Resume Next
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub SK_frmEqIssue_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        GC.Collect()
    End Sub



    Private Sub MaskEdBox1_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox1.MaskInputRejected
    End Sub

    ''' <summary>
    ''' Double-clicking the grid hands the form to Sk_RemoveEqissueGridItem with no confirmation
    ''' prompt, unlike the delete button.
    ''' </summary>
    Private Sub dg_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dg.DoubleClick
        Sk_RemoveEqissueGridItem(Me)
    End Sub

    ''' <summary>
    ''' Letters are upper-cased as in the other text fields, and Enter jumps straight to the accept
    ''' button.
    ''' </summary>
    Private Sub Text5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = (e.KeyChar.ToString).ToUpper

        End If
        If Asc(e.KeyChar) = 13 Then
            Command2.Focus()
        End If

    End Sub

    Private Sub Text4_LostFocus(sender As Object, e As System.EventArgs) Handles Text4.LostFocus
        Text4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text2_LostFocus(sender As Object, e As System.EventArgs) Handles Text2.LostFocus
        Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    ''' <summary>
    ''' Runs on every close, including after Command3 turns validation off. It repeats the
    ''' SK_CheckMultiIntSno call from Text1_TextChanged, with Text10 and noofitems, on its own
    ''' connection.
    ''' </summary>
    Private Sub SK_frmEqIssue_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim con4 As New ADODB.Connection
        con4.Open(PmsConMfg)
        SK_ModGlobal.SK_CheckMultiIntSno(Text1, Text10, "Sno", "noofitems", "Eqissue", con4)
        con4.Close()
    End Sub



End Class
