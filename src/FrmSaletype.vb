' Maintains sale types, each a number in Txtno and a name in txtname, stored as columns sno and
' saletype of table saletype through the shared ADO connection G_Con. Changing the number runs the
' SK_ModGlobal reservation helpers and then Readsaletype, which loads the name and sets the Accept
' button's caption to "&Modify" or "&Accept". btn1_Click reads that caption to choose between
' writing an existing row and inserting a new one, so the caption acts as the form's mode. F2 on
' the number opens a selection list, Delete removes the row, and Close clears this number's row in
' table xxx before FormClosing asks SK_UnloadForm whether to leave. Option Compare Text makes the
' "=", "<>" and "<=" string tests case-insensitive, and most handlers use On Error Resume Next, so
' failures pass silently unless Err.Number is checked.
Option Compare Text

Imports adodb
Imports System.Math
Imports System.IO
Imports System.Data.OleDb

Public Class FrmSaletype
    ''' <summary>
    ''' Cleared after the first Load so the resize runs once per form instance.
    ''' </summary>
    Private AllowResize As Boolean = True
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtno.GotFocus
        On Error Resume Next
        ' This is a string comparison: empty text and "0" both qualify and get a fresh number,
        ' while "12" does not because "1" sorts after "0".
        If Txtno.Text <= "0" Then
            Txtno.Text = SK_ModGlobal.SK_NewMultiIntSNo("sno", "saletype", G_Con, "", "")

        End If
        Txtno.SelectAll()
        Txtno.BackColor = Color.Lime

    End Sub
    Private Sub Txtno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyDown
        On Error Resume Next
        Dim str1 As String = String.Empty
        str1 = ""
        str1 = My.Computer.Name.ToString

        ' Only Escape runs the reservation check; every other key jumps straight to k4.
        If e.KeyCode = Keys.Escape Then GoTo k1 Else GoTo k4
k1:

        ' A result of 0 means the number cannot be taken, so the user is told to try another and
        ' stays on Txtno.
        If SK_ModGlobal.Sk_MultiIntNoCreatable(Txtno, "sno", " ", "saletype", G_Con, str1) = 0 Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & str1 & " ???", MsgBoxStyle.Information)
            Txtno.Focus()
            GoTo k3
        End If

        ' After a successful save CheckBox1 is cleared and focus moves to Accept.
        If SK_ModGlobal.SK_SavemultiIntSno(Txtno, "sno", "saletype", G_Con) Then
            If CheckBox1.Checked Then CheckBox1.Checked = False
            btnAccept.Focus()
            GoTo k3
        End If

' Labels are case-insensitive, so this is the k3 target; both branches land here, and an empty
' name moves focus to Close even if Accept was just focused.
K3:

        If txtname.Text = "" Then
            btnClose.Focus()
        End If
k4:
        str1 = Nothing

    End Sub
    Private Sub Txt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtno.KeyPress
        On Error Resume Next
        ' Enter (13) moves to the name box before KeyValidate sees the key.
        If Asc(e.KeyChar) = 13 Then
            txtname.Focus()
        End If

        SK_ModGlobal.KeyValidate(e)
    End Sub

    Private Sub Txtno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyUp

        On Error GoTo localErr
        Dim intprv As Short = CType(e.KeyCode, Short)
        ' Every key release goes to JK_PrevMultiIntSno with its key code as a Short; F2 is handled
        ' after that call.
        JK_RModFunctions.JK_PrevMultiIntSno(intprv, Txtno, "sno", "saletype", "saletype", G_Con, Date.MinValue, "", 0)

        Dim scnstr As String
        Dim scncol As String
        Dim scnwidth As String
        Dim scnalign As String
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK

            Dim rsAcs As New adodb.Recordset
            Dim ASDS As Boolean
            Dim strsql As String = ""
            strsql = "select parameter.comboascdsc as ASDS From parameter"
            rsAcs.Open(strsql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            
            ' A null comboascdsc setting defaults to ascending order.
            If IsDBNull(rsAcs.Fields("ASDS").Value) = False Then
                ASDS = rsAcs.Fields("ASDS").Value
            Else
                ASDS = True
            End If
            If Not rsAcs Is Nothing Then
                rsAcs.Close()
            End If
            ' ASDS True lists by sno in ascending order, otherwise in descending order.
            If ASDS = True Then
                scnstr = "SELECT sno, Saletype  FROM Saletype order By sno "
            Else
                scnstr = "SELECT sno, Saletype  FROM Saletype order By sno desc "
            End If
            scncol = "SNO,SNAME "
            scnwidth = "1000,3000"
            scnalign = "1,1"

            ' The list query goes in twice, with columns SNO and SNAME at widths 1000 and 3000,
            ' titled "LIST OF SALE TYPE".
            Sk_ModSelection.Sk_MultiColSelectionWindow(Txtno, scnstr, G_Con, Txtno, scncol, scnwidth, scnalign, 0, 0, Nothing, "LIST OF SALE TYPE", 1, 1, scnstr, 0, Nothing, "", "", 0, "", 0)

            scncol = Nothing
            scnwidth = Nothing
            scnalign = Nothing

            rsAcs = Nothing
            ASDS = Nothing
            strsql = Nothing
        End If
        Exit Sub

localErr:

        Dim stk As New StackTrace(Err.GetException(), True)
        ' Keeps only the last 8 characters of the stack trace text for the log line.
        Dim st As String = Strings.Right(stk.ToString, 8)
        Dim strchk As String = ""
        ' Each pass overwrites strchk, so only the last frame's method name is logged.
        For Each frame As StackFrame In stk.GetFrames
            strchk = frame.GetMethod.Name & vbCrLf
        Next

        createErrorLogDir()
        ' A lock or update error is logged, waits 2 seconds, then Resume re-runs the failing
        ' statement, repeating every 2 seconds while the error persists; any other error is logged
        ' once and skipped with Resume Next.
        If Err.Description.Contains("currently locked") = True Or Err.Description.Contains("Could not update") = True Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\saletypeSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strchk & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\saletypeSaveErr.txt", "  LN: -" & st & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strchk & vbNewLine, True)
        Resume Next

    End Sub

    Private Sub Txtno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtno.LostFocus
        On Error Resume Next

        Txtno.BackColor = Color.White
    End Sub
    Private Sub Txtno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtno.TextChanged
        On Error Resume Next
        ' Order matters: the number is checked, then its reservation saved, then Readsaletype
        ' reloads the name and sets the Accept caption that btn1_Click depends on.
        SK_ModGlobal.SK_CheckMultiIntSno(Txtno, txtno1, "sno", "saletype", "saletype", G_Con)
        SK_ModGlobal.SK_SavemultiIntSno(Txtno, "sno", "saletype", G_Con)
        Readsaletype()
    End Sub
    Private Sub txtname_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.GotFocus
        On Error Resume Next
        txtname.BackColor = Color.Lime
    End Sub
    Private Sub txtname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(e)
    End Sub
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        On Error Resume Next
        ' ASCII 97 to 122 are "a" to "z", so "b" (98) becomes "B"; other characters pass unchanged
        ' to KeyF and KeyValidateCreteria.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        SK_ModGlobal.KeyF(e)
        SK_ModGlobal.KeyValidateCreteria(e)
    End Sub

    Private Sub txt2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.LostFocus
        On Error Resume Next
        txtname.BackColor = Color.White
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        On Error Resume Next
        ' Only "" and "0" are rejected here; other text is read with Val, so "7x" is treated as 7.
        If Txtno.Text = "" Or Txtno.Text = "0" Then
            MsgBox("invalid Nunber")
            Txtno.Focus()
            Exit Sub
        End If
        If txtname.Text = "" Then
            MsgBox("invalid name")
            txtname.Focus()
            Exit Sub
        End If

        Dim style As MsgBoxStyle
        Dim title As String
        Dim msg As String
        Dim response As MsgBoxResult
        Dim rs As New ADODB.Recordset
        Dim strsql As String = ""
        Dim n1 As Integer

        strsql = "select* from Saletype where sno=" & Val(Txtno.Text) & " "
        rs.Open(strsql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        ' The static cursor gives a real RecordCount; 0 means no row has this number, so a new row
        ' is added with sno set from Val.
        n1 = rs.RecordCount
        If n1 = 0 Then rs.AddNew()
        If n1 = 0 Then rs("sno").Value = CDbl(Val(Txtno.Text))
        rs("saletype").Value = txtname.Text
        ' When the caption is anything other than "&Accept", the edited row is written here,
        ' before the Modify prompt below, so that prompt's answer does not change what is stored;
        ' on error the edit is cancelled and the method exits.
        If btnAccept.Text <> "&Accept" Then
            If n1 = 0 Then rs.Update() Else rs.UpdateBatch(AffectEnum.adAffectCurrent)
            If n1 = 0 Then rs.Update() Else rs.UpdateBatch(AffectEnum.adAffectCurrent)
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                rs.CancelUpdate()
                rs.Close()
                rs = Nothing
                Exit Sub
            End If
        End If

        If btnAccept.Text = "&Accept" Then
            style = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            title = btnAccept.Text.Trim
            ' Mid from position 2 drops the leading "&", so "&Accept" gives "    Accept !!! ", a
            ' carriage return, then "Are You Sure ?".
            msg = Space(4) & Mid(title, 2, title.Length) & " !!! " & Chr(13) & "Are You Sure ?"
            response = MsgBox(msg, style)
            If response = MsgBoxResult.Yes Then
                ' Update commits the pending AddNew for a new row; UpdateBatch writes just the
                ' current row for an existing one.
                If n1 = 0 Then rs.Update() Else rs.UpdateBatch(AffectEnum.adAffectCurrent)
            End If
            ' Err is not cleared inside this method, so an earlier error since entry also blocks
            ' success; on success the next free number is fetched and the name cleared, otherwise
            ' CancelUpdate discards the pending row.
            If response = MsgBoxResult.Yes And Err.Number = 0 Then
                Txtno.Text = SK_ModGlobal.SK_NewMultiIntSNo("sno", "saletype", G_Con, "", "")
                txtname.Text = ""
            Else
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                rs.CancelUpdate()
            End If
            txtname.Focus()


        ElseIf btnAccept.Text = "&Modify" Then
            style = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            title = btnAccept.Text.Trim
            msg = Space(4) & Mid(title, 2, title.Length) & " !!! " & Chr(13) & "Are You Sure ?"
            response = MsgBox(msg, style)
            If response = MsgBoxResult.Yes Then
            Else
            End If
            txtname.Focus()
        End If
        style = Nothing
        title = Nothing
        msg = Nothing
        response = Nothing
        n1 = Nothing
        rs.Close()
        rs = Nothing
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        On Error Resume Next

        Dim rs As New ADODB.Recordset
        Dim strsql As String = ""
        Dim n1 As Integer

        strsql = "select * from saletype where sno= " & Val(Txtno.Text) & " "
        rs.Open(strsql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        n1 = rs.RecordCount
        Dim response As MsgBoxResult

        ' Deletion is offered only when a row with this number exists.
        If n1 > 0 Then

            response = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

            If response = MsgBoxResult.Yes Then
                ' With a pessimistic lock the ADO Delete applies to the row at once; the number
                ' stays in Txtno and the caption returns to "&Accept" so the next save inserts.
                rs.Delete()
                txtname.Text = ""
                btnAccept.Text = "&Accept"
                txtname.Focus()
            End If
        End If
        rs.Close()
        rs = Nothing
        n1 = Nothing
        response = Nothing
        strsql = Nothing
    End Sub
    Private Sub btnDelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.GotFocus
        btnDelete.BackColor = Color.Orange
    End Sub
    Private Sub FrmSaletype_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' SK_UnloadForm decides whether closing goes ahead; if it does, the number is checked once
        ' more, otherwise cancelling keeps the form open.
        If SK_ModGlobal.SK_UnloadForm(CheckBox1, "Reject ???") Then
            SK_ModGlobal.SK_CheckMultiIntSno(Txtno, txtno1, "Sno", "Saletype", "saletype", G_Con)
        Else
            e.Cancel = True
        End If
        System.GC.Collect()
    End Sub
    Private Sub FrmSaletype_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R takes the same path as the Close button; the form sees keys typed in child
        ' controls only when its KeyPreview is set.
        If e.Alt AndAlso e.KeyCode = Keys.R Then
            btnClose_Click(sender, EventArgs.Empty)
        End If
    End Sub
    Private Sub FrmSaletype_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If AllowResize Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If

    End Sub
   
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        ' The xxx row for this number is removed before the prompt, so it is gone even if the user
        ' answers No.
        Call xxxClear(Me, Txtno, "saletype", G_Con)
        Dim response As MsgBoxResult
        response = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If response = MsgBoxResult.Yes Then
            ' Disabling AutoValidate stops the focused control's validation from blocking the
            ' close; FormClosing still runs.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        response = Nothing
    End Sub
    ''' <summary>
    ''' Loads the name for the number in Txtno, treating a null name as empty, and sets the Accept
    ''' caption to "&amp;Modify" when a row exists or "&amp;Accept" when none does.
    ''' </summary>
    Private Sub Readsaletype()
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        Dim n1 As Integer
        Dim strsql As String = ""

        strsql = "select * from saletype where sno=" & Val(Txtno.Text) & " "
        rs.Open(strsql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        n1 = rs.RecordCount
        If n1 > 0 Then
            If IsDBNull(rs("saletype").Value) = False Then txtname.Text = rs("saletype").Value Else txtname.Text = ""

            btnAccept.Text = "&Modify"
        Else
            txtname.Text = ""
            btnAccept.Text = "&Accept"
        End If
        rs.Close()
        rs = Nothing : n1 = Nothing : strsql = Nothing
    End Sub

    Private Sub btnAccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.GotFocus
        On Error Resume Next
        ' Buttons turn orange while focused and lime otherwise; the text boxes use lime when
        ' focused and white otherwise.
        btnAccept.BackColor = Color.Orange
    End Sub
    Private Sub btnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnAccept.KeyDown
        On Error Resume Next
        ' Escape on Accept or Close returns focus to the number.
        If e.KeyCode = Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub
    Private Sub btnAccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.LostFocus
        On Error Resume Next
        btnAccept.BackColor = Color.Lime
    End Sub

    Private Sub btnDelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.LostFocus
        On Error Resume Next
        btnDelete.BackColor = Color.Lime
    End Sub
    Private Sub btnReject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.GotFocus
        On Error Resume Next
        btnClose.BackColor = Color.Orange
    End Sub
    Private Sub btnClose_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnClose.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub
    Private Sub btnReject_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.LostFocus
        On Error Resume Next
        btnClose.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' The parameter hides the shared G_Con and is passed ByVal, so the caller keeps its old object
    ''' and must use the returned connection; State 1 is adStateOpen, and ADOStrcnn is set as a side
    ''' effect.
    ''' </summary>
    Public Function asOpenDB(ByVal G_Con As ADODB.Connection) As ADODB.Connection
        On Error Resume Next
        If G_Con.State = 1 Then G_Con.Close()
        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ".accdb;Persist Security Info=False"
        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function

    ''' <summary>
    ''' Returns its argument unchanged without closing anything.
    ''' </summary>
    Public Function asCloseDB(ByVal G_Con) As ADODB.Connection
        On Error Resume Next
        Return G_Con
    End Function
    ''' <summary>
    ''' Deletes the first row in xxx whose [No] equals n_o's text and whose Name equals ST; single
    ''' quotes are doubled, so "O'Neil" becomes "O''Neil", and only the current record is removed
    ''' even when several match.
    ''' </summary>
    Public Sub xxxClear(ByVal frm As Form, ByVal n_o As TextBox, ByVal ST As String, ByVal G_Con As ADODB.Connection)
        On Error Resume Next
        Dim strSql As String
        Dim rs1 As New ADODB.Recordset
        Dim num As Integer

        strSql = "select * from xxx where [No]='" & Replace(n_o.Text, "'", "''") & "' and Name='" & Replace(ST, "'", "''") & "'"
        rs1.Open(strSql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)

        num = rs1.RecordCount()

        If num > 0 Then
            rs1.Delete()
        End If

        If Not rs1 Is Nothing Then
            rs1.Close()
        End If
        strSql = Nothing

        num = 0
        rs1 = Nothing
    End Sub
End Class
