' Records bank reconciliation amounts in the bankrec table (sno, bankmdate, pcode, amount) against
' parties whose accounttype is 17, and lists the stored rows in DataGridView1. On load it clears
' the fields, proposes the next serial number in Text1 and fills the grid. Saving checks the
' fields, adds or updates the row for Text1's sno through an ADODB recordset on the shared G_Con
' connection, writes a user log entry, then clears, relists and renumbers. Picking a grid row
' copies it into the fields, sets BankReconciliationEditMode and deletes the stored row, so the
' next save writes it back as an edit. Text compare mode makes string comparisons here ignore
' case.
Option Compare Text
Imports ADODB

Public Class kfrmpr
    ''' <summary>
    ''' Set to the proposed serial number by K_Increament_PR and reset to 0 when K_DeleteReject_PR
    ''' removes a stored row.
    ''' </summary>
    Public K_RejNo As Integer
    ''' <summary>
    ''' Set by GridRmove when a stored row is loaded for editing and cleared after each save, so the
    ''' save is logged as an edit even though the row was deleted before it was written back.
    ''' </summary>
    Private BankReconciliationEditMode As Boolean = False

    Private Sub kfrmpr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R and Alt+C both go through the same confirm-and-close path as the Close button.
        If (e.Alt = True And e.KeyCode = System.Windows.Forms.Keys.R) Or (e.Alt = True And e.KeyCode = System.Windows.Forms.Keys.C) Then
            Command2_Click(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub kfrmpr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Combo1.Focus()
        ' Order matters: the fields are cleared first, then Text1 gets the next sno, and only then
        ' the list is built, because K_PR_List hides the row whose sno equals Text1.
        K_Clear_PR()
        K_Increament_PR()
        K_PR_List()
    End Sub

    Public Function asOpenDB(ByVal G_Con As ADODB.Connection) As ADODB.Connection
        On Error Resume Next
        ' State 1 is the ADO open state; an open connection is closed before a new one is built
        ' from ADOStrcnn.
        If G_Con.State = 1 Then
            G_Con.Close()
        End If
        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ".accdb;Persist Security Info=False"
        ' The parameter is passed ByVal, so the caller only gets the new connection through the
        ' return value.
        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function

    Public Function asCloseDB(ByVal G_Con) As ADODB.Connection
        On Error Resume Next
        Return G_Con
    End Function

    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Keyb(e)
        If (e.KeyCode = System.Windows.Forms.Keys.A And e.Control = True) Or (e.KeyCode = System.Windows.Forms.Keys.F9 And e.Shift = False) Then
            DataGridView1.Focus()
        Else
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then
                Command2.Focus()
            End If
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        On Error Resume Next
        ' Codes 97 to 122 are lower-case a to z; for example "b" (98) becomes "B" before the other
        ' key helpers see it.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        KeyValidateSpecialChar(e)
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        On Error Resume Next
        Text1.BackColor = Color.White
    End Sub

    Private Sub Combo1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.DoubleClick
        On Error Resume Next
        Dim S As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        S = "Select pname As B From party where accounttype=17 Order By pname"
        Sk_Selectionwindow(Combo1, S, "Bank List", G_Con, txtDate, Nothing, Nothing)
        SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "Party", G_Con, "")
        S = Nothing
    End Sub

    Private Sub Combo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.GotFocus
        On Error Resume Next
        Combo1.SelectAll()
        Combo1.BackColor = Color.Lime
    End Sub

    Private Sub Combo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Combo1.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
            ' Down arrow acts like Tab and moves focus to the next control in tab order.
            SendKeys.Send(vbTab)
        End If
        ' Ctrl+A or F9 jumps to the list when it has rows, otherwise to the Close button.
        If (e.KeyCode = System.Windows.Forms.Keys.A And e.Control = True) Or e.KeyCode = System.Windows.Forms.Keys.F9 Then
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Focus()
            Else
                Command2.Focus()
            End If
        End If
    End Sub

    Private Sub Combo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress
        Dim S As String = String.Empty
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        ' Enter (code 13) opens the bank picker when the box is empty or its text fails the party
        ' lookup, then checks the picked name again; a valid name just passes the key on.
        If Asc(e.KeyChar) = 13 Then
            If Combo1.Text.ToString.Trim = "" Or SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "Party", G_Con, "") = False Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                S = "Select pname As B From party where accounttype=17 Order By pname"
                Sk_Selectionwindow(Combo1, S, "Bank List", G_Con, txtDate, Nothing, Nothing)
                SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "Party", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        S = Nothing
        ' This handler has no On Error Resume Next, so an error raised by the helpers reaches the
        ' caller.
        Dim R_Selection As Recordset = Nothing
    End Sub

    Private Sub Combo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.LostFocus
        On Error Resume Next
        Text1.TabStop = True
        ' Unlike the text boxes, which go back to white, the bank box goes back to pale yellow
        ' (255, 255, 192).
        Combo1.BackColor = Color.FromArgb((255), (255), (192))
    End Sub

    Private Sub txtDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.GotFocus
        On Error Resume Next
        txtDate.SelectAll()
        txtDate.BackColor = Color.Lime
    End Sub

    Private Sub txtDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyValidateSpecialChar(e)
        KeyF(e)
    End Sub

    Private Sub txtDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.LostFocus
        On Error Resume Next
        txtDate.BackColor = Color.White
    End Sub

    Private Sub Text2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.GotFocus
        On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyValidate(e)
        KeyF(e)
    End Sub

    Private Sub Text2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.LostFocus
        On Error Resume Next
        ' Normalises the amount to two decimals: "12.5" becomes "12.50" and text that is not a
        ' number becomes "0.00" through Val.
        Text2.Text = Format(Val(Text2.Text), "########0.00")
        Text2.BackColor = Color.White
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Dim i As MsgBoxResult = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If i = MsgBoxResult.Yes Then
            ' Validation is switched off first so that a cancelling Validating handler on Combo1
            ' or txtDate cannot block the close.
            Me.AutoValidate = AutoValidate.Disable
            ' Removes any stored row whose sno equals Text1 before closing.
            K_DeleteReject_PR()
            Me.Close()
        End If
        i = Nothing
    End Sub

    Public Sub K_Clear_PR()
        On Error Resume Next
        Text1.Text = ""
        Text2.Text = ""
        Combo1.Text = ""
        ' The date box starts at today's date.
        txtDate.Text = Now.Date
    End Sub

    Public Sub K_EditAdd_PR()
        On Error Resume Next
        Dim R_Edit As Recordset = New Recordset
        Dim K_RecordCount As Integer = 0
        Dim S_Select As String = String.Empty
        Dim Str2 As String = String.Empty
        ' Val turns a blank or non-numeric Text1 into 0, so the query still runs and looks up sno
        ' 0.
        S_Select = "Select *  from bankrec where sno =" & Val(Text1.Text) & ""
        ' Cursor type 3 (static) and lock type 2 (pessimistic) give a RecordCount that is 0 when
        ' no row has this sno.
        R_Edit.Open(S_Select, G_Con, 3, 2)
        K_RecordCount = R_Edit.RecordCount
        ' No stored row means an insert: a new record is started and given Text1's sno; an
        ' existing row keeps its sno and only the other fields change.
        If K_RecordCount = 0 Then
            R_Edit.AddNew()
        End If
        If K_RecordCount = 0 Then
            R_Edit("sno").Value = Val(Text1.Text)
        End If
        R_Edit("bankmdate").Value = txtDate.Text
        ' ComboTag holds the party code that goes with the bank name shown in Combo1.
        R_Edit("pcode").Value = ComboTag.Text
        R_Edit("amount").Value = Val(Text2.Text)
        If K_RecordCount = 0 Then
            R_Edit.Update()
        Else
            R_Edit.UpdateBatch()
        End If
        If K_RecordCount = 0 Then
            R_Edit.Update()
        Else
            R_Edit.UpdateBatch()
        End If
        ' Under On Error Resume Next a failed step only leaves Err set. It is turned into an
        ' exception here, after the recordset is closed, with error trapping switched off so the
        ' Throw reaches the Try in Command1_Click.
        If Err.Number <> 0 Then
            Str2 = Err.Description
            R_Edit.Close()
            On Error GoTo 0
            Throw New Exception(Str2)
        End If
        If R_Edit IsNot Nothing Then R_Edit.Close()
        ''''''''''''''''''User Log Entry
        Dim K_UserLogMode As Integer = IIf((BankReconciliationEditMode = True Or K_RecordCount > 0), 2, 1)
        WriteUserlog_Thread(IIf(K_UserLogMode = 1, "Bank Reconciliation Entry", "Bank Reconciliation Edit"), Text1.Text.Trim, "ACCOUNTS", "", "", "", "", "", Nothing, K_UserLogMode, 0)
        BankReconciliationEditMode = False
        R_Edit = Nothing
        K_RecordCount = 0
        S_Select = Nothing
        Str2 = Nothing
        K_UserLogMode = 0
    End Sub

    Public Sub K_Increament_PR()
        On Error Resume Next
        Dim R_Inc As Recordset = New Recordset
        Dim S_Select As String = String.Empty
        Dim K_RecordCount As Integer = 0
        S_Select = "select * from bankrec order by sno"
        ' The static cursor sorted by sno lets MoveLast reach the highest sno.
        R_Inc.Open(S_Select, G_Con, 3, 2)
        K_RecordCount = R_Inc.RecordCount
        If K_RecordCount > 0 Then
            R_Inc.MoveLast()
            ' The next number is the highest stored sno plus one: with 41 as the last sno Text1
            ' becomes 42, and with an empty table it becomes 1.
            Text1.Text = R_Inc("sno").Value + 1
        Else
            Text1.Text = 1
        End If
        K_RejNo = Val(Text1.Text)
        If R_Inc IsNot Nothing Then R_Inc.Close()
        Combo1.Focus()
        R_Inc = Nothing
        S_Select = Nothing
        K_RecordCount = 0
    End Sub

    Public Sub K_DeleteReject_PR()
        On Error Resume Next
        Dim R_Delete As Recordset = New Recordset
        Dim S_Select As String = String.Empty
        Dim K_RecordCount As Integer = 0
        ' Works on whatever sno Text1 holds at the time, so callers must set Text1 first, as
        ' GridRmove does.
        S_Select = "select * from bankrec where sno=" & Val(Text1.Text)
        R_Delete.Open(S_Select, G_Con, 3, 2)
        K_RecordCount = R_Delete.RecordCount
        If K_RecordCount > 0 Then
            ' Deletes only the current record; the sno filter allows at most one match per
            ' distinct value.
            R_Delete.Delete()
            K_RejNo = 0
        End If
        If R_Delete IsNot Nothing Then R_Delete.Close()
        R_Delete = Nothing
        S_Select = Nothing
        K_RecordCount = 0
    End Sub

    Public Sub K_PR_List()
        On Error Resume Next
        ' The data source is detached before Rows.Clear, because a bound grid does not allow its
        ' rows to be cleared.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        Dim K_SelectQueury As String = String.Empty
        K_SelectQueury = ""
        Dim K_PrList As Recordset = New Recordset
        Dim K_CountList As Integer = 0
        Dim K_CountRow As Integer
        Dim K_ExpNo As Integer = 0

        ' The WHERE join means a bankrec row whose pcode has no matching party is not listed.
        K_SelectQueury = "SELECT bankrec.sno,party.pname,bankrec.bankmdate,bankrec.Amount,  party.pcode " & _
                         "from bankrec,party " & _
                         "where bankrec.pcode=party.pcode " & _
                         "order by bankrec.sno"

        K_PrList.Open(K_SelectQueury, G_Con, 3, 2)
        K_CountList = K_PrList.RecordCount

        If K_CountList > 0 Then
            Do While K_PrList.EOF = False
                K_ExpNo = Val(Text1.Text)
                ' The row whose sno equals Text1 is left out, so a row that has just been loaded
                ' for editing does not appear twice. After a save Text1 is blank, Val gives 0 and
                ' every row with a non-zero sno is listed.
                If K_ExpNo <> K_PrList.Fields(0).Value Then

                    DataGridView1.Rows.Add()
                    K_CountRow = DataGridView1.RowCount - 1

                    ' Column order 0 sno, 1 bank name, 2 date, 3 amount, 4 pcode must match the
                    ' indexes GridRmove and K_Delete_PR read back.
                    DataGridView1.Item(0, K_CountRow).Value = K_PrList.Fields("sno").Value
                    If IsDBNull(K_PrList.Fields("pname").Value) = False Then
                        DataGridView1.Item(1, K_CountRow).Value = K_PrList.Fields("pname").Value
                    Else
                        DataGridView1.Item(1, K_CountRow).Value = ""
                    End If
                    If IsDBNull(K_PrList.Fields("bankmdate").Value) = False Then
                        DataGridView1.Item(2, K_CountRow).Value = Format(K_PrList.Fields("bankmdate").Value, "dd/MM/yyyy ")
                    Else
                        DataGridView1.Item(2, K_CountRow).Value = ""
                    End If
                    ' The amount is shown with two decimals; Val of the text turns a non-numeric
                    ' value into 0.00.
                    DataGridView1.Item(3, K_CountRow).Value = Format(Val(K_PrList.Fields("amount").Value.ToString), "########0.00")
                    DataGridView1.Item(4, K_CountRow).Value = K_PrList.Fields("pcode").Value
                End If
                K_PrList.MoveNext()
            Loop
        End If
        If K_PrList IsNot Nothing Then K_PrList.Close()

        K_SelectQueury = Nothing
        K_PrList = Nothing
        K_CountList = 0
        K_CountRow = 0
        K_ExpNo = 0
    End Sub

    ''' <summary>
    ''' Returns True, after a message and a focus move, when the entered date is earlier than the
    ''' latest bankrec date for the party; otherwise it returns the default False.
    ''' </summary>
    Public Function K_Check_Less_Date(ByVal target As MaskedTextBox, ByVal K_Mno As Long, ByVal k_Mtable As String, ByVal target2 As DataGridView) As Boolean
        On Error Resume Next
        Dim R_Date1 As Recordset = New Recordset
        Dim R_Date As Recordset = New Recordset
        Dim K_Count As Integer = 0
        Dim S_select As String = String.Empty
        Dim K_OutTable As Recordset = New Recordset
        Dim K_Pcode As Integer
        Dim K_Lastdate As String = String.Empty
        Dim K_DayDiff As Integer
        Dim K_Grid As Object
        If TypeOf target Is MaskedTextBox Then
            ' The party code comes from ComboTag; the mno value is sent to the query as a quoted
            ' string.
            K_Pcode = Val(ComboTag.Text)
            If target2 Is Nothing Then
                S_select = "select * from " & k_Mtable & " where mno='" & K_Mno & "' and pcode=" & K_Pcode
                R_Date1.Open(S_select, G_Con, 3, 2)
                If R_Date1.RecordCount > 0 Then
                    K_Pcode = R_Date1.Fields("pcode").Value
                    ' Sorting by date descending puts the party's latest reconciliation date
                    ' first.
                    S_select = "select * from bankrec where pcode=" & K_Pcode & " order by bankmdate desc"
                    R_Date.Open(S_select, G_Con, 3, 2)
                    If R_Date.RecordCount > 0 Then
                        R_Date.MoveFirst()
                        If IsDBNull(R_Date.Fields("bankmdate").Value) = False Then
                            K_Lastdate = Format(CDate(R_Date.Fields("bankmdate").Value), "dd/MM/yyyy")
                        Else
                            K_Lastdate = ""
                        End If
                    End If

                    ' No stored date, or no matching row in the given table, means there is
                    ' nothing to compare against, so the check passes.
                    If IsDBNull(K_Lastdate) Or K_Lastdate = "" Then Return False
                Else : Return False
                End If

                ' The result is positive when the last stored date is later than the entered one.
                ' For example, an entry dated 01/03/2024 against a last date of 05/03/2024 gives 4
                ' and is refused.
                K_DayDiff = DateDiff("d", target.Text, K_Lastdate)
                If K_DayDiff > 0 Then
                    MsgBox("Enter Proper Date In DataBase", MsgBoxStyle.Information)
                    K_Check_Less_Date = True
                    target.Focus()
                    Exit Function
                End If

            ElseIf target2 IsNot Nothing Then

            Else
                K_Grid = target2
            End If

        End If
        R_Date1 = Nothing
        R_Date = Nothing
        K_Count = 0
        S_select = Nothing
        K_OutTable = Nothing
        K_Pcode = 0
        K_Lastdate = Nothing
        K_DayDiff = 0
        K_Grid = Nothing

    End Function

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Checks run in field order, and focus goes to the first field that fails: sno, then bank,
        ' then date, then the date check against stored rows, then amount.
        If Text1.Text.Trim = "" Then
            MsgBox("Please Enter Sno", MsgBoxStyle.Information)
            Text1.Focus()
        ElseIf Combo1.Text.Trim = "" Then
            MsgBox("Invalid Selection", MsgBoxStyle.Information)
            Combo1.Focus()
        ElseIf IsDate(txtDate.Text) = False Then
            MsgBox("Please Enter Valid Date", MsgBoxStyle.Information)
            txtDate.Focus()
        Else
            If K_Check_Less_Date(txtDate, 1, "journaldetail", DataGridView1) = True Then Exit Sub
            If K_Check_Less_Date(txtDate, 0, "", DataGridView1) = True Then Exit Sub
            ' Zero, negative and non-numeric amounts are all refused, because Val of text that is
            ' not a number is 0.
            If Val(Text2.Text) <= 0 Then
                MsgBox("Enter Positive Value", MsgBoxStyle.Information)
                Text2.Focus()
            Else
                Try
                    K_EditAdd_PR()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information)
                    Exit Sub
                End Try
                K_Clear_PR()
                ' The list is rebuilt while Text1 is still blank, so every row is shown; only
                ' afterwards does Text1 get the next number.
                K_PR_List()
                K_Increament_PR()
                Combo1.Focus()
            End If
        End If
    End Sub

    Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
            SendKeys.Send(vbTab)
        End If
        ' Escape on Save moves to the list, and Escape on Close moves back to the serial number
        ' field.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            DataGridView1.Focus()
        End If
    End Sub

    Private Sub Command2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
            SendKeys.Send(vbTab)
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub

    Private Sub txtDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating
        On Error Resume Next
        Dim S As Integer
        ' An entry that is not a date is passed to the shared date helpers, and the event is
        ' cancelled when the null check fails. A real date is cancelled when the validator returns
        ' 1, otherwise it is rewritten as dd/MM/yyyy.
        If IsDate(txtDate.Text) = False Then
            Sk_Fulldate(txtDate)
            If Sk_IsNullMskDate(txtDate, 0) = False Then e.Cancel = True
            Text2.Focus()
        Else
            S = Sk_MskDateValidate(txtDate, 0)
            If S = 1 Then e.Cancel = True
            txtDate.Text = Format(CDate(txtDate.Text), "dd/MM/yyyy")
        End If
        S = 0
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        On Error Resume Next
        Dim S As String = String.Empty
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            S = "Delete !!!" & Chr(13) & "Are You Sure ?"
            ' After a confirmed delete, the next number is worked out again from the rows that
            ' remain and the list is rebuilt.
            If MsgBox(S, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                K_Delete_PR()
                K_Increament_PR()
                K_PR_List()
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter is suppressed so the grid does not move down a row before the current row is
            ' loaded into the fields.
            e.SuppressKeyPress = True
            GridRmove(e)
        End If
        ' A and F9 send focus back to the bank box to start a new entry.
        If e.KeyCode = System.Windows.Forms.Keys.A Or e.KeyCode = System.Windows.Forms.Keys.F9 Then
            Combo1.Focus()
        End If
        S = Nothing
    End Sub

    Private Sub Command1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Command1.KeyPress
        On Error Resume Next
        KeyF(e)
    End Sub

    Private Sub Combo1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Combo1.Validating
        On Error Resume Next
        If SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "party", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        On Error Resume Next
        GridRmove()
    End Sub

    Public Sub GridRmove(Optional ByVal e As KeyEventArgs = Nothing)
        On Error Resume Next
        Dim K_currentrows As Integer = DataGridView1.CurrentRow.Index
        ' A value of 0 in column 0, such as a blank row, means there is no stored row to load.
        If Val(DataGridView1.Item(0, K_currentrows).Value) = 0 Then
            Exit Sub
        End If
        If IsDBNull(DataGridView1.Item(0, K_currentrows).Value) = False Then
            Text1.Text = DataGridView1.Item(0, K_currentrows).Value
        Else
            Text1.Text = ""
        End If
        If IsDBNull(DataGridView1.Item(1, K_currentrows).Value) = False Then
            Combo1.Text = DataGridView1.Item(1, K_currentrows).Value
        Else
            Combo1.Text = ""
        End If
        If IsDBNull(DataGridView1.Item(2, K_currentrows).Value) = False Then
            txtDate.Text = DataGridView1.Item(2, K_currentrows).Value
        Else
            txtDate.Text = ""
        End If
        If IsDBNull(DataGridView1.Item(3, K_currentrows).Value) = False Then
            Text2.Text = DataGridView1.Item(3, K_currentrows).Value
        Else
            Text2.Text = ""
        End If
        If IsDBNull(DataGridView1.Item(4, K_currentrows).Value) = False Then
            ComboTag.Text = DataGridView1.Item(4, K_currentrows).Value
        Else
            ComboTag.Text = ""
        End If

        ' The row is taken out of the table once its values are in the fields; the edit flag makes
        ' the next save log it as an edit, and closing the form without saving leaves it deleted.
        BankReconciliationEditMode = True
        K_DeleteReject_PR()
        ' Rebuilding with Text1 now holding the loaded sno hides that row from the list.
        K_PR_List()
        txtDate.Focus()
        If e IsNot Nothing Then
            ' Text compare mode makes this check ignore case; Ctrl+A moves on to the serial number
            ' field and Escape to the Close button.
            If e.Control = True And Chr(e.KeyCode).ToString.ToUpper = "A" Then
                Text1.Focus()
            Else
                If e.KeyCode = System.Windows.Forms.Keys.Escape Then Command2.Focus()
            End If
        End If
        K_currentrows = 0
    End Sub

    Public Sub K_Delete_PR()
        On Error Resume Next
        Dim S_Select As String = String.Empty
        Dim K_Rej As Recordset = New Recordset
        Dim K_CountRej As Integer = 0
        Dim K_CurrentColumn As Integer = 0
        Dim K_CurrentRow As Integer = 0
        K_CurrentColumn = DataGridView1.CurrentCell.ColumnIndex
        K_CurrentRow = DataGridView1.CurrentRow.Index
        Dim K_Valu As String = String.Empty
        ' The sno comes from column 0 of the current row; an empty cell gives Val("") = 0, which
        ' matches no row unless sno 0 exists.
        If IsDBNull(DataGridView1.Item(0, K_CurrentRow).Value) = False Then K_Valu = DataGridView1.Item(0, K_CurrentRow).Value.ToString.Trim
        S_Select = "Select * From  bankrec  where  sno=" & Val(K_Valu) & ""
        K_Rej.Open(S_Select, G_Con, 3, 2)
        K_CountRej = K_Rej.RecordCount
        If K_CountRej > 0 Then
            K_Rej.Delete()
            ' Log mode 3 records a delete and is written only when a row was actually removed.
            WriteUserlog_Thread("Bank Reconciliation Delete", K_Valu, "ACCOUNTS", "", "", "", "", "", Nothing, 3, 0)
        End If
        If K_Rej IsNot Nothing Then K_Rej.Close()
        S_Select = Nothing
        K_Rej = Nothing
        K_CountRej = 0
        K_CurrentColumn = 0
        K_CurrentRow = 0
        K_Valu = Nothing
    End Sub

    Private Sub Command1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
        ' Each button turns red while it has focus and lime when focus leaves.
        Command1.BackColor = Color.Red
    End Sub

    Private Sub Command1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        Command1.BackColor = Color.Lime
    End Sub

    Private Sub Command2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.GotFocus
        Command2.BackColor = Color.Red
    End Sub

    Private Sub Command2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.LostFocus
        Command2.BackColor = Color.Lime
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        On Error Resume Next
        ' Only the cell with focus is highlighted in yellow; leaving it sets it back to white.
        DataGridView1.CurrentCell.Style.BackColor = Color.Yellow
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        On Error Resume Next
        DataGridView1.CurrentCell.Style.BackColor = Color.White
    End Sub

    Private Sub Combo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.TextChanged

    End Sub

    Private Sub txtDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtDate.MaskInputRejected

    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim mem_cleaner As New jkMemoryCleaner
        mem_cleaner.FlushMem()
    End Sub
End Class
