Option Compare Text
Public Class pmsUnitVariety
    ''' <summary>
    ''' BkColor is shared by txtSname and txtSno. Each GotFocus handler saves the box's current
    ''' colour here before painting it lime, and the matching LostFocus handler puts it back.
    ''' Because there is only one field, it holds the colour of whichever of the two boxes gained
    ''' focus most recently.
    ''' </summary>
    Dim BkColor As Object
    ''' <summary>
    ''' The machine name is passed to Sk_MultiIntNoCreatable and also appears in the "No Reserved
    ''' By" message when a number cannot be used.
    ''' </summary>
    Dim P_CL As String = My.Computer.Name.ToString
    Private Sub Rk_FrmFactoryMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' The form closes only when SK_UnloadForm returns True, and SK_CheckMultiStrSno then runs
        ' against txtSno. Any other result sets e.Cancel, so the form stays open.
        If SK_UnloadForm(CheckBox1, "Reject ???") = True Then
            SK_CheckMultiStrSno(txtSno, Textbox1, "sno", " ", "[UnitName]", G_Con)
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub PmsUnitMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R goes through the same path as clicking Reject. It passes Nothing as the event
        ' args, which BtnReject_Click never reads.
        If e.Alt = True And e.KeyCode = Keys.R Then
            BtnReject_Click(sender, Nothing)
        End If
    End Sub

    Private Sub Rk_FrmFactoryMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ' The form starts on the number that SK_NewMultiIntSNo proposes for [UnitName]. txtSno is
        ' taken out of the tab order until txtSname_Enter puts it back.
        txtSno.Text = SK_NewMultiIntSNo("sno", "[UnitName]", G_Con, "", "")
        txtSno.TabStop = False
        ' Clicking Reject must not fire txtSno_Validating. That handler can cancel the focus
        ' change and would keep the user from leaving.
        BtnReject.CausesValidation = False
        ' Delete stays disabled until SK_GetPrevunitno finds an existing row for the number shown.
        BtnDelete.Enabled = False
        Sk_unitGrid()

#Region "GlobalPermission"
        Dim P_strEnabled As String = Nothing
        Dim P_strvisible As String = Nothing
        Dim P_strMaster As String = Nothing
#End Region
    End Sub

    Private Sub txtSname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSname.Enter
        On Error Resume Next
        ' txtSno rejoins the tab order once the name box has been reached, so Shift+Tab can go
        ' back to the number.
        If txtSno.TabStop = False Then
            txtSno.TabStop = True
        End If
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
            ' F2 makes cell (0,0) of dg current and gives dg focus. If that cell does not exist,
            ' On Error Resume Next skips to the Focus call.
            dg.CurrentCell = dg(0, 0)
            dg.Focus()
        End If
        Keyb(e)
        ' Keys.Next is Page Down. After Keyb has handled the key, Page Down jumps to Accept when a
        ' name has been typed and to Reject when the trimmed name is empty.
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    Private Sub txtSname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSname.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are the ASCII letters 'a' to 'z'. They are turned into capitals before
        ' KeyF sees them, so "kg" is entered as "KG". Every other character passes through
        ' unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        KeyF(e)
    End Sub

    Private Sub txtSname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSname.LostFocus
        On Error Resume Next
        txtSname.BackColor = BkColor
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler. Like
    ''' txtSname_KeyDown, it picks the next button from txtSname's text, not its own.
    ''' </summary>
    Private Sub txtSubheading2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    Private Sub txtSubheading2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        KeyF(e)
    End Sub

    Private Sub BtnReject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        ' Automatic validation is switched off before Close. Otherwise txtSno_Validating could
        ' refuse the number and block the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Close()
    End Sub

    Private Sub BtnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        Dim P_str As String = ""
        Dim P_Res As Integer = 0
        Dim P_RsLType As New ADODB.Recordset
        Dim P_rs As New ADODB.Recordset

        ' The caption set by SK_GetPrevunitno decides the mode. "&Accept" means a new number, so
        ' any row with this name counts as a duplicate. In the other mode, the row being edited is
        ' left out: renaming Sno 5 from "KG" to "KG" does not clash with itself.
        If BtnAccept.Text = "&Accept" Then
            P_str = "Select * from [unitname] where unitname = '" & Replace(txtSname.Text.Trim, "'", "''") & "'"
        Else
            P_str = "Select * from [unitname] where unitname = '" & Replace(txtSname.Text.Trim, "'", "''") & "' and Sno <> " & Val(txtSno.Text)
        End If
        P_rs.Open(P_str, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        ' A static cursor gives a real RecordCount, so any value above 0 means another row already
        ' has this name.
        P_Res = P_rs.RecordCount
        P_rs.Close()
        If P_Res > 0 Then
            MessageBox.Show("Can not accept duplicate Unit Variety! " & vbCr & "Unit Variety [" & txtSname.Text & "] already exist.")
            txtSname.Focus()
            Exit Sub
        End If
        ' Only the upper limit is checked here. Val returns 0 for empty or non-numeric text, so
        ' "31" is stopped here, while "" and "0" pass and are refused inside SK_Acceptunitno.
        If Val(txtSno.Text) > 30 Then
            MessageBox.Show("Unit Variety must be between 1 To 30.")
            txtSno.Focus()
            Exit Sub
        End If
        SK_Acceptunitno()
    End Sub

    Private Sub txtSno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.GotFocus
        On Error Resume Next
        txtSno.SelectAll()
        BkColor = txtSno.BackColor
        txtSno.BackColor = Color.Lime

    End Sub

    Private Sub txtSno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape commits the number. A number refused by Sk_MultiIntNoCreatable keeps focus in
            ' the box. Otherwise SK_SavemultiIntSno runs, and when it succeeds with CheckBox1
            ' ticked, the stored name is reloaded and the tick cleared.
            If Sk_MultiIntNoCreatable(txtSno, "sno", " ", "[UnitName]", G_Con, P_CL) = False Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " + P_CL + " ???", MsgBoxStyle.Information)
                txtSno.Focus()
            Else
                If SK_SavemultiIntSno(txtSno, "sno", "[UnitName]", G_Con) = True Then
                    If CheckBox1.Checked = True Then
                        SK_GetPrevunitno()
                        CheckBox1.Checked = False
                    End If
                    BtnAccept.Focus()
                End If
            End If

            ' This check runs after either branch above. An empty name therefore always moves
            ' focus to Reject, even after Accept or txtSno was focused.
            If txtSname.Text = "" Then
                BtnReject.Focus()
            End If
        End If
    End Sub

    Private Sub txtSno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSno.KeyPress
        On Error Resume Next
        ' Each typed character goes through KeyF, then SK_SerialNoValidate with CheckBox1, then
        ' KeyValidate, in that order.
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidate(e)
    End Sub

    Private Sub txtSno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyUp
        On Error Resume Next
        Dim SNO As Integer = 0
        ' Every released key, F2 included, is passed to JK_PrevMultiIntSno before the F2 jump to
        ' dg.
        JK_PrevMultiIntSno(e.KeyCode, txtSno, "sno", "", "[UnitName]", G_Con, Date.MinValue, "", SNO)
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
        ' Every edit of the number re-runs the check, the save and the reload. Typing "12" does
        ' this once for "1" and again for "12". The reload clears the name and refills it from the
        ' row with that Sno, if one exists.
        SK_CheckMultiStrSno(txtSno, Textbox1, "sno", "unitname", "[UnitName]", G_Con)
        SK_SavemultiIntSno(txtSno, "sno", "[UnitName]", G_Con)
        SK_GetPrevunitno()
    End Sub

    Private Sub txtSno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSno.Validating
        On Error Resume Next
        ' Leaving txtSno is blocked when the number is refused or cannot be saved. Reject and
        ' Button1 disable AutoValidate first, so these checks do not stop them from closing the
        ' form.
        If Sk_MultiIntNoCreatable(txtSno, "sno", "", "[UnitName]", G_Con, P_CL) = False Then
            MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " + P_CL + " ???", MsgBoxStyle.Information)
            e.Cancel = True
            Exit Sub
        End If
        If SK_SavemultiIntSno(txtSno, "sno", "[UnitName]", G_Con) = False Then
            e.Cancel = True
            Exit Sub
        Else
            If CheckBox1.Checked = True Then
                SK_GetPrevunitno()
                CheckBox1.Checked = False
            End If
        End If
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        Dim P_str As String = ""
        Dim P_Res As Integer = 0
        Dim P_rs1 As New ADODB.Recordset
        Dim P_rs As New ADODB.Recordset

        ' A unit variety cannot be deleted while any [Unitdetail] row points to its number through
        ' unitNameNo.
        P_str = "Select * from [Unitdetail] where unitNameNo = " & Val(txtSno.Text) & ""

        P_rs.Open(P_str, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        P_Res = P_rs.RecordCount
        P_rs.Close()
        If P_Res > 0 Then
            MessageBox.Show("Can Not Delete! " & vbCr & "Unit Variety already in use.")
            Exit Sub
        End If
        SK_Deleteunitno()
    End Sub

    Private Sub BtnAccept_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        BtnAccept.BackColor = Color.Red
    End Sub

    Private Sub BtnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnAccept_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        BtnAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub BtnDelete_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = Color.Red
    End Sub

    Private Sub BtnDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnDelete_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub BtnReject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = Color.Red
    End Sub

    Private Sub BtnReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub

    Private Sub BtnReject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub txtSubheading1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    Private Sub txtSubheading1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        KeyF(e)
    End Sub

    Public Sub SK_Acceptunitno()
        On Error Resume Next
        Dim P_str As String = ""
        Dim P_Res As Integer = 0

        ' The checks run in a fixed order, and each one puts focus on the offending box: number
        ' present, number not "0", name present, name length, then SK_DplRecord. Only after all of
        ' them pass is the database written.
        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter Unit No.", MsgBoxStyle.Information) : txtSno.Focus() : Exit Sub
        End If

        If txtSno.Text.Trim = "0" Then
            MsgBox("Unit Variety Cannot Be Zero.", MsgBoxStyle.Information) : txtSno.Focus() : Exit Sub
        End If

        If txtSname.Text = "" Then
            MsgBox("Please Enter Unit Name.", MsgBoxStyle.Information) : txtSname.Focus() : Exit Sub
        End If

        ' The length is measured on the untrimmed text, but the trimmed text is what gets stored.
        If txtSname.Text.Length > 50 Then
            MsgBox("Unit Variety Cannot Be More Than 50 Characters.", MsgBoxStyle.Information) : txtSname.Focus() : Exit Sub
        End If

        If SK_DplRecord("sno", "unitname", "[UnitName]", txtSno.Text, txtSname.Text.Trim, G_Con) = True Then
            MsgBox("Duplicate Unit Name Not Allowed ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If
        Dim P_rs As New ADODB.Recordset
        ' If no row has this Sno, a new row is added and given both sno and unitname. If one
        ' exists, only its unitname is changed, and the change is written with UpdateBatch on the
        ' current record.
        P_str = "Select * from [UnitName] where sno = " & Val(txtSno.Text) & ""

        P_rs.Open(P_str, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        P_Res = P_rs.RecordCount()
        If P_Res = 0 Then
            P_rs.AddNew()
        End If

        If P_Res = 0 Then
            P_rs.Fields("sno").Value = txtSno.Text.Trim
        End If

        If txtSname.Text.Trim <> "" Then
            P_rs.Fields("unitname").Value = txtSname.Text.Trim
        End If

        If P_Res = 0 Then
            P_rs.Update()
        Else
            P_rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If P_Res = 0 Then
            P_rs.Update()
        Else
            P_rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If Not P_rs Is Nothing Then
            P_rs.Close()
        End If
        Sk_unitGrid()

        ' After a new record is saved, the next free number is proposed and focus returns to the
        ' name for quick entry. After a modify, focus goes back to txtSno.
        If BtnAccept.Text = "&Accept" Then
            txtSno.Text = SK_NewMultiIntSNo("sno", "[UnitName]", G_Con, "", "")
            txtSname.Focus()
        Else
            txtSno.Focus()
        End If
        P_rs = Nothing
        P_str = Nothing
        P_Res = 0
    End Sub

    Public Sub SK_Deleteunitno()
        On Error Resume Next
        Dim P_str As String = ""
        Dim P_Res As Integer = 0

        Dim P_rs1 As New ADODB.Recordset
        Dim P_rs As New ADODB.Recordset

        ' The first matching row is deleted. A static count of 0 leaves the table untouched.
        P_str = "Select * from [UnitName] where val(sno) = " & Val(txtSno.Text) & ""
        P_rs.Open(P_str, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        P_Res = P_rs.RecordCount
        If P_Res > 0 Then
            P_rs.Delete()
        End If
        If Not P_rs Is Nothing Then
            P_rs.Close()
        End If

        Sk_unitGrid()

        Dim P_int As Integer
        ' Clearing the number and putting it back fires txtSno_TextChanged twice. The second run
        ' reloads the same, now missing, number: the name is cleared, Delete is disabled and the
        ' caption returns to "&Accept". The assignment depends on txtSno holding numeric text.
        P_int = txtSno.Text
        txtSno.Text = ""
        txtSno.Text = P_int
        txtSname.Focus()

        P_rs = Nothing
        P_str = Nothing
        P_Res = 0

        If Not P_rs1 Is Nothing Then
            P_rs1.Close()
        End If
        P_rs1 = Nothing
        P_int = 0
    End Sub

    Public Sub SK_GetPrevunitno()
        On Error Resume Next
        Dim P_str As String = ""
        Dim P_Res As Integer = 0
        ' The name is cleared before the query. If the lookup fails, the box is left empty rather
        ' than showing the previous record's name.
        txtSname.Text = ""

        Dim P_rs As New ADODB.Recordset
        P_str = "Select * from [UnitName] where sno = " & Val(txtSno.Text) & ""
        P_rs.Open(P_str, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        P_Res = P_rs.RecordCount
        ' A found row switches the form to modify mode with Delete enabled. No row means add mode
        ' with Delete disabled. BtnAccept_Click and SK_Acceptunitno read this caption to choose
        ' between insert and update.
        If P_Res > 0 Then
            BtnDelete.Enabled = True
            BtnAccept.Text = "&Modify"
            ' A NULL unitname is shown as an empty string.
            If IsDBNull(P_rs.Fields("unitname").Value) = True Then
                txtSname.Text = ""
            Else
                txtSname.Text = CStr((P_rs.Fields("unitname").Value))
            End If
        Else
            BtnDelete.Enabled = False
            BtnAccept.Text = "&Accept"
        End If

        If Not P_rs Is Nothing Then
            P_rs.Close()
        End If
        P_str = Nothing
        P_Res = 0
        P_rs = Nothing

    End Sub

    Public Sub Sk_unitGrid()
        On Error Resume Next
        ' dg is refilled from scratch. DataSource is detached and the existing rows are removed,
        ' then one row is added per record in unitname order, with sno in column 0 and unitname in
        ' column 1.
        dg.DataSource = Nothing
        dg.Rows.Clear()
        Dim p_int As Integer = 0
        Dim P_str As String = ""
        Dim P_rs0 As New ADODB.Recordset
        P_str = "Select sno ,unitname from [UnitName] where ltrim(rtrim(unitname)) is not null order By unitname"
        P_rs0.Open(P_str, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        p_int = P_rs0.RecordCount
        If p_int > 0 Then
            ' Each pass adds a row and fills it at index RowCount - 1, the row just added. The
            ' loop stops at EOF, checked both in the While condition and after MoveNext.
            While P_rs0.EOF = False
                dg.Rows.Add()
                With dg
                    .Item(0, .RowCount - 1).Value = P_rs0.Fields("sno").Value
                    If IsDBNull(P_rs0.Fields("unitname").Value) Then
                        ' A NULL unitname goes into the cell as "".
                        .Item(1, .RowCount - 1).Value = ""
                    Else
                        .Item(1, .RowCount - 1).Value = P_rs0.Fields("unitname").Value
                    End If
                End With
                P_rs0.MoveNext()
                If P_rs0.EOF Then
                    Exit While
                End If
            End While
        End If
        If Not P_rs0 Is Nothing Then
            P_rs0.Close()
        End If
        p_int = 0
        P_str = Nothing
        P_rs0 = Nothing

    End Sub

    Public Function Sk_ProdUnitDelPermission(ByVal P_Unitno) As Boolean
        On Error Resume Next
        Dim P_RsLType As ADODB.Recordset = New ADODB.Recordset
        Dim P_Res As Integer
        Dim P_str As String

        ' The result is False when any Product row's Unit matches P_Unitno and True when none do.
        ' Quotes in P_Unitno are doubled for the SQL literal.
        P_str = "Select * From Product Where Val(Unit) = '" & Replace(P_Unitno & "", "'", "''") & "'"
        P_RsLType.Open(P_str, G_Con, ADODB.CursorTypeEnum.adOpenStatic)
        P_Res = P_RsLType.RecordCount
        If P_Res > 0 Then
            Sk_ProdUnitDelPermission = False
        Else
            Sk_ProdUnitDelPermission = True
        End If

        If Not P_RsLType Is Nothing Then P_RsLType.Close()
        P_RsLType = Nothing
        P_Res = Nothing
        P_str = Nothing
    End Function

    ''' <summary>
    ''' This handler has no Handles clause either. Its Page Down routing is decided by txtSname's
    ''' text.
    ''' </summary>
    Private Sub txtSubheading4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lower-case ASCII letters are turned into capitals before KeyF, in the same way as in
    ''' txtSname_KeyPress.
    ''' </summary>
    Private Sub txtSubheading4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        KeyF(e)
    End Sub

    ''' <summary>
    ''' This works the same way as txtSubheading4_KeyDown: it runs only through AddHandler and
    ''' routes by txtSname.
    ''' </summary>
    Private Sub txtSubheading5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Letters are upper-cased in the same way as in the other KeyPress handlers.
    ''' </summary>
    Private Sub txtSubheading5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        KeyF(e)
    End Sub

    Public Sub rKEditUnitNameRecordGrid()
        On Error Resume Next

        Dim intTemp As Integer = 0
        ' The current row of dg supplies both values. A Sno whose Val is 0, such as an empty cell,
        ' loads nothing.
        intTemp = dg.CurrentRow.Index
        If Val(dg.Item(0, intTemp).Value) = 0 Then
            Exit Sub
        End If
        ' Setting txtSno fires TextChanged, which reloads the name from the database and sets the
        ' Accept/Modify caption. The next line then overwrites the name with the text shown in the
        ' row.
        txtSno.Text = Val(dg.Item(0, intTemp).Value)
        txtSname.Text = dg.Item(1, intTemp).Value
        txtSname.Focus()
        intTemp = Nothing
    End Sub

    Private Sub dg_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg.CellMouseDoubleClick
        On Error Resume Next
        ' A RowIndex of -1 means the column header was double-clicked, so nothing is loaded.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        rKEditUnitNameRecordGrid()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            ' The key press is suppressed so that Enter does not move the current row before it is
            ' loaded.
            e.SuppressKeyPress = True
            rKEditUnitNameRecordGrid()
        End If
        If e.KeyCode = Keys.Escape Then
            ' Escape returns focus to the number box, the same as Escape on the buttons.
            txtSno.Focus()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' This closes the form the same way as Reject, with validation disabled so txtSno cannot
        ' block the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Close()
    End Sub

    Private Sub txtSname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSname.TextChanged

    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed fires only once closing has not been cancelled, so FlushMem runs just once,
        ' after the form is gone.
        Dim jkMemoryCleaner_obj As New jkMemoryCleaner
        jkMemoryCleaner_obj.FlushMem()
    End Sub

End Class
