' Records a numbered daily consumption entry: Text1 holds the entry number, MaskEdBox1 a date, and
' the grid dg collects name and quantity rows picked with Combo1 and Text2, with their total shown
' in Text3. Loading and reloading run the module routines K_Clear, K_Increament and K_AddCombo in
' that order. Command1 saves through K_EditAdd and Command3 deletes through K_Delete, and both
' then rerun the load handler to reset the form. Closing calls K_DeleteReject, and most handlers
' suppress errors with On Error Resume Next. Option Compare Text makes string = and <>
' case-insensitive throughout this file.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Partial Friend Class kfrmdailyconsuption
    Inherits System.Windows.Forms.Form
    Public K_RejNo As Integer
    Dim D_CM As Boolean

    Private Sub Combo1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Enter
        On Error Resume Next
        Combo1.SelectAll()
        ' Opening the list as soon as the box gets focus lets the user pick with the arrow keys
        ' straight away.
        Combo1.DroppedDown = True
        Combo1.BackColor = Color.Lime
    End Sub

    Private Sub Combo1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier keys sit in the high word of KeyData, so integer division by &H10000 leaves
        ' 1 for Shift, 2 for Ctrl and 4 for Alt; Ctrl+A gives &H20041 \ &H10000 = 2. And binds
        ' tighter than Or, so the test below means Ctrl+A or a plain F9.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--Call for  Help
        If Shift = 2 And KeyCode = System.Windows.Forms.Keys.A Or Shift = 0 And KeyCode = System.Windows.Forms.Keys.F9 Then dg.Focus()
    End Sub

    Private Sub Combo1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter on an empty combo jumps to the save button, and Enter with a name typed hands the
        ' key to KeyF; other keys pass through unchanged.
        If KeyAscii = 13 And Trim(Combo1.Text) = "" Then
            Command1.Focus()
        ElseIf KeyAscii = 13 And Trim(Combo1.Text) <> "" Then
            Call KeyF(eventArgs)
        End If
        ' KeyAscii was read before KeyF ran, so this writes the original character back into
        ' KeyChar, and Handled is set only when that character was Chr(0).
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Combo1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Leave
        On Error Resume Next
        Combo1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Combo1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Combo1.Validating
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        ' Val returns 0 for empty or non-numeric text such as "abc", so any entry number that is
        ' not a positive number stops the save here.
        If Val(Text1.Text) <= 0 Then
            MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
            Combo1.Focus()
            Exit Sub
        End If
        Dim msg As String
        Dim X As MsgBoxResult
        Dim Style As Double
        Dim Prompt As String
        ' 36 is 4 (Yes/No buttons) plus 32 (question icon).
        Style = 36
        Prompt = LTrim(RTrim(Command1.Text))
        ' Mid from position 2 drops the first character of the trimmed caption, so a caption such
        ' as "&Save" shows as "Save".
        msg = Space(4) & Mid(Prompt, 2, Len(Prompt)) & " !!! " & Chr(13) & "Are You Sure ?"
        X = MsgBox(msg, Style)
        If X = MsgBoxResult.Yes Then
            ' Err is cleared first so that the check below sees only an error left by the save
            ' routine, because On Error Resume Next would otherwise let execution run on silently.
            Err.Clear()
            Call K_EditAdd_DailyConsuptiondmwater(Me)
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' Calling the Load handler directly reruns the clear, next-number and combo-fill
            ' sequence without reopening the form.
            Call kfrmdailyconsuption_Load(Me, New System.EventArgs())
            Combo1.Focus()
        End If
        Exit Sub
    End Sub

    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        Command1.BackColor = Color.Red
    End Sub

    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = Color.Lime
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Dim X As String
        ' X is a String, so the result is stored as text such as "6" and is converted back when it
        ' is compared with vbYes.
        X = MsgBox("   Close !!!" & Chr(13) & "Close this window ?", 4 + 32)
        If X = vbYes Then
            ' The reject routine runs here and runs again in FormClosed, which fires when Me.Close
            ' completes.
            Call K_DeleteReject_DailyConsuptiondmwater(Me)
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = Color.Red
    End Sub

    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = Color.Lime
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim msg As String
        msg = "Delete !!!" & Chr(13) & "Are You Sure ?"
        If MsgBox(msg, 4 + 32) = vbYes Then
            ' After the delete, the form is reset the same way as after a save, and focus goes to
            ' the quantity box.
            Call K_Delete_DailyConsuptiondmwater(Me)
            Call kfrmdailyconsuption_Load(Me, New System.EventArgs())
            Text2.Focus()
        End If
        Exit Sub
    End Sub

    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = Color.Red
    End Sub

    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = Color.Lime
    End Sub

    Private Sub kfrmdailyconsuption_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Clearing comes before the next number is assigned, so the new number is not overwritten
        ' by the clear.
        Call K_Clear_DailyConsuptiondmwater(Me)
        Call K_Increament_DailyConsuptiondmwater(Me)
        Call K_AddCombo_DailyConsuptiondmwater(Me)
    End Sub

    Private Sub kfrmdailyconsuption_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' This handler covers every way of closing the form, including the window's close box, and
        ' not only Command2.
        Call K_DeleteReject_DailyConsuptiondmwater(Me)
    End Sub

    Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
        On Error Resume Next
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = Color.Lime
    End Sub

    Private Sub MaskEdBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' KeyCode and Shift are computed but not used; all key handling is passed to the shared
        ' Keyb routine.
        Call Keyb(eventArgs)
    End Sub

    Private Sub MaskEdBox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub MaskEdBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Leave
        On Error Resume Next
        MaskEdBox1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub MaskEdBox1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
        On Error Resume Next
        ' Cancelling the Validating event keeps focus in the date box until Sk_MskDateValidate
        ' accepts the text.
        If Not Sk_MskDateValidate(MaskEdBox1, 1) Then
            eventArgs.Cancel = True
            MaskEdBox1.Focus()
        End If
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        ' Every change to Text1, whether typed or set in code, reloads the record for Val of the
        ' text; "12a" reads entry 12 and "" reads entry 0.
        Call K_Read_DailyConsuptiondmwater(Me, Val(Text1.Text))
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        ' A new connection is opened on every key press in Text1, not only on Escape, and it is
        ' closed at the end of the handler.
        Dim Ksr As New ADODB.Connection
        Dim this_user As String
        Ksr.Open(PmsConMfg)
        this_user = String.Empty
        ' The machine name stands in as the user. It is passed to the reservation check and also
        ' shown in the refusal message.
        this_user = My.Computer.Name
        If e.KeyCode = Keys.Escape Then
            ' Escape commits the typed number. If Sk_MultiIntNoCreatable refuses it, the user
            ' stays in Text1; otherwise SK_SavemultiIntSno records the number before the user
            ' moves on to Combo1.
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "", "DailyConsuptiondmwater", Ksr, this_user) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & this_user & " ???", MsgBoxStyle.Information)
                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "DailyConsuptiondmwater", Ksr) Then
                    ' CheckBox1 works as a one-shot flag: when it is ticked, the read routine runs
                    ' once and the box is cleared so that it does not run again on the next
                    ' Escape.
                    If CheckBox1.Checked Then
                        Call K_Read_DailyConsuptiondmwater(Me, Me)
                        CheckBox1.Checked = False
                    End If
                    Combo1.Focus()
                End If
            End If
        End If
        Ksr.Close()
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        Call KeyF(eventArgs)

    End Sub

    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        Text2.SelectAll()
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)

    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter with no name chosen, or with an empty quantity, only goes to KeyF; a row is added
        ' only when both fields hold text.
        If KeyAscii = 13 And Trim(Combo1.Text) = "" Then
            Call KeyF(eventArgs)
        ElseIf KeyAscii = 13 Then
            If Trim(Text2.Text) = "" Then
                Call KeyF(eventArgs)
                Exit Sub
            End If
            Dim I As Integer
            Dim N As Integer
            ' N starts at 0 and becomes 1 on the first row whose trimmed name matches the combo
            ' text, so each name can appear in the grid only once.
            For I = 0 To dg.Rows.Count - 1
                If Trim(dg.Item(0, I).Value.ToString.ToUpper) = Trim(Combo1.Text.ToUpper) Then
                    N = 1
                    Exit For
                End If
            Next
            If N = 1 Then
                MsgBox("Duplicate Washing Name Not Allowed ???", MsgBoxStyle.Information)
                Combo1.Focus()
                Exit Sub
            End If
            Dim TQ As Integer
            ' Column 0 gets the shown name, column 1 the quantity passed through Val (so "5kg" is
            ' stored as "5"), and column 2 the combo's SelectedValue, which the shown code never
            ' displays.
            dg.Rows.Add()
            dg.Rows(dg.RowCount - 1).Cells(0).Value = Combo1.Text
            dg.Rows(dg.RowCount - 1).Cells(1).Value = Val(Text2.Text).ToString
            dg.Rows(dg.RowCount - 1).Cells(2).Value = Combo1.SelectedValue
            ' The total is rebuilt from every row rather than added to. TQ is an Integer, so each
            ' running sum is rounded when it is stored: rows of 3 and 4 give 7.
            For I = 0 To dg.RowCount - 1
                TQ = TQ + Val(dg.Item(1, I).Value)
            Next
            Text3.Text = TQ
            Text2.Text = ""
            Combo1.Focus()
        End If
        ' Keys that are not Enter, and Enter after a row is added, reach KeyValidate; the early
        ' exits above skip it.
        Call KeyValidate(eventArgs)
        Exit Sub

    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Enter
        Text3.SelectAll()
    End Sub

    Private Sub Text3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)
    End Sub

    Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        Dim I As Integer
        Dim TQ As Integer
        Dim R As Integer
        Dim R1 As Integer
        R = dg.RowCount
        If dg.RowCount > 0 Then
            Combo1.Text = dg.CurrentRow.Cells(0).Value.ToString
            Call K_ComboIndexDailyConsuptiondmwater(Combo1)
            Text2.Text = dg.CurrentRow.Cells(1).Value.ToString
            dg.RowCount = 0
        Else
            Combo1.Text = dg.CurrentRow.Cells(0).Value.ToString
            Call K_ComboIndexDailyConsuptiondmwater(Combo1)
            Text2.Text = dg.CurrentRow.Cells(1).Value.ToString
            For I = R To dg.RowCount - 1
                dg.Item(I, 0).Value = dg.Item(I + 1, 0)
                dg.Item(I, 1).Value = dg.Item(I + 1, 1)
            Next
            For I = 0 To dg.RowCount - 1
                TQ = TQ + Val(dg.Item(I, 1))
            Next
            Text3.Text = TQ
        End If

    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.Shift = 2 And e.KeyCode = System.Windows.Forms.Keys.A Or e.Shift = 0 And e.KeyCode = System.Windows.Forms.Keys.F9) Then
            Combo1.Focus()
        End If
    End Sub

    Private Sub dg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        On Error Resume Next
        Dim pos As Integer = 0
        ' Double-clicking a row moves it back into Combo1 and Text2 for editing and removes it
        ' from the grid. Because the row is gone, pressing Enter in Text2 re-adds it without
        ' tripping the duplicate check.
        pos = dg.CurrentRow.Index
        If pos < 0 Then
            Exit Sub
        End If
        Combo1.Text = dg.Item(0, pos).Value
        Text2.Text = dg.Item(1, pos).Value
        ' The hidden Text5 is reduced by the quantity taken out. The Total Qty box is rebuilt
        ' from the rows left.
        Text5.Text = Val(Text5.Text) - Val(Text2.Text)
        ' The row is removed before the total is recomputed, so Text3 reflects only the rows that
        ' remain.
        dg.Rows.RemoveAt(pos)
        Dim TQ As Integer
        For I As Integer = 0 To dg.RowCount - 1
            TQ = TQ + Val(dg.Item(1, I).Value)
        Next
        Text3.Text = TQ
    End Sub

    Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim Ksr As New ADODB.Connection
        Dim sSQl1 As String
        Dim sFields As String
        Dim sWidths As String
        Dim sTypes As String

        Ksr.Open(PmsConMfg)
        ' Insert asks for a fresh number, and every other key, F2 included, goes first to
        ' JK_PrevMultiIntSno with its key code for stepping through earlier numbers.
        If e.KeyCode = Keys.Insert Then
            Call K_Increament_DailyConsuptiondmwater(Me)
        Else
            Call JK_PrevMultiIntSno(e.KeyCode, Text1, "sno", "", "[DailyConsuptiondmwater]", Ksr, DateTime.MinValue, "", 0)
        End If
        If e.KeyCode = Keys.F2 Then
            ' Captions, widths and types are comma lists in the same order as the two columns of
            ' the SELECT below, with one entry each.
            sFields = "ENTRY NO,DATE Of USE"
            sWidths = "1000,2000"
            sTypes = "1,1"
            sSQl1 = "SELECT DailyConsuptiondmwater.Sno, DailyConsuptiondmwater.dateofuse FROM DailyConsuptiondmwater Order By DailyConsuptiondmwater.Sno"
            ' The lookup lists every saved entry number with its date of use, ordered by number,
            ' and Text1 is passed as the box that receives the choice.
            Call Sk_MultiColSelectionWindow(Text1, sSQl1, Ksr, Text1, sFields, sWidths, sTypes, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, sSQl1, 0, Nothing, "", "", 0, "", 0)

        End If
        Ksr.Close()

    End Sub

    Private Sub Text1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.SizeChanged

    End Sub

    Private Sub kfrmdailyconsuption_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This forces a garbage collection while the form is closing, before FormClosed runs the
        ' reject routine.
        System.GC.Collect()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged

    End Sub

    Private Sub MaskEdBox1_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox1.MaskInputRejected

    End Sub

    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged

    End Sub


    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        ' A new instance of the wasting form is created on each click and handed, together with
        ' Combo1, to SK_MasterForm.
        Dim FrmObj As kfrmwasting = New kfrmwasting

        Call SK_MasterForm(Combo1, FrmObj, 0)

        Exit Sub

    End Sub

    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    Private Sub Text1_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.ModifiedChanged

    End Sub
End Class
