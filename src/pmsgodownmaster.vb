' Maintains the godown master table. A number box selects a godown; the fields below show its
' name, shop flag, parent godown, bill series and party, and a grid lists all godowns. Each change
' to the number text reloads the fields through SK_GetPrevGodownno, which also sets the accept
' button's caption: "&Accept" for a number not yet in the table, "&Modify" for an existing one.
' SK_AcceptGodownno reads that caption to choose between inserting and editing, while deleting and
' renaming are refused as long as any stock table names the godown. Saves and deletes write a user
' log line and refill the grid, and most handlers either swallow errors or append them to a log
' file under the start-up folder, retrying lock and update failures after a two-second pause.
Option Compare Text

Imports ADODB
Public Class pmsgodownmaster

    ''' <summary>
    ''' Set to the machine name when the form loads. It is passed with the number to the reservation
    ''' check and is shown in the "Reserved By" message when that check refuses a number.
    ''' </summary>
    Dim P_CL As String = ""
    ''' <summary>
    ''' One untyped slot shared by the number box and the name box. Each GotFocus stores the box's
    ''' own colour before painting it lime, and the matching LostFocus puts that colour back.
    ''' </summary>
    Dim BkColor
    ''' <summary>
    ''' Lets the load handler run the resizer only the first time this instance loads.
    ''' </summary>
    Dim AllowResize As Boolean = True

    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        Dim Ans As MsgBoxResult
        Ans = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Godown Master")
        If Ans = MsgBoxResult.Yes Then
            ' Turning off auto-validation lets the form close even when the number box or the
            ' parent godown box would cancel its Validating event and keep focus.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        Ans = Nothing
    End Sub

    Private Sub txtSno_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSno.GotFocus
        On Error Resume Next
        txtSno.SelectAll()
        ' Stored so that LostFocus can restore the colour. The lime colour marks the box being
        ' edited.
        BkColor = txtSno.BackColor
        txtSno.BackColor = Color.Lime
    End Sub

    Private Sub txtSno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape runs the same reservation and save checks as Validating, but moves on instead
            ' of cancelling. A refused number keeps focus here with a message, and an accepted one
            ' sends focus to the accept button.
            If Not SK_ModGlobal.Sk_MultiIntNoCreatable(txtSno, "Godownno", " ", "[Godown]", G_Con, P_CL) Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & P_CL & " ???", MsgBoxStyle.Information)
                txtSno.Focus()
            Else
                If SK_ModGlobal.SK_SavemultiIntSno(txtSno, "Godownno", "[Godown]", G_Con) Then
                    ' CheckBox1 is handed to SK_SerialNoValidate on every key press. When it is
                    ' found checked here, the record for the typed number is reloaded and the flag
                    ' is cleared, so the reload happens once per flagged entry.
                    If CheckBox1.Checked = True Then
                        SK_GetPrevGodownno()
                        CheckBox1.Checked = False
                    End If
                    BtnAccept.Focus()
                End If
            End If
            ' This test runs after either branch. With an empty name, focus ends on the reject
            ' button even if it was just sent to accept or kept on the number box.
            If txtGodownname.Text = "" Then
                BtnReject.Focus()
            End If
        End If
    End Sub

    Private Sub txtSno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSno.KeyPress
        On Error Resume Next
        ' The three key helpers run in this order on every character: KeyF, then the serial-number
        ' check that receives CheckBox1, then KeyValidate.
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidate(e)
    End Sub

    Private Sub txtSno_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyUp
        On Error Resume Next
        JK_RModFunctions.JK_PrevMultiIntSno(e.KeyCode, txtSno, "Godownno", "", "[Godown]", G_Con, Date.MinValue, "", 0)
        ' F2 selects the grid's first cell. With an empty grid, dg.Item(0, 0) raises an error that
        ' On Error Resume Next skips, and the grid still receives focus.
        If e.KeyCode = Keys.F2 Then
            dg.CurrentCell = dg.Item(0, 0)
            dg.Focus()
        End If
    End Sub

    Private Sub txtSno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSno.LostFocus
        On Error Resume Next
        txtSno.BackColor = BkColor
    End Sub

    Private Sub txtSno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSno.TextChanged
        On Error Resume Next
        ' Every change to the number runs these checks and then reloads the fields for the new
        ' number. This includes changes made in code by the load, save, delete and grid paths. A
        ' number absent from the table clears the fields and puts the form in "&Accept" mode.
        SK_ModGlobal.SK_CheckMultiStrSno(txtSno, Textbox1, "Godownno", "Godownname", "[Godown]", G_Con)
        SK_ModGlobal.SK_SavemultiIntSno(txtSno, "Godownno", "[Godown]", G_Con)
        SK_GetPrevGodownno()
    End Sub

    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        ' Me is passed as Object, so SK_AcceptGodownno reaches the form's controls through late
        ' binding.
        SK_AcceptGodownno(Me)
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, ties this to this form's FormClosing. On closing,
    ''' the number is run through SK_CheckMultiStrSno once more, with a blank in place of the name
    ''' column.
    ''' </summary>
    Private Sub pmscompositionmaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        SK_ModGlobal.SK_CheckMultiStrSno(txtSno, Textbox1, "Godownno", " ", "[Godown]", G_Con)
    End Sub

    Private Sub pmsvehiclemaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Assigning the number fires TextChanged, so the fields are already loaded for that number
        ' before the grid is filled below.
        txtSno.Text = SK_NewMultiIntSNo("Godownno", "[Godown]", G_Con, "", "")
        ' The number box is skipped by Tab until the name box is first entered. The name box's
        ' Enter handler then turns TabStop back on.
        txtSno.TabStop = False
        ' Clicking reject does not first validate the focused box, so a box whose Validating would
        ' cancel cannot block the close prompt.
        BtnReject.CausesValidation = False
        Sk_GodownGrid(Me)
        P_CL = My.Computer.Name.ToString

        If AllowResize = True Then
            ModResizer.ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If

        Dim nor As Integer
        Dim cntrec As Integer
        Dim Str119 As String = String.Empty
        Dim RsTemp119 As Recordset = New ADODB.Recordset
        RsTemp119 = New ADODB.Recordset
        ' A count query returns a single row, so RecordCount is 1 and the cnt field carries the
        ' number of godowns. Cursor type 3 is static, which gives an exact RecordCount, and lock
        ' type 2 is pessimistic.
        Str119 = "Select count(godownno) as cnt from [Godown]"
        RsTemp119.Open(Str119, G_Con, 3, 2)
        nor = RsTemp119.RecordCount
        If nor > 0 Then
            cntrec = CInt(RsTemp119.Fields("cnt").Value)
        End If
        ' The bill series box starts enabled only when more than one godown exists: with 0 or 1
        ' godown it is disabled, with 2 or more it is enabled. Toggling the shop check box later
        ' overrides this in either direction.
        If cntrec > 1 Then
            txtBillSeries.Enabled = True
        Else
            txtBillSeries.Enabled = False
        End If
        RsTemp119.Close()

    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        SK_DeleteGodownno()
    End Sub

    ''' <summary>
    ''' Bound to txtGodownname through Handles despite its name. Entering the name box restores Tab
    ''' on the number box, undoing the load setting.
    ''' </summary>
    Private Sub txtcopositionname_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGodownname.Enter
        On Error Resume Next
        If txtSno.TabStop = False Then
            txtSno.TabStop = True
        End If
    End Sub

    Private Sub txtcopositionname_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGodownname.GotFocus
        On Error Resume Next
        txtGodownname.SelectAll()
        BkColor = txtGodownname.BackColor
        txtGodownname.BackColor = Color.Lime
    End Sub

    Private Sub txtcopositionname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGodownname.KeyDown
        On Error Resume Next
        ' F2 jumps to the grid's first cell, as it does from the number box.
        If e.KeyCode = Keys.F2 Then
            dg.CurrentCell = dg.Item(0, 0)
            dg.Focus()
        End If
        Keyb(e)
        ' Keys.Next is Page Down. With a blank name after trimming, focus goes to reject;
        ' otherwise it goes to accept. Keyb(e) has already run for every key.
        If e.KeyCode = Keys.Next Then
            If txtGodownname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    Private Sub txtcopositionname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGodownname.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are ASCII a to z, and only these are upper-cased. For example, typing
        ' "main 2" gives "MAIN 2", while digits, spaces and other characters pass unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)
    End Sub

    Private Sub txtcopositionname_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGodownname.LostFocus
        On Error Resume Next
        txtGodownname.BackColor = BkColor
    End Sub

    Private Sub txtSno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSno.Validating
        On Error Resume Next
        ' Leaving the number box is cancelled, holding focus, when the reservation check refuses
        ' the number or SK_SavemultiIntSno returns False. On success, an entry flagged by
        ' CheckBox1 reloads its record, as on Escape.
        If Not SK_ModGlobal.Sk_MultiIntNoCreatable(txtSno, "Godownno", "", "[Godown]", G_Con, P_CL) Then
            MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & P_CL & " ???", MsgBoxStyle.Information)
            e.Cancel = True
        Else
            If Not SK_ModGlobal.SK_SavemultiIntSno(txtSno, "Godownno", "[Godown]", G_Con) Then
                e.Cancel = True
            Else
                If CheckBox1.Checked = True Then
                    SK_GetPrevGodownno()
                    CheckBox1.Checked = False
                End If
            End If
        End If

    End Sub

    Private Sub BtnAccept_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        ' A button turns red while it has focus. Its Leave handler restores the normal colour.
        BtnAccept.BackColor = Color.Red
    End Sub

    Private Sub BtnDelete_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = Color.Red
    End Sub

    Private Sub BtnReject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = Color.Red
    End Sub

    Private Sub BtnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape from any of the three buttons returns focus to the number box.
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnAccept_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        ' FromOle reads &HFF00 in BGR byte order, giving red 0, green 255 and blue 0. This is the
        ' same RGB as the Color.Lime used to highlight the text boxes.
        BtnAccept.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub BtnDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnDelete_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub BtnReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnReject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub

    ''' <summary>
    ''' Loads the grid's current row into the form, taking the number from column 0 and the name
    ''' from column 1. It is reached by a double-click or by Enter in the grid.
    ''' </summary>
    Sub rKEditGodownNameRecordGrid()
        On Error Resume Next

        Dim m As Integer
        m = dg.CurrentRow.Index
        ' Rows whose number cell is empty, zero or non-numeric are skipped, since Val gives 0 for
        ' all of these. The grid fill also writes 0 for a godown with a null number.
        If Val(dg.Item(0, m).Value) = 0 Then Exit Sub
        If Not IsDBNull(dg.Item(0, m).Value) Then
            ' Setting the number fires TextChanged, which reloads every field for that godown from
            ' the table. The name copy that follows then writes the grid's name over the loaded
            ' one.
            txtSno.Text = Val(dg.Item(0, m).Value)
        End If
        If Not IsDBNull(dg.Item(1, m).Value) Then
            txtGodownname.Text = dg.Item(1, m).Value
        End If
        ' Focusing the name box also fires its Enter handler, which makes the number box reachable
        ' by Tab again.
        txtGodownname.Focus()
        m = 0
    End Sub

    Private Sub dg_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg.CellMouseDoubleClick
        On Error Resume Next
        rKEditGodownNameRecordGrid()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling, so the row that is read is
            ' the one Enter was pressed on.
            e.SuppressKeyPress = True
            rKEditGodownNameRecordGrid()
        End If
    End Sub

    ''' <summary>
    ''' Always called with the form itself, so Frm's controls are the ones on this form. The method
    ''' validates the entry, handles the single-shop rule, then inserts or updates the godown row
    ''' according to the caption mode.
    ''' </summary>
    Public Sub SK_AcceptGodownno(ByVal Frm As Object)

        On Error Resume Next
        ' The Resume Next is replaced at once, so any error in the save goes to M_Err.
        On Error GoTo M_Err

        Dim MsgDetail As String
        Dim Ans As MsgBoxResult
        Dim MsgBoxStyle35 As MsgBoxStyle
        Dim Tmpstri As String
        Tmpstri = BtnAccept.Text.Trim
        ' Mid from position 2 drops the caption's leading ampersand. "&Accept" produces "
        ' Accept !!!" and "&Modify" produces "    Modify !!!", each followed by "Are You Sure ?".
        MsgDetail = Space(4) & Mid(Tmpstri, 2, Tmpstri.Length) & " !!! " & vbCr & "Are You Sure ?"
        Ans = MsgBox(MsgDetail, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Godown Master")
        If Ans = MsgBoxResult.Yes Then
            Dim STR As String = ""
            Dim StrGodown As String = ""
            Dim RsTemp41 As Recordset
            RsTemp41 = New ADODB.Recordset
            ' The checks run in this order, and the first that fails shows a message, moves focus
            ' and ends the save: empty number, number text "0", blank name, duplicate name, bill
            ' series held by another godown, then the shop question. The zero test compares text,
            ' so "00" passes it.
            If Frm.txtSno.Text = "" Then
                MsgBox("Please Enter Godown No. !!!", MsgBoxStyle.Information, "Godown Master")
                Frm.txtSno.Focus()
                Exit Sub
            ElseIf Frm.txtSno.Text = "0" Then
                MsgBox("Godown No. Cannot Be Zero ???", MsgBoxStyle.Information, "Godown Master")
                Frm.txtSno.Focus()
                Exit Sub
            ElseIf Frm.txtGodownname.Text.Trim() = "" Then
                MsgBox("Please Enter Godown Name !!!", MsgBoxStyle.Information, "Godown Master")
                Frm.txtGodownname.Focus()
                Exit Sub
            ElseIf SK_DplRecord("Godownno", "Godownname", "[Godown]", Frm.txtSno.Text, Frm.txtGodownname.Text, G_Con) Then
                MsgBox("Duplicate Godown Name Not Allowed ???", MsgBoxStyle.Information, "Godown Master")
                Frm.txtGodownname.Focus()
                Exit Sub
            ElseIf SK_SingalBillSeriesInGDW("Godownno", "BillSeriesNo", "[Godown]", Frm.txtSno.Text, Frm.TextBox2.Text, G_Con) Then
                MsgBox("One BillSeries Can Be Set In Only One Godown ???", MsgBoxStyle.Information, "BillSeries.")
                Frm.txtBillSeries.Focus()
                Exit Sub
            ElseIf Frm.Check3.Checked = True Then
                If Frm.BtnAccept.Text = "&Accept" Then
                    StrGodown = "Select Shop FROM GODOWN where Shop = True"
                Else
                    StrGodown = "Select Shop FROM GODOWN where Shop = True And GodownNo<>" & CStr(Val(Frm.txtSno.Text))
                End If
                RsTemp41.Open(StrGodown, G_Con, 3, 2)
                Dim StripMsg As String = String.Empty
                Dim ShopCount As Integer = 0
                ShopCount = RsTemp41.RecordCount
                RsTemp41.Close()
                ' If the user agrees, every other shop flag is cleared by a direct UPDATE so that
                ' this godown becomes the only shop. Declining returns to the name box without
                ' saving. The UPDATE runs at once, before this godown's own row is written.
                If ShopCount > 0 Then
                    MsgBoxStyle35 = MsgBoxStyle.YesNo + MsgBoxStyle.Question
                    StripMsg = "Shop Already Exist For Other Godown. If You Make Current Godown As Shop, The Existing Shop, Which Is/Are Seted As Shop Will Be Removed." & vbCr & "Are You Sure?"
                    Ans = MsgBox(StripMsg, MsgBoxStyle35, "Godown Master")
                    If Ans = MsgBoxResult.Yes Then
                        If Frm.BtnAccept.Text = "&Accept" Then
                            StrGodown = "Update godown Set shop=False where shop=True"
                        Else
                            StrGodown = "Update godown Set shop=False where shop=True And GodownNo<>" & CStr(Val(Frm.txtSno.Text))
                        End If
                        G_Con.Execute(StrGodown)
                    Else
                        Frm.txtGodownname.Focus()
                        Exit Sub
                    End If
                End If
            End If
            Dim RsTemp As Recordset
            RsTemp = New ADODB.Recordset
            ' Val turns an entry such as "12" into 12 for the SQL. Zero rows means a new godown
            ' and a row is added; otherwise the one row with this number is edited in place.
            STR = "Select * from [Godown] where Godownno = " & Val(Frm.txtSno.Text) & ""
            RsTemp.Open(STR, G_Con, 3, 2)
            Dim nor As Integer
            nor = RsTemp.RecordCount
            If nor = 0 Then
                RsTemp.AddNew()
            End If
            If nor = 0 Then
                ' The key column is written only on a new row. An existing row keeps its number.
                RsTemp("Godownno").Value = Frm.txtSno.Text.Trim
            End If
            If Frm.txtGodownname.Text.Trim <> "" Then
                RsTemp("Godownname").Value = Frm.txtGodownname.Text.Trim
            End If
            ' An empty series number is stored as Val("") = 0. SK_GetPrevGodownno looks up only
            ' values above 0, so 0 shows no series.
            RsTemp("BillSeriesNo").Value = Val(Frm.TextBox2.Text)
            If Frm.Check3.Checked = True Then
                RsTemp("Shop").Value = True
            Else
                RsTemp("Shop").Value = False
            End If
            ' UnderGodown stores the parent godown's name as typed or picked, not its number.
            RsTemp("UnderGodown").Value = Frm.txtUnderGodown.Text.Trim
            RsTemp("Lbpcode").Value = Val(Frm.Txtlbpcode.Text)
            ' A new row is committed with Update. An existing row is committed with UpdateBatch
            ' restricted to the current record.
            If nor = 0 Then
                RsTemp.Update()
            Else
                RsTemp.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If nor = 0 Then
                RsTemp.Update()
            Else
                RsTemp.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If

            If Not RsTemp Is Nothing Then RsTemp.Close()
            ' Log kind 1 marks an entry and 2 an edit (the delete path uses 3). Both are keyed by
            ' the godown number text.
            WriteUserlog_Thread(IIf(nor = 0, "Godown Entry", "Godown Edit"), Frm.txtSno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(nor = 0, 1, 2), 0)
            ' The shared P_MasterStr receives the saved name.
            P_MasterStr = Frm.txtGodownname.Text.Trim
            Sk_GodownGrid(Me)
            ' After a new entry, a fresh number is fetched, and assigning it runs TextChanged,
            ' which reloads the form for that number. After an edit, focus returns to the number
            ' box with the saved record still shown.
            If Frm.BtnAccept.Text = "&Accept" Then

                Frm.txtSno.Text = SK_NewMultiIntSNo("Godownno", "[Godown]", G_Con, "", "")
                Frm.txtGodownname.Focus()
            ElseIf Frm.BtnAccept.Text = "&Modify" Then
                Frm.txtSno.Focus()
            End If
            STR = Nothing
            nor = 0
            MsgBoxStyle35 = MsgBoxStyle.OkOnly
            Tmpstri = Nothing
            MsgDetail = Nothing
            Ans = Nothing
            RsTemp = Nothing
        End If
        Exit Sub
M_Err:
        ' Builds a stack trace from the error's exception and keeps only its last 8 characters for
        ' the log line. The loop overwrites method on each frame, so only the last frame's method
        ' name is written.
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        ' The two phrases are matched in the error text to pick out lock and update conflicts.
        ' Both branches append to the same log file after createErrorLogDir.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN:  -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            Threading.Thread.Sleep(2000)
            ' Lock and update-conflict errors retry the failing statement after a two-second
            ' pause, again each time the same error recurs and Retry is chosen; every other
            ' error is appended to the log and shown, and the save stops there: no user log
            ' line, no new number.
            Resume
        Else
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Selects rows whose trimmed P_RName column equals the trimmed P_Rvalue, with single quotes
    ''' doubled for SQL. It then compares the first row's P_Intfield value with P_Intvalue and
    ''' returns True only when they differ. Example: saving godown 5 with series 3 while godown 2
    ''' holds series 3 returns True, because 2 differs from 5; if only godown 5 holds it, the result
    ''' is False. An error shows a message and returns the value reached so far.
    ''' </summary>
    Public Function SK_SingalBillSeriesInGDW(ByVal P_Intfield As String, ByVal P_RName As String, ByVal P_Tbl As String, ByVal P_Intvalue As String, ByVal P_Rvalue As String, ByVal P_Cnn1 As Connection) As Boolean
        On Error Resume Next

        On Error GoTo M_Err
        Dim LocalFunc As Boolean = False

        Dim RsTemp As New Recordset
        ' Cursor type 3 with no lock type opens a static set, so RecordCount is exact. Only the
        ' first matching row is compared below.
        RsTemp.Open("Select " & P_Intfield & " from " & P_Tbl & " Where Ltrim(Rtrim(" & P_RName & ")) = '" & LTrim(RTrim(Replace(P_Rvalue, "'", "''"))) & "'", P_Cnn1, 3)
        Dim cnt As Long = RsTemp.RecordCount
        If cnt > 0 Then
            Dim li As Long = RsTemp.Fields(0).Value
            If Val(li) <> Val(P_Intvalue) Then LocalFunc = True
        End If
        RsTemp.Close()
        ' This Return leaves before M_Err, so the message box runs only after an error.
        Return LocalFunc
M_Err:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Return LocalFunc
    End Function

    Sub SK_DeleteGodownno()
        On Error Resume Next
        On Error GoTo M_Err

        Dim STR As String = ""
        Dim Ans As MsgBoxResult
        Dim RsTemp As Recordset
        Dim nor As Integer
        Dim ttt As Integer
        ' Deletion goes ahead only when Sk_GodownDelPermission finds no stock rows naming this
        ' godown. A blank name passes that check.
        If Sk_GodownDelPermission(txtGodownname.Text) Then
            Ans = MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Godown Master")
            If Ans = MsgBoxResult.Yes Then
                RsTemp = New ADODB.Recordset
                STR = "Select * from [Godown] where Godownno = " & Val(txtSno.Text) & ""
                ' Only the row with the shown number is deleted. The delete log line (kind 3) is
                ' written only when such a row existed.
                RsTemp.Open(STR, G_Con, 3, 2)
                nor = RsTemp.RecordCount
                If nor > 0 Then
                    RsTemp.Delete()
                    WriteUserlog_Thread("Godown Delete", txtSno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
                End If
                If Not RsTemp Is Nothing Then RsTemp.Close()
                Sk_GodownGrid(Me)
                ' ttt takes the number as an Integer; for example, "12" gives 12. Blanking and
                ' then restoring the text fires TextChanged twice, so the form reloads for the
                ' now-missing number, clearing the fields and returning to "&Accept". Assigning
                ' the same text without the blank step would leave the text unchanged and skip the
                ' reload.
                ttt = txtSno.Text
                txtSno.Text = ""
                txtSno.Text = ttt
                txtSno.Focus()
            End If
        Else
            MsgBox("Please First Delete All Stock In/Out Detail Using That Godown Name ???", MsgBoxStyle.Information)
            txtGodownname.Focus()
        End If
        STR = Nothing
        Ans = Nothing
        RsTemp = Nothing
        nor = 0
        ttt = 0
        Exit Sub
M_Err:
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            ' As in the save, lock and update conflicts ask Retry or Cancel. Retry waits two
            ' seconds and runs the failing statement again.
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            Threading.Thread.Sleep(2000)
            Resume
        Else
            ' Any other error is shown and the delete stops: no user log line of a delete.
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Resets the fields, then fills them from the row for the current number. It also sets the
    ''' form's mode: a found row gives "&amp;Modify" with Delete enabled, a missing row gives
    ''' "&amp;Accept" with Delete disabled.
    ''' </summary>
    Sub SK_GetPrevGodownno()
        On Error Resume Next
        On Error GoTo M_Err
        ' Clearing the series and party names also clears TextBox2 and Txtlbpcode through those
        ' boxes' TextChanged handlers. Unchecking Check3 re-enables the series box through
        ' CheckedChanged.
        txtBillSeries.Text = ""
        txtGodownname.Text = ""
        Check3.Checked = False
        txtUnderGodown.Text = ""
        txtlbname.Text = ""
        Dim STR As String
        Dim RsTemp As Recordset
        RsTemp = New ADODB.Recordset
        STR = "Select * from [Godown] where Godownno = " & Val(txtSno.Text) & ""
        RsTemp.Open(STR, G_Con, 3, 2)
        Dim nor As Integer
        nor = RsTemp.RecordCount
        If nor > 0 Then
            BtnDelete.Enabled = True
            ' This caption is the mode flag that SK_AcceptGodownno reads to choose between adding
            ' a row and editing one.
            BtnAccept.Text = "&Modify"
            If Not IsDBNull(RsTemp("Godownname").Value) Then
                txtGodownname.Text = RsTemp("Godownname").Value
            Else
                txtGodownname.Text = ""
            End If

            If RsTemp("Shop").Value = True Then
                Check3.Checked = True
            Else
                Check3.Checked = False
            End If

            If Not IsDBNull(RsTemp("UnderGodown").Value) Then
                txtUnderGodown.Text = RsTemp("UnderGodown").Value
            Else
                txtUnderGodown.Text = ""
            End If

            ' TextBox2 keeps the series number, and only a positive number is turned into a series
            ' name by SK_CodeStr. A value of 0 leaves the name box empty.
            TextBox2.Text = RsTemp("BillSeriesNo").Value
            If Val(TextBox2.Text) > 0 Then
                txtBillSeries.Text = SK_CodeStr("SeriesName", "SerialNo", RsTemp("BillSeriesNo").Value, "BillSeries", G_Con)
            End If

            ' The party code is handled the same way: only a positive code is looked up in the
            ' party table to fill the party name.
            Txtlbpcode.Text = RsTemp("Lbpcode").Value
            If Val(Txtlbpcode.Text) > 0 Then
                txtlbname.Text = SK_CodeStr("pname", "Pcode", RsTemp("Lbpcode").Value, "party", G_Con)
            End If

            ' The name stays editable only while no stock table uses it. Those tables are matched
            ' on the godown's name, so a godown that is in use cannot be renamed.
            If Sk_GodownDelPermission(txtGodownname.Text) Then
                txtGodownname.Enabled = True
            Else
                txtGodownname.Enabled = False
            End If

        Else
            ' No row for this number puts the form in new-entry mode with an editable name.
            BtnDelete.Enabled = False
            txtGodownname.Enabled = True
            BtnAccept.Text = "&Accept"
        End If

        If Not RsTemp Is Nothing Then RsTemp.Close()
        STR = Nothing
        nor = 0
        RsTemp = Nothing
        Exit Sub
M_Err:
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        ' Here lock and update conflicts retry every two seconds without asking. Other errors are
        ' logged and execution resumes at the next statement, so the fields can be left partly
        ' filled.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Refills the grid from the godown table, one row per godown. Columns 0 to 5 hold the number,
    ''' name, shop marker, parent godown, party name and series name.
    ''' </summary>
    Sub Sk_GodownGrid(ByVal frm As Object)
        On Error Resume Next
        On Error GoTo M_Err

        ' The data source is detached first so that Rows.Clear and Rows.Add work on an unbound
        ' grid.
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()
        Dim nor As Integer = 0

        Dim STR As String
        Dim RsTemp As Recordset
        RsTemp = New ADODB.Recordset
        ' The LEFT JOINs keep godowns that have no party or no bill series, and those show blank
        ' cells. Rows are ordered by godown name.
        STR = "Select Godownno ,Godownname,Shop,UnderGodown,PARTY.PNAME,BillSeries.SeriesName from ([Godown] LEFT JOIN PARTY ON GODOWN.LBPcode = PARTY.pcode) LEFT JOIN BillSeries ON Godown.billseriesno = BillSeries.serialno order By Godownname"
        RsTemp.Open(STR, G_Con, 3, 2)
        nor = RsTemp.RecordCount
        Dim cnt As Integer
        If nor > 0 Then
            While Not RsTemp.EOF
                frm.dg.Rows.Add()
                ' The row just added is the last one, so RowCount - 1 indexes it.
                cnt = frm.dg.RowCount - 1
                If Not IsDBNull(RsTemp("Godownno").Value) Then
                    frm.dg.Item(0, cnt).Value = RsTemp("Godownno").Value
                Else
                    frm.dg.Item(0, cnt).Value = 0
                End If
                If Not IsDBNull(RsTemp("Godownname").Value) Then
                    frm.dg.Item(1, cnt).Value = RsTemp("Godownname").Value
                Else
                    frm.dg.Item(1, cnt).Value = ""
                End If

                ' The shop column shows "YES" only for True. False and null both show blank.
                If IsDBNull(RsTemp("Shop").Value) Then
                    frm.dg.Item(2, cnt).Value = ""
                Else
                    If RsTemp("Shop").Value = True Then
                        frm.dg.Item(2, cnt).Value = "YES"
                    Else
                        frm.dg.Item(2, cnt).Value = ""
                    End If
                End If

                If Not IsDBNull(RsTemp("UnderGodown").Value) Then
                    frm.dg.Item(3, cnt).Value = RsTemp("UnderGodown").Value
                Else
                    frm.dg.Item(3, cnt).Value = ""
                End If

                If Not IsDBNull(RsTemp("PNAME").Value) Then
                    frm.dg.Item(4, cnt).Value = RsTemp("PNAME").Value
                Else
                    frm.dg.Item(4, cnt).Value = ""
                End If

                If Not IsDBNull(RsTemp("SeriesName").Value) Then
                    frm.dg.Item(5, cnt).Value = RsTemp("SeriesName").Value
                Else
                    frm.dg.Item(5, cnt).Value = ""
                End If

                RsTemp.MoveNext()
                If RsTemp.EOF Then Exit While
            End While
        End If
        If Not RsTemp Is Nothing Then RsTemp.Close()

        nor = 0
        STR = Nothing
        RsTemp = Nothing
        cnt = 0
        Exit Sub
M_Err:
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when nothing in the stock tables refers to the godown name, allowing deletion
    ''' and renaming. The result starts as True, and a blank name returns True at once.
    ''' </summary>
    Public Function Sk_GodownDelPermission(ByVal P_Godown As String) As Boolean
        On Error GoTo M_Err
        Sk_GodownDelPermission = True
        If P_Godown.Trim = "" Then
            Exit Function
        End If
        ' Single quotes are doubled so that a name such as O'NEIL stays a valid SQL literal.
        P_Godown = P_Godown.Replace("'", "''")
        Dim StrStockO, STR1, STR2, STR3, STR4, STR5, STR6, STR7, STR8, STR9, STR10, STR11, STR12, STR13, STR14, STR15, STR16 As String

        ' One query for opening stock and fifteen for stock detail tables, sixteen in all, each
        ' selecting distinct Pno1 values whose trimmed Godownname equals the name. They are joined
        ' with UNION into one query.
        StrStockO = "SELECT Distinct Pno1 As Pno1 From ProdStockopening Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR1 = "SELECT Distinct Pno1 As Pno1 From Packdetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR2 = "SELECT Distinct Pno1 As Pno1 From Sampledetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR3 = "SELECT Distinct Pno1 As Pno1 From Purchasedetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR4 = "SELECT Distinct Pno1 As Pno1 From Challandetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR5 = "SELECT Distinct Pno1 As Pno1 From Creditdetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR6 = "SELECT Distinct Pno1 As Pno1 From Transferindetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR7 = "SELECT Distinct Pno1 As Pno1 From Transferoutdetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR8 = "SELECT Distinct Pno1 As Pno1 From Replaceindetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR9 = "SELECT Distinct Pno1 As Pno1 From Replaceoutdetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR10 = "SELECT Distinct Pno1 As Pno1 From Shortagedetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR11 = "SELECT Distinct Pno1 As Pno1 From Surplusdetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR12 = "SELECT Distinct Pno1 As Pno1 From Breakagedetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR13 = "SELECT Distinct Pno1 As Pno1 From Holddetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR14 = "SELECT Distinct Pno1 As Pno1 From Releasedetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"
        STR15 = "SELECT Distinct Pno1 As Pno1 From Debitdetail Where Ltrim(rtrim(Godownname)) = '" & P_Godown.Trim() & "'"

        STR16 = StrStockO & " UNION " & STR1 & " UNION " & STR2 & " UNION " & STR3 & " UNION " & STR4 & " UNION " & STR5 & " UNION " & STR6 & " UNION " & STR7 & " UNION " & STR8 & " UNION " & STR9 & " UNION " & STR10 & " UNION " & STR11 & " UNION " & STR12 & " UNION " & STR13 & " UNION " & STR14 & " UNION " & STR15 & ""

        Dim RsTmp As ADODB.Recordset
        Dim rstemp As Integer
        RsTmp = New ADODB.Recordset
        RsTmp.Open(STR16, G_Con, 3)
        rstemp = RsTmp.RecordCount
        ' Any returned row refuses permission. For example, a single purchase detail line naming
        ' "MAIN" yields one row, so the function returns False.
        If rstemp > 0 Then
            Sk_GodownDelPermission = False
        Else
            Sk_GodownDelPermission = True
        End If
        If Not RsTmp Is Nothing Then RsTmp.Close()

        StrStockO = Nothing
        STR1 = Nothing
        STR2 = Nothing
        STR3 = Nothing
        STR4 = Nothing
        STR5 = Nothing
        STR6 = Nothing
        STR7 = Nothing
        STR8 = Nothing
        STR9 = Nothing
        STR10 = Nothing
        STR11 = Nothing
        STR12 = Nothing
        STR13 = Nothing
        STR14 = Nothing
        STR15 = Nothing
        RsTmp = Nothing
        rstemp = 0

        Exit Function
M_Err:
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        ' Lock and update conflicts retry after two seconds. Other errors are logged and execution
        ' resumes at the next statement.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Resume Next
        End If
        Return Sk_GodownDelPermission
    End Function

    Private Sub Check3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Check3.KeyPress
        On Error Resume Next
        KeyF(e)
    End Sub

    ''' <summary>
    ''' Opens a list of every godown by number and name, sorted by name, to pick the parent godown.
    ''' The picked text is then passed to SK_Strvalidate together with txtGodownno and the GodownNo
    ''' and GodownName columns.
    ''' </summary>
    Private Sub txtUnderGodown_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnderGodown.DoubleClick
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim Hdr, Wth, Aln As String
        Hdr = "GODOWN NO, GODOWN NAME"
        Wth = "1000,3000"
        Aln = "1,1"
        Dim mystring1 As String = "SELECT godown.GodownNo, godown.GodownName FROM godown ORDER BY godown.GodownName"
        Sk_MultiColSelectionWindow(txtUnderGodown, mystring1, G_Con, BtnAccept, Hdr, Wth, Aln, 1, 0, Nothing, "LIST OF GODOWN", 0, 1, mystring1, 0, Nothing, "", "", 0, "", 0)
        SK_ModGlobal.SK_Strvalidate(txtUnderGodown, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "")
        Hdr = Nothing
        Wth = Nothing
        Aln = Nothing
        mystring1 = Nothing
    End Sub

    Private Sub txtUnderGodown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnderGodown.GotFocus
        On Error Resume Next
        txtUnderGodown.SelectAll()
    End Sub

    Private Sub txtUnderGodown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnderGodown.KeyPress
        On Error GoTo M_Err

        ' Lower-case a to z are upper-cased, as in the name box.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If

        Dim mystring1 As String = ""
        Dim Hdr, Wth, Aln As String
        If Asc(e.KeyChar) = 13 Then
            ' Enter with blank text, or with text that SK_Strvalidate rejects, opens the godown
            ' list, with txtlbname passed as the next control. A valid name goes through KeyF.
            If txtUnderGodown.Text.Trim = "" Or Not SK_ModGlobal.SK_Strvalidate(txtUnderGodown, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "") Then
                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
                Hdr = "GODOWN NO, GODOWN NAME"
                Wth = "1000,3000"
                Aln = "1,1"
                mystring1 = "SELECT godown.GodownNo, godown.GodownName FROM godown ORDER BY godown.GodownName"
                Sk_MultiColSelectionWindow(txtUnderGodown, mystring1, G_Con, txtlbname, Hdr, Wth, Aln, 1, 0, Nothing, "LIST OF GODOWN", 0, 1, mystring1, 0, Nothing, "", "", 0, "", 0)
                SK_ModGlobal.SK_Strvalidate(txtUnderGodown, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "")
            Else
                SK_ModGlobal.KeyF(e)
            End If
        End If
        Hdr = Nothing
        Wth = Nothing
        Aln = Nothing
        mystring1 = Nothing
        Exit Sub
M_Err:
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\ErrorLog\pmsGodownMasterSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, True)
            Resume Next
        End If

    End Sub

    Private Sub txtUnderGodown_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnderGodown.TextChanged
        On Error Resume Next
        ' Emptying the parent godown name also empties txtGodownno.
        If txtUnderGodown.Text.Trim = "" Then
            txtGodownno.Text = ""
        End If
    End Sub

    Private Sub txtUnderGodown_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUnderGodown.Validating
        On Error Resume Next
        ' Leaving the box is cancelled while SK_Strvalidate rejects its text.
        If Not SK_ModGlobal.SK_Strvalidate(txtUnderGodown, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "") Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim Ans As MsgBoxResult

        ' Same close prompt as the reject button, but without a title.
        Ans = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If Ans = MsgBoxResult.Yes Then
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        Ans = Nothing
    End Sub

    Private Sub pmsgodownmaster_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The legacy Closing event clears the machine name held in P_CL.
        P_CL = Nothing
    End Sub

    Private Sub txtlbname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlbname.TextChanged
        On Error Resume Next
        ' Emptying the party name clears its code, so a save then stores Val("") = 0 as Lbpcode.
        If txtlbname.Text.Trim = "" Then
            Txtlbpcode.Text = ""
        End If
    End Sub

    Private Sub txtlbname_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlbname.DoubleClick
        On Error GoTo M_Err
        Dim STR As String = String.Empty
        ' A double-click opens the party list (parties with accounttype 30, sorted by name) when
        ' the box is blank or its text is rejected. The picked name is then checked again to fill
        ' Txtlbpcode.
        If txtlbname.Text.Trim = "" Or Not SK_ModGlobal.SK_Strvalidate(txtlbname, Txtlbpcode, "pcode", "pname", "[party]", G_Con, "") Then
            Sk_FrmSelection = New Sk_FrmSelectionJK
            STR = "Select  pname,pcode  From [party] where accounttype = 30 Order By pname"
            Sk_Selectionwindow(txtlbname, STR, "PARTY LIST", G_Con, BtnAccept, Nothing, Nothing)
            SK_ModGlobal.SK_Strvalidate(txtlbname, Txtlbpcode, "pcode", "pname", "[party]", G_Con, "")
        End If
        STR = Nothing
        Exit Sub
M_Err:
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            ' This handler writes to StransSaveErr.txt with append set to False, so each logged
            ' error replaces that file's earlier contents.
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\Errorlog\StransSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, False)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\Errorlog\StransSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, False)
            Resume Next
        End If
    End Sub

    Private Sub txtlbname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlbname.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub txtlbname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlbname.KeyPress
        On Error GoTo M_Err
        Dim STR As String
        If Asc(e.KeyChar) = 13 Then
            ' Enter opens the party list only for non-blank text that fails validation; blank text
            ' or a valid name goes to KeyF. The parent godown box differs, because there blank
            ' text opens the list.
            If txtlbname.Text.Trim <> "" And Not SK_ModGlobal.SK_Strvalidate(txtlbname, Txtlbpcode, "pcode", "pname", "[party]", G_Con, "") Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                STR = "Select  pname,pcode  From [party] where accounttype = 30 Order By pname"
                Sk_Selectionwindow(txtlbname, STR, "PARTY LIST", G_Con, BtnAccept, Nothing, Nothing)
                SK_ModGlobal.SK_Strvalidate(txtlbname, Txtlbpcode, "pcode", "pname", "[party]", G_Con, "")
            Else
                SK_ModGlobal.KeyF(e)
            End If
        End If
        STR = Nothing
        Exit Sub
M_Err:
        Dim st1 As New StackTrace(Err.GetException, True)
        Dim st As String = Microsoft.VisualBasic.Right(st1.ToString(), 8)
        Dim method As String = ""
        For Each Sf As StackFrame In st1.GetFrames()
            method = Sf.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\Errorlog\StransSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, False)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText((Application.StartupPath) & "\Operation\Errorlog\StransSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & method & vbNewLine, False)
            Resume Next
        End If
    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim m As New jkMemoryCleaner
        m.FlushMem()
    End Sub

    ''' <summary>
    ''' A shop godown carries no bill series: checking Shop disables and empties the series box and
    ''' the hidden series number. Unchecking enables it again, whatever godown count was found on
    ''' load.
    ''' </summary>
    Private Sub Check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check3.CheckedChanged
        On Error Resume Next
        If Check3.Checked = False Then
            txtBillSeries.Enabled = True
        Else
            txtBillSeries.Enabled = False
            txtBillSeries.Text = ""
        End If
    End Sub

    Private Sub txtBillSeries_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillSeries.TextChanged
        On Error Resume Next
        ' Clearing the series name also clears the hidden series number, which the save would
        ' otherwise write.
        If txtBillSeries.Text.Trim = "" Then
            TextBox2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens the list of distinct series names. SK_Strvalidate then fills TextBox2 from the
    ''' SerialNo column for the chosen SeriesName, and the save stores that number as BillSeriesNo.
    ''' </summary>
    Private Sub txtBillSeries_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillSeries.DoubleClick
        On Error Resume Next
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim STR1 As String
        STR1 = "Select Distinct SeriesName As B From [BillSeries] Order By SeriesName"
        SK_ModSelection.Sk_Selectionwindow(txtBillSeries, STR1, "Bill Series", G_Con, BtnAccept, Nothing, Nothing)
        SK_ModGlobal.SK_Strvalidate(txtBillSeries, TextBox2, "SerialNo", "SeriesName", "BillSeries", G_Con, "")
    End Sub

    Private Sub txtBillSeries_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBillSeries.KeyPress
        On Error Resume Next
        Dim STR1 As String
        ' Enter opens the series list every time, even when the box already holds a valid name.
        If Asc(e.KeyChar) = 13 Then
            Sk_FrmSelection = New Sk_FrmSelectionJK
            STR1 = "Select Distinct SeriesName As B From [BillSeries] Order By SeriesName"
            SK_ModSelection.Sk_Selectionwindow(txtBillSeries, STR1, "Bill Series", G_Con, BtnAccept, Nothing, Nothing)
            SK_ModGlobal.SK_Strvalidate(txtBillSeries, TextBox2, "SerialNo", "SeriesName", "BillSeries", G_Con, "")
        End If
    End Sub
End Class
