' Edits the extra detail of one product (licence number, validity, generic name, shelf life,
' storage condition, warning and ten free-text lines) in the ProductDetail table over the shared
' ADODB connection G_Con. The user picks a group and then a product through selection lists, and
' SK_Strvalidate fills txtgno and txtpno from those choices. Each change to txtpno runs
' Readproduct, which loads the row whose Pno1 equals that number into the text boxes and column 1
' of dg, or else clears them and rebuilds ten blank lines. Accept writes the same fields back,
' inserting a row when none matches, then clears the form. Several handlers log to
' Operation\ErrorLog\ProductdetailSaveErr.txt under the startup folder, and retry every two
' seconds on lock messages.
Option Compare Text
Imports System.Windows.Forms
Imports ADODB
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Text.RegularExpressions
''' <summary>
''' Focus colours follow one pattern: a box turns lime while focused and white when left, except the
''' group and product boxes, which return to pale yellow (255, 255, 192); the two buttons turn
''' orange while focused and lime when left.
''' </summary>
Public Class Product_detail
    Private Sub txtmfglicno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtmfglicno.GotFocus
        On Error Resume Next
        txtmfglicno.BackColor = Color.Lime
    End Sub
    Private Sub txtmfglicno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtmfglicno.KeyDown
        ' Errors jump to L0, which logs them and either retries or carries on, rather than
        ' stopping the handler.
        On Error GoTo L0


        ' Keyb gets the event before this handler's own Down, F2, Insert and Ctrl+D checks.
        Keyb(e)
        ' Down arrow acts as Tab, moving to the next control in tab order.
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")

        ' And binds tighter than Or, so this reads as (F2 without Shift) or (Ctrl+F2) or (Alt+F2)
        ' or (Insert without Shift) or (Ctrl+D). Shift+F2 alone fails every clause and reaches
        ' only the narration call below, while Ctrl+Shift+F2 passes the second clause and then
        ' also the Shift check, so both calls run.
        If e.KeyCode = Keys.F2 And (Not e.Shift) _
        Or (e.KeyCode = Keys.F2 And e.Control) _
        Or (e.KeyCode = Keys.F2 And e.Alt) _
         Or (e.KeyCode = Keys.Insert And (Not e.Shift)) Or (e.KeyCode = Keys.D And e.Control) Then
            GetNMaster(e.KeyCode, e, Me, Me.txtmfglicno)

        End If
        If e.KeyCode = Keys.F2 And e.Shift Then
            ' Passes the table and column names this box maps to, the box itself and the length of
            ' its current selection; the other detail boxes make the same call with their own
            ' column names.
            SK_GetNarration_PMS("ProductDetail", "mfglicno", Me.txtmfglicno, Len(Me.txtmfglicno.SelectedText), 0)
        End If

        Exit Sub
' Builds a trace from the raised exception; str keeps only the last eight characters of its text
' and strMsg lists each frame's method name on its own line, and both go into the log entry.
L0: Dim st As New StackTrace(Err.GetException, True)
        Dim str As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim strMsg As String = ""

        For Each Frame In st.GetFrames
            strMsg &= Frame.GetMethod.Name & vbNewLine
        Next
        ' Called before every write to the log file below.
        Call createErrorLogDir()
        ' For these two messages the entry is logged, the thread sleeps 2000 ms and Resume runs
        ' the failing statement again, so the handler keeps retrying for as long as the message
        ' recurs.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        ' Any other error is logged once and Resume Next continues with the statement after the
        ' one that failed.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
        Resume Next
    End Sub
    Private Sub txtmfglicno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtmfglicno.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are lowercase a to z; for example q (113) is replaced by Q, so typed
        ' text reaches the box in capitals while every other key passes unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If

        ' KeyF receives the event after the case change, so it sees the uppercase character.
        KeyF(e)

    End Sub
    Private Sub txtvalidupto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtvalidupto.GotFocus
        On Error Resume Next
        txtvalidupto.BackColor = Color.Lime
    End Sub
    Private Sub txtvalidupto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtvalidupto.KeyDown
        On Error Resume Next
        ' The GoTo replaces the Resume Next on the line above, so errors here reach the logging
        ' block at L0.
        On Error GoTo L0

        Keyb(e)
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")
        If e.KeyCode = Keys.F2 And (Not e.Shift) _
        Or (e.KeyCode = Keys.F2 And e.Control) _
        Or (e.KeyCode = Keys.F2 And e.Alt) _
         Or (e.KeyCode = Keys.Insert And (Not e.Shift)) Or (e.KeyCode = Keys.D And e.Control) Then
            GetNMaster(e.KeyCode, e, Me, Me.txtvalidupto)
        End If
        If e.KeyCode = Keys.F2 And e.Shift Then
            ' Same narration call as the licence box, keyed on the "validupto" column.
            SK_GetNarration_PMS("ProductDetail", "validupto", Me.txtvalidupto, Len(Me.txtvalidupto.SelectedText), 0)
        End If
        Exit Sub
L0: Dim st As New StackTrace(Err.GetException, True)
        Dim str As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim strMsg As String = ""

        For Each Frame In st.GetFrames
            strMsg &= Frame.GetMethod.Name & vbNewLine
        Next
        Call createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
        Resume Next
    End Sub
    Private Sub txtvalidupto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtvalidupto.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If

        KeyF(e)

    End Sub
    Private Sub txtgenericname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtgenericname.GotFocus
        On Error Resume Next
        txtgenericname.BackColor = Color.Lime
    End Sub
    Private Sub txtgenericname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtgenericname.KeyDown
        ' Errors go to the same logging and retry block used by the licence and validity boxes.
        On Error GoTo L0

        Keyb(e)
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")

        If e.KeyCode = Keys.F2 And (Not e.Shift) _
        Or (e.KeyCode = Keys.F2 And e.Control) _
        Or (e.KeyCode = Keys.F2 And e.Alt) _
         Or (e.KeyCode = Keys.Insert And (Not e.Shift)) Or (e.KeyCode = Keys.D And e.Control) Then
            GetNMaster(e.KeyCode, e, Me, Me.txtgenericname)
        End If
        If e.KeyCode = Keys.F2 And e.Shift Then
            ' Narration lookup for the "genericname" column.
            SK_GetNarration_PMS("ProductDetail", "genericname", Me.txtgenericname, Len(Me.txtgenericname.SelectedText), 0)
        End If
        Exit Sub
L0: Dim st As New StackTrace(Err.GetException, True)
        Dim str As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim strMsg As String = ""

        For Each Frame In st.GetFrames
            strMsg &= Frame.GetMethod.Name & vbNewLine
        Next
        Call createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
        Resume Next
    End Sub
    Private Sub txtgenericname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtgenericname.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If

        KeyF(e)
    End Sub
    Private Sub txtshelflife_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtshelflife.GotFocus
        On Error Resume Next

        txtshelflife.BackColor = Color.Lime
    End Sub
    Private Sub txtshelflife_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtshelflife.KeyDown
        ' Unlike the three boxes above, errors in this handler are skipped silently and never
        ' logged.
        On Error Resume Next


        Keyb(e)
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")
        If e.KeyCode = Keys.F2 And (Not e.Shift) _
        Or (e.KeyCode = Keys.F2 And e.Control) _
        Or (e.KeyCode = Keys.F2 And e.Alt) _
         Or (e.KeyCode = Keys.Insert And (Not e.Shift)) Or (e.KeyCode = Keys.D And e.Control) Then
            GetNMaster(e.KeyCode, e, Me, Me.txtshelflife)
        End If
        If e.KeyCode = Keys.F2 And e.Shift Then
            ' Narration lookup for the "shelflife" column.
            SK_GetNarration_PMS("ProductDetail", "shelflife", Me.txtshelflife, Len(Me.txtshelflife.SelectedText), 0)
        End If
    End Sub
    Private Sub txtshelflife_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtshelflife.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If

        KeyF(e)

    End Sub
    Private Sub txtshelflife_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtshelflife.LostFocus
        On Error Resume Next
        txtshelflife.BackColor = Color.White
    End Sub
    Private Sub txtwarning_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtwarning.GotFocus
        On Error Resume Next

        txtwarning.BackColor = Color.Lime
    End Sub
    Private Sub txtwarning_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtwarning.KeyDown
        On Error Resume Next

        Keyb(e)
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")


        If e.KeyCode = Keys.F2 And (Not e.Shift) _
        Or (e.KeyCode = Keys.F2 And e.Control) _
        Or (e.KeyCode = Keys.F2 And e.Alt) _
         Or (e.KeyCode = Keys.Insert And (Not e.Shift)) Or (e.KeyCode = Keys.D And e.Control) Then
            GetNMaster(e.KeyCode, e, Me, Me.txtwarning)
        End If
        If e.KeyCode = Keys.F2 And e.Shift Then
            ' Narration lookup for the "Dwarning" column.
            SK_GetNarration_PMS("ProductDetail", "Dwarning", Me.txtwarning, Len(Me.txtwarning.SelectedText), 0)
        End If

    End Sub
    Private Sub txtwarning_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtwarning.KeyPress
        On Error Resume Next


        If Asc(e.KeyChar) = 13 Then

            dg.Focus()
            dg.CurrentCell = dg.Item(1, 0)


        End If

        ' Case change runs after the Enter check, so Enter is handled first and letters are still
        ' uppercased.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If

    End Sub
    Private Sub txtwarning_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtwarning.LostFocus
        On Error Resume Next
        txtwarning.BackColor = Color.White
    End Sub
    Private Sub txtstorecond_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtstorecond.KeyDown
        On Error Resume Next

        Keyb(e)
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")

        If e.KeyCode = Keys.F2 And (Not e.Shift) _
        Or (e.KeyCode = Keys.F2 And e.Control) _
        Or (e.KeyCode = Keys.F2 And e.Alt) _
         Or (e.KeyCode = Keys.Insert And (Not e.Shift)) Or (e.KeyCode = Keys.D And e.Control) Then
            GetNMaster(e.KeyCode, e, Me, Me.txtstorecond)
        End If
        If e.KeyCode = Keys.F2 And e.Shift Then
            ' Narration lookup for the "storecond" column.
            SK_GetNarration_PMS("ProductDetail", "storecond", Me.txtstorecond, Len(Me.txtstorecond.SelectedText), 0)
        End If

    End Sub
    Private Sub txtstorecond_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtstorecond.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If
        KeyF(e)

    End Sub
    Private Sub txtstorecond_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtstorecond.GotFocus

        On Error Resume Next
        txtstorecond.BackColor = Color.Lime

    End Sub
    Private Sub txtstorecond_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtstorecond.LostFocus
        On Error Resume Next
        txtstorecond.BackColor = Color.White
    End Sub
    Private Sub Product_detail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R goes through the same handler as the reject button, so the close confirmation
        ' still appears.
        If e.Alt AndAlso e.KeyCode = Keys.R Then
            btnreject_Click(sender, System.EventArgs.Empty)
        End If

    End Sub
    Private Sub Product_detail_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        On Error Resume Next
        ' Builds the ten labelled lines on the empty grid before anything can be typed.
        LoadGried()

        ' Clears the selection left by adding rows, so no cell shows as selected when the form
        ' opens.
        dg.ClearSelection()

    End Sub
    Private Sub LoadGried()
        On Error Resume Next

        ' Each row is added before its cells are set, because dg.Item(column, row) needs that row
        ' to exist.
        dg.Rows.Add()

        dg.Item(1, 0).Value = " "
        dg.Item(0, 0).Value = "LINE 1"
        dg.Rows.Add()
        dg.Item(0, 1).Value = "LINE 2"
        dg.Item(1, 1).Value = " "
        dg.Rows.Add()
        dg.Item(0, 2).Value = "LINE 3"
        dg.Item(1, 2).Value = " "
        dg.Rows.Add()
        dg.Item(0, 3).Value = "LINE 4"
        dg.Item(1, 3).Value = " "
        dg.Rows.Add()
        dg.Item(0, 4).Value = "LINE 5"
        dg.Item(1, 4).Value = " "
        dg.Rows.Add()
        dg.Item(0, 5).Value = "LINE 6"
        dg.Item(1, 5).Value = " "
        dg.Rows.Add()
        dg.Item(0, 6).Value = "LINE 7"
        dg.Item(1, 6).Value = " "
        dg.Rows.Add()
        dg.Item(0, 7).Value = "LINE 8"
        dg.Item(1, 7).Value = " "
        dg.Rows.Add()
        dg.Item(0, 8).Value = "LINE 9"
        dg.Item(1, 8).Value = " "
        dg.Rows.Add()
        dg.Item(0, 9).Value = "LINE 10"
        dg.Item(1, 9).Value = " "

    End Sub
    Private Sub btnreject_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnreject.Click
        On Error Resume Next
        Dim ans As String = String.Empty
        ' The dialog's result is kept as text in ans and compared with vbYes; only Yes removes the
        ' entry and closes.
        ans = MsgBox("Close !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If ans = vbYes Then
            ' Deletes the row in table xxx whose No equals the product text and whose Name is
            ' "ProductName"; nothing is removed when no row matches.
            xxxClear(Me, txtproduct, "ProductName", G_Con)

            ' Turns off automatic validation so txtproduct's Validating handler, which cancels for
            ' a product that does not validate, cannot block the close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        ans = Nothing
    End Sub
    Private Sub btnaccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnaccept.Click
        On Error Resume Next
        ' The GoTo replaces the Resume Next above, so save errors reach L1, which reports them
        ' instead of skipping them.
        On Error GoTo L1
        Dim ans As String = String.Empty
        ' The group is checked before the product, so with both empty only the group message
        ' appears and focus goes to the group box.
        If txtproductgroup.Text.Trim = "" Then
            MsgBox("Please Select Product Group", MsgBoxStyle.Information, "Product Detail")
            txtproductgroup.Focus()
            Exit Sub
        ElseIf txtproduct.Text.Trim = "" Then
            MsgBox("Please Select Product Name", MsgBoxStyle.Information, "Product Detail")
            txtproduct.Focus()
            Exit Sub
        End If
        ans = "Accept !!!" & Chr(13) & "Are You Sure ?"

        If MsgBox(ans, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then

            Dim rs As New ADODB.Recordset
            Dim strselect As String = ""
            Dim rcount As Integer
            ' Val reads the leading number of txtpno: "12abc" gives 12 and an empty box gives 0,
            ' so a missing number looks up Pno1 = 0.
            strselect = "select * from ProductDetail where Pno1 = " & Val(txtpno.Text) & " "

            ' A static cursor gives a usable RecordCount in ADO, which the branches below depend
            ' on; a pessimistic lock is requested for the edit.
            rs.Open(strselect, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            rcount = rs.RecordCount
            ' With no matching row a new one is started; with matches, the fields below overwrite
            ' the current (first) row.
            If rcount = 0 Then
                rs.AddNew()
            End If


            If rcount = 0 Then
                ' Pno1 is written only on a new row, so an existing row keeps its key.
                rs.Fields.Item("Pno1").Value = Val(txtpno.Text)
            End If


            rs.Fields.Item("GenericName").Value = txtgenericname.Text

            rs.Fields.Item("MfgLicNo").Value = txtmfglicno.Text
            rs.Fields.Item("Validupto").Value = txtvalidupto.Text
            rs.Fields.Item("ShelfLife").Value = txtshelflife.Text
            rs.Fields.Item("StoreCond").Value = txtstorecond.Text
            rs.Fields.Item("DWarning").Value = txtwarning.Text
            rs.Fields.Item("Line1").Value = dg.Rows(0).Cells(1).Value
            rs.Fields.Item("Line2").Value = dg.Rows(1).Cells(1).Value
            rs.Fields.Item("Line3").Value = dg.Rows(2).Cells(1).Value
            rs.Fields.Item("Line4").Value = dg.Rows(3).Cells(1).Value
            rs.Fields.Item("Line5").Value = dg.Rows(4).Cells(1).Value
            rs.Fields.Item("Line6").Value = dg.Rows(5).Cells(1).Value
            rs.Fields.Item("Line7").Value = dg.Rows(6).Cells(1).Value
            rs.Fields.Item("Line8").Value = dg.Rows(7).Cells(1).Value
            rs.Fields.Item("Line9").Value = dg.Rows(8).Cells(1).Value
            rs.Fields.Item("Line10").Value = dg.Rows(9).Cells(1).Value
            ' A new row is committed with Update, and an existing one with UpdateBatch limited to
            ' the current record.
            If rcount = 0 Then
                rs.Update()
            Else
                rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If rcount = 0 Then rs.Update() Else rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            If rcount > 0 Then
                btnaccept.Text = "&Accept"
            Else
                btnaccept.Text = "&Accept"
            End If

            ' productClear also empties txtpno, and that change runs Readproduct for Pno1 0 before
            ' productClear finishes and empties the grid; the LoadGried call that follows is what
            ' leaves ten blank lines for the next entry.
            productClear()
            LoadGried()
            txtproductgroup.Focus()
            If Not rs Is Nothing Then
                rs.Close()
            End If
            rcount = Nothing
            rs = Nothing
        End If

        ' Runs on both paths, after a save and after the user answers No.
        dg.ClearSelection()
        Exit Sub
L1:
        Dim st As New StackTrace(Err.GetException, True)
        Dim str As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim strMsg As String = ""

        For Each Frame In st.GetFrames
            strMsg &= Frame.GetMethod.Name & vbNewLine
        Next
        Call createErrorLogDir()
        ' For lock messages the user chooses: Cancel leaves without saving, while Retry waits two
        ' seconds and Resume repeats the failing statement.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            Threading.Thread.Sleep(2000)
            Resume
        End If
        ' Other errors are logged, shown as a not-saved message, and end the handler without
        ' resuming.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
        MsgBox("Product detail was not saved." & Chr(13) & Err.Description, MsgBoxStyle.Critical, "Product Detail")
        Exit Sub
    End Sub
    Private Sub btnaccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnaccept.GotFocus
        On Error Resume Next
        btnaccept.BackColor = Color.Orange

    End Sub
    Private Sub btnaccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles btnaccept.KeyDown
        On Error Resume Next


        ' Escape on the accept button returns to the first field rather than closing.
        If e.KeyCode = Keys.Escape Then
            txtproductgroup.Focus()
        End If


    End Sub
    Private Sub btnaccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnaccept.LostFocus
        On Error Resume Next
        btnaccept.BackColor = Color.Lime

    End Sub
    Private Sub btnreject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnreject.GotFocus
        On Error Resume Next

        btnreject.BackColor = Color.Orange

    End Sub
    Private Sub btnreject_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnreject.LostFocus
        On Error Resume Next
        btnreject.BackColor = Color.Lime
    End Sub
    Private Sub txtproductgroup_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtproductgroup.GotFocus
        On Error Resume Next

        txtproductgroup.BackColor = Color.Lime

    End Sub
    Private Sub txtproductgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtproductgroup.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Escape Then

            ' Escape moves to the reject button only when both group and product are empty;
            ' otherwise it does nothing here.
            If txtproductgroup.Text.Trim = "" And txtproduct.Text.Trim = "" Then
                btnreject.Focus()

            End If
        End If

        ' Down arrow moves on as Tab does.
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")

    End Sub
    Private Sub txtproductgroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtproductgroup.KeyPress
        On Error Resume Next
        ' Only Enter (13) is acted on; other keys reach neither branch, so KeyF is called only for
        ' Enter on a group that validates.
        If Asc(e.KeyChar) = 13 Then
            ' VB's Or does not short-circuit, so SK_Strvalidate runs even when the box is empty;
            ' an empty or unvalidated group opens the list of every group name.
            If txtproductgroup.Text = "" Or Not SK_Strvalidate(Me.txtproductgroup, Me.txtgno, "gno", "groupname", "product", G_Con, "") Then

                Dim oStr As String = String.Empty
                ' A new selection form is assigned to Sk_FrmSelection before each list is shown.
                Sk_FrmSelection = New Sk_FrmSelectionJK
                oStr = "SELECT groupname FROM [Group]"

                Call Sk_Selectionwindow(Me.txtproductgroup, oStr, "LIST OF PRODUCT GROUP", G_Con, Me.txtproduct, Nothing, Nothing)
                ' After the list closes the choice is checked again, with the gno and groupname
                ' columns and txtgno passed.
                SK_Strvalidate(Me.txtproductgroup, Me.txtgno, "gno", "groupname", "group", G_Con, "")
                oStr = Nothing

            Else
                KeyF(e)
            End If
        End If
    End Sub
    Private Sub txtproductgroup_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtproductgroup.KeyUp
        On Error Resume Next
        ' F2 is handled on key release and always opens the group list, whatever the box holds.
        If e.KeyCode = Keys.F2 Then
            Dim oStr As String = String.Empty
            Sk_FrmSelection = New Sk_FrmSelectionJK
            oStr = "SELECT groupname FROM [Group]"
            Call Sk_Selectionwindow(Me.txtproductgroup, oStr, "LIST OF PRODUCT GROUP", G_Con, Me.txtproduct, Nothing, Nothing)
            SK_Strvalidate(Me.txtproductgroup, Me.txtgno, "gno", "groupname", "group", G_Con, "")
            oStr = Nothing
        End If
    End Sub
    Private Sub txtproduct_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtproduct.DoubleClick
        On Error Resume Next

        Dim oStr As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' The list shows only products whose groupname equals the group box; single quotes are
        ' doubled so a name such as O'NEIL becomes O''NEIL and stays one SQL string literal.
        oStr = "SELECT pname FROM [product] where groupname='" & Replace(txtproductgroup.Text, "'", "''") & "'"
        Call Sk_Selectionwindow(Me.txtproduct, oStr, "LIST OF PRODUCT", G_Con, Me.txtmfglicno, Nothing, Nothing)
        ' Validates the chosen name against the pno1 and Pname columns with txtpno passed; when
        ' txtpno changes, its TextChanged handler loads that product's details.
        SK_Strvalidate(Me.txtproduct, Me.txtpno, "pno1", "Pname", "product", G_Con, "")
        oStr = Nothing
    End Sub
    Private Sub txtproduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtproduct.KeyDown
        On Error Resume Next

        Keyb(e)
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")


        ' F2 in the product box opens the same filtered product list as a double click.
        If e.KeyCode = Keys.F2 Then
            Dim oStr As String = String.Empty
            Sk_FrmSelection = New Sk_FrmSelectionJK
            oStr = "SELECT pname FROM [product] where groupname='" & Replace(txtproductgroup.Text, "'", "''") & "'"
            Call Sk_Selectionwindow(Me.txtproduct, oStr, "LIST OF PRODUCT", G_Con, Me.txtmfglicno, Nothing, Nothing)
            SK_Strvalidate(Me.txtproduct, Me.txtpno, "pno1", "Pname", "product", G_Con, "")
            oStr = Nothing
        End If
    End Sub
    Private Sub Readproduct()
        ' Errors jump to L0, which logs them and, for errors other than lock messages, continues
        ' with the next statement.
        On Error GoTo L0

        Dim rs As New ADODB.Recordset

        Dim StrSql As String = ""

        StrSql = "Select * from Productdetail where Pno1= " & Val(txtpno.Text) & "" & "" & ""
        rs.Open(StrSql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        ' Each field below follows one rule: a DBNull value or one whose text is empty shows as an
        ' empty string, and any other value is shown as stored.
        If rs.RecordCount > 0 Then


            If Not IsDBNull(rs.Fields.Item("MfgLicNo").Value) Then
                If rs.Fields.Item("MfgLicNo").Value.ToString <> "" Then
                    txtmfglicno.Text = rs.Fields.Item("MfgLicNo").Value
                Else
                    txtmfglicno.Text = ""
                End If

            Else
                txtmfglicno.Text = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Validupto").Value) Then

                If rs.Fields.Item("Validupto").Value.ToString <> "" Then
                    txtvalidupto.Text = rs.Fields.Item("Validupto").Value
                Else
                    txtvalidupto.Text = ""
                End If

            Else
                txtvalidupto.Text = ""
            End If
            If Not IsDBNull(rs.Fields.Item("GenericName").Value) Then
                If rs.Fields.Item("GenericName").Value.ToString <> "" Then
                    txtgenericname.Text = rs.Fields.Item("GenericName").Value
                Else
                    txtgenericname.Text = ""
                End If

            Else
                txtgenericname.Text = ""
            End If

            If Not IsDBNull(rs.Fields.Item("ShelfLife").Value) Then
                If rs.Fields.Item("ShelfLife").Value.ToString <> "" Then
                    txtshelflife.Text = rs.Fields.Item("ShelfLife").Value
                Else
                    txtshelflife.Text = ""
                End If

            Else
                txtshelflife.Text = ""
            End If
            If Not IsDBNull(rs.Fields.Item("StoreCond").Value) Then
                If rs.Fields.Item("StoreCond").Value.ToString <> "" Then
                    txtstorecond.Text = rs.Fields.Item("StoreCond").Value
                Else
                    txtstorecond.Text = ""
                End If

            Else
                txtstorecond.Text = ""
            End If
            If Not IsDBNull(rs.Fields.Item("DWarning").Value) Then
                If rs.Fields.Item("DWarning").Value.ToString <> "" Then
                    txtwarning.Text = rs.Fields.Item("DWarning").Value
                Else
                    txtwarning.Text = ""
                End If

            Else
                txtwarning.Text = ""
            End If
            If Not IsDBNull(rs.Fields.Item("GenericName").Value) Then
                If rs.Fields.Item("GenericName").Value.ToString <> "" Then
                    txtgenericname.Text = rs.Fields.Item("GenericName").Value
                Else
                    txtgenericname.Text = ""
                End If

            Else
                txtgenericname.Text = ""
            End If
            ' The ten lines are written into column 1 of rows 0 to 9, so the grid must already
            ' hold ten rows; if a row is missing, the error goes to L0, is logged, and Resume Next
            ' moves on to the next statement.
            If Not IsDBNull(rs.Fields.Item("Line1").Value) Then
                If rs.Fields.Item("Line1").Value.ToString <> "" Then
                    dg.Rows(0).Cells(1).Value = rs.Fields.Item("Line1").Value
                Else
                    dg.Rows(0).Cells(1).Value = ""
                End If

            Else
                dg.Rows(0).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line2").Value) Then
                If rs.Fields.Item("Line2").Value.ToString <> "" Then
                    dg.Rows(1).Cells(1).Value = rs.Fields.Item("Line2").Value
                Else
                    dg.Rows(1).Cells(1).Value = ""
                End If

            Else
                dg.Rows(1).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line3").Value) Then
                If rs.Fields.Item("Line3").Value.ToString <> "" Then
                    dg.Rows(2).Cells(1).Value = rs.Fields.Item("Line3").Value
                Else
                    dg.Rows(2).Cells(1).Value = ""
                End If

            Else
                dg.Rows(2).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line4").Value) Then
                If rs.Fields.Item("Line4").Value.ToString <> "" Then
                    dg.Rows(3).Cells(1).Value = rs.Fields.Item("Line4").Value
                Else
                    dg.Rows(3).Cells(1).Value = ""
                End If

            Else
                dg.Rows(3).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line5").Value) Then
                If rs.Fields.Item("Line5").Value.ToString <> "" Then
                    dg.Rows(4).Cells(1).Value = rs.Fields.Item("Line5").Value
                Else
                    dg.Rows(4).Cells(1).Value = ""
                End If

            Else
                dg.Rows(4).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line6").Value) Then
                If rs.Fields.Item("Line6").Value.ToString <> "" Then
                    dg.Rows(5).Cells(1).Value = rs.Fields.Item("Line6").Value
                Else
                    dg.Rows(5).Cells(1).Value = ""
                End If

            Else
                dg.Rows(5).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line7").Value) Then
                If rs.Fields.Item("Line7").Value.ToString <> "" Then
                    dg.Rows(6).Cells(1).Value = rs.Fields.Item("Line7").Value
                Else
                    dg.Rows(6).Cells(1).Value = ""
                End If

            Else
                dg.Rows(6).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line8").Value) Then
                If rs.Fields.Item("Line8").Value.ToString <> "" Then
                    dg.Rows(7).Cells(1).Value = rs.Fields.Item("Line8").Value
                Else
                    dg.Rows(7).Cells(1).Value = ""
                End If

            Else
                dg.Rows(7).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line9").Value) Then
                If rs.Fields.Item("Line9").Value.ToString <> "" Then
                    dg.Rows(8).Cells(1).Value = rs.Fields.Item("Line9").Value
                Else
                    dg.Rows(8).Cells(1).Value = ""
                End If

            Else
                dg.Rows(8).Cells(1).Value = ""
            End If
            If Not IsDBNull(rs.Fields.Item("Line10").Value) Then
                If rs.Fields.Item("Line10").Value.ToString <> "" Then
                    dg.Rows(9).Cells(1).Value = rs.Fields.Item("Line10").Value
                Else
                    dg.Rows(9).Cells(1).Value = ""
                End If

            Else
                dg.Rows(9).Cells(1).Value = ""
            End If
            If rs.RecordCount > 0 Then
                btnaccept.Text = "&Accept"
            Else
                btnaccept.Text = "&Accept"
            End If
        Else
            ' No saved detail for this product: the detail boxes and grid are emptied and the ten
            ' blank lines rebuilt, while group, product, txtpno and txtgno stay, so accepting
            ' inserts a row under this number.
            productClearproductby()

            LoadGried()
        End If
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        StrSql = Nothing

        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException, True)
        Dim str As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim strMsg As String = ""

        For Each Frame In st.GetFrames
            strMsg &= Frame.GetMethod.Name & vbNewLine
        Next
        Call createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & "Operation" & "\" & "ErrorLog" & "\" & "ProductdetailSaveErr.txt", "  LN: -" & str & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & strMsg & vbNewLine, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Resets every field including txtgno and txtpno; clearing txtpno fires txtpno_TextChanged and
    ''' so runs Readproduct before the grid is emptied at the end.
    ''' </summary>
    Private Sub productClear()
        On Error Resume Next

        txtproductgroup.Text = ""
        txtproduct.Text = ""
        txtmfglicno.Text = ""
        txtvalidupto.Text = ""
        txtgenericname.Text = ""
        txtshelflife.Text = ""
        txtstorecond.Text = ""
        txtwarning.Text = ""
        txtpno.Text = ""
        txtgno.Text = ""
        btnaccept.Text = "&Accept"
        dg.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Clears only the detail fields and the grid; the selection boxes and txtpno are left, so this
    ''' does not change txtpno and start another Readproduct while one is running.
    ''' </summary>
    Private Sub productClearproductby()
        On Error Resume Next


        txtmfglicno.Text = ""
        txtvalidupto.Text = ""
        txtgenericname.Text = ""
        txtshelflife.Text = ""
        txtstorecond.Text = ""
        txtwarning.Text = ""
        dg.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Holds the text box the grid is currently editing with, so key handlers can be attached to
    ''' it.
    ''' </summary>
    Dim txtCell As TextBox
    Private Sub dg_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
    Handles dg.EditingControlShowing
        On Error Resume Next
        ' Only column 1, the editable text beside each label, gets the extra key handlers.
        If dg.CurrentCell.ColumnIndex = 1 Then
            txtCell = CType(e.Control, TextBox)
            ' The grid can hand back the same editing control for later cells, so each handler is
            ' removed before being added; without the removal every edit would add another
            ' subscription and the handlers would run several times per key.
            RemoveHandler txtCell.KeyPress, AddressOf txtEditCell_KeyPress
            AddHandler txtCell.KeyPress, AddressOf txtEditCell_KeyPress
            RemoveHandler txtCell.PreviewKeyDown, AddressOf txtCell_PreviewKeyDown
            AddHandler txtCell.PreviewKeyDown, AddressOf txtCell_PreviewKeyDown
        End If
    End Sub
    Private Sub txtCell_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)

        If e.KeyCode = Keys.Enter Then
            Dim r As Integer = dg.CurrentRow.Index
            Dim txt As String = String.Empty
            txt = dg.Rows(r).Cells(0).Value
            If txt.ToString.ToUpper = "LINE 10" Then
                dg.ClearSelection()
                btnaccept.Focus()

            End If

        End If

    End Sub
    Private Sub txtEditCell_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        Dim keyasc As Integer = Asc(e.KeyChar)
        ' Backspace (8) is let through unchanged; Escape (27) leaves the grid for Accept, with the
        ' selection cleared on the way.
        If keyasc = 8 Then

        ElseIf keyasc = 27 Then
            dg.Focus()
            dg.ClearSelection()

            btnaccept.Focus()
        End If
        ' Letters typed into a line are uppercased the same way as in the text boxes.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If
        keyasc = 0
    End Sub
    Private Sub dg_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles dg.GotFocus
        On Error Resume Next

        dg.BackColor = Color.Lime

    End Sub
    Private Sub txtproduct_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txtproduct.Validating
        On Error Resume Next

        ' Cancelling keeps focus in the product box until the name validates, which is why the
        ' reject handler turns off AutoValidate before closing.
        If Not SK_Strvalidate(Me.txtproduct, Me.txtpno, "pno1", "Pname", "product", G_Con, "") Then
            e.Cancel = True
        End If
    End Sub
    Private Sub txtproductgroup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtproductgroup.LostFocus
        On Error Resume Next
        txtproductgroup.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    End Sub
    Private Sub txtproduct_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtproduct.LostFocus
        On Error Resume Next


        txtproduct.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))

    End Sub
    Private Sub txtproduct_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtproduct.GotFocus
        On Error Resume Next

        txtproduct.BackColor = Color.Lime

    End Sub
    Private Sub txtmfglicno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtmfglicno.LostFocus
        On Error Resume Next
        txtmfglicno.BackColor = Color.White
    End Sub
    Private Sub txtvalidupto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtvalidupto.LostFocus
        txtvalidupto.BackColor = Color.White
    End Sub
    Private Sub txtgenericname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtgenericname.LostFocus
        On Error Resume Next
        txtgenericname.BackColor = Color.White
    End Sub
    Private Sub txtproductgroup_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtproductgroup.DoubleClick
        On Error Resume Next
        Dim oStr As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        oStr = "SELECT groupname FROM [Group]"
        Call Sk_Selectionwindow(Me.txtproductgroup, oStr, "LIST OF PRODUCT GROUP", G_Con, Me.txtproduct, Nothing, Nothing)
        SK_Strvalidate(Me.txtproductgroup, Me.txtgno, "gno", "groupname", "group", G_Con, "")
        oStr = Nothing
    End Sub
    ''' <summary>
    ''' Letters are uppercased first; Enter then always opens the product list for the chosen group,
    ''' and every other key goes to KeyF.
    ''' </summary>
    Private Sub txtproduct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtproduct.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CType(e.KeyChar.ToString.ToUpper, Char)
        End If
        If Asc(e.KeyChar) = 13 Then

            Dim oStr As String = String.Empty
            Sk_FrmSelection = New Sk_FrmSelectionJK
            oStr = "SELECT pname FROM [product] where groupname='" & Replace(txtproductgroup.Text, "'", "''") & "'"

            Call Sk_Selectionwindow(Me.txtproduct, oStr, "LIST OF PRODUCT", G_Con, Me.txtmfglicno, Nothing, Nothing)
            SK_Strvalidate(Me.txtproduct, Me.txtpno, "pno1", "Pname", "product", G_Con, "")
            oStr = Nothing
        Else
            KeyF(e)
        End If
    End Sub
    Private Sub txtpno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtpno.TextChanged

        On Error Resume Next
        ' Every change reloads the details, including changes made by SK_Strvalidate and by
        ' productClear.
        Call Readproduct()
    End Sub
    ''' <summary>
    ''' Closes the connection passed in if its State is 1, builds a Jet 4.0 string from File plus
    ''' ".mdb" into ADOStrcnn, and opens a new connection. The parameter is ByVal, so the caller's
    ''' variable still refers to the closed object and must be replaced with the return value.
    ''' </summary>
    Public Function asOpenDB(ByVal G_Con As ADODB.Connection) As ADODB.Connection
        On Error Resume Next

        If G_Con.State = 1 Then G_Con.Close()

        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ".mdb;Persist Security Info=False"
        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function

    ''' <summary>
    ''' Returns the connection it is given and does nothing else with it.
    ''' </summary>
    Function asCloseDB(ByVal G_Con) As ADODB.Connection
        On Error Resume Next
        Return G_Con
    End Function

    ''' <summary>
    ''' Finds rows in table xxx by the text of n_o against the No column and ST against Name,
    ''' doubling single quotes in both, and deletes the current (first) match when there is one;
    ''' with no match nothing changes.
    ''' </summary>
    Public Sub xxxClear(ByVal frm As Form, ByVal n_o As TextBox, ByVal ST As String, ByVal G_Con As ADODB.Connection)
        On Error Resume Next
        Dim strselect As String = ""
        Dim rcount As Integer

        Dim rs As New ADODB.Recordset

        strselect = "select * from xxx where [No]='" & Replace(n_o.Text, "'", "''") & "' and Name='" & Replace(ST, "'", "''") & "'"
        rs.Open(strselect, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        rcount = rs.RecordCount

        If rcount > 0 Then
            rs.Delete(ADODB.AffectEnum.adAffectCurrent)
        End If

        If Not rs Is Nothing Then
            rs.Close()
        End If
        strselect = Nothing
        rcount = 0
        rs = Nothing

    End Sub
    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles dg.KeyPress
        On Error Resume Next
        Dim value As Object
        Dim r As Integer = 0
        If Asc(e.KeyChar) = 13 Then
            value = dg.CurrentCell.Value
            If value = "LINE 10" Then
                btnaccept.Focus()
            End If

        End If
        value = Nothing
        r = 0


    End Sub
    Private Sub btnreject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles btnreject.KeyDown
        On Error Resume Next

        ' Escape on the reject button returns to the group box rather than closing.
        If e.KeyCode = Keys.Escape Then
            txtproductgroup.Focus()

        End If


    End Sub
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles Me.FormClosed
        ' Runs once the window has closed, whether through the reject handler or any other close.
        Dim oCMC As New jkMemoryCleaner
        oCMC.FlushMem()
    End Sub
End Class
