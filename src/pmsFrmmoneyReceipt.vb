' Money receipt entry over MoneyReceipt (Sno, Sdate, Receivedfrom, Amount, Remarks): number, date, from whom, amount and remarks.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class pmsFrmmoneyReceipt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the receipt under the number in Text1: a known number is changed, a new one inserted.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Val reads only the leading digits, so blank or non-numeric text gives 0 and is refused.
        ' Text such as "12abc" gives 12 and passes as receipt 12.
        If Val(Text1.Text) <= 0 Then
            MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If
        If Text2.Text.Trim = "" Then
            MsgBox("Please Enter Received From", MsgBoxStyle.Information)
            Text2.Focus()
            Exit Sub
        End If
        ' Zero and negative amounts are refused. As in AddReceiptValues, Val stops at the first
        ' character that is not part of a number.
        If Val(Text4.Text) <= 0 Then
            MsgBox("Please Enter Valid Amount", MsgBoxStyle.Information)
            Text4.Focus()
            Exit Sub
        End If
        ' This is a separate OleDb connection built from G_Con's connection string. It is opened
        ' and closed within this method.
        Dim cn As New OleDb.OleDbConnection(G_Con.ConnectionString)
        cn.Open()
        ' The update is tried first. OleDb binds ? marks by position, so the four values from
        ' AddReceiptValues must come before Sno, matching Sdate, Receivedfrom, Amount, Remarks and
        ' then Sno.
        Dim cmd As New OleDb.OleDbCommand("Update MoneyReceipt Set Sdate = ?, Receivedfrom = ?, Amount = ?, Remarks = ? Where Sno = ?", cn)
        AddReceiptValues(cmd)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        ' Zero affected rows means no receipt has this number. The same values are then inserted,
        ' and the insert lists Sno last so one parameter order serves both statements.
        If cmd.ExecuteNonQuery() = 0 Then
            ' A new command is built, so its parameter list starts empty and is filled again in
            ' the same order.
            cmd = New OleDb.OleDbCommand("Insert Into MoneyReceipt (Sdate, Receivedfrom, Amount, Remarks, Sno) Values (?, ?, ?, ?, ?)", cn)
            AddReceiptValues(cmd)
            cmd.Parameters.AddWithValue("?", Val(Text1.Text))
            cmd.ExecuteNonQuery()
        End If
        cn.Close()
        ' Setting the next number raises Text1_TextChanged. That releases and reserves the numbers
        ' and reads the new one, and an unknown number clears the boxes ready for the next
        ' receipt.
        Text1.Text = SK_NewMultiIntSNo("Sno", "MoneyReceipt", G_Con, "", "")
        Text2.Focus()
    End Sub

    ''' <summary>
    ''' The four shared values are added in statement order and callers add Sno after them. Only the
    ''' date part of the picker is kept, and the name is trimmed and upper-cased. The amount goes
    ''' through Val, so "1,250" is stored as 1 and "12.50" as 12.5.
    ''' </summary>
    Private Sub AddReceiptValues(ByVal cmd As OleDb.OleDbCommand)
        cmd.Parameters.AddWithValue("?", DTPicker1.Value.Date)
        cmd.Parameters.AddWithValue("?", UCase(Text2.Text.Trim))
        cmd.Parameters.AddWithValue("?", Val(Text4.Text))
        cmd.Parameters.AddWithValue("?", Text5.Text.Trim)
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' Any answer other than Yes leaves the receipt in place.
        If MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Dim cn As New OleDb.OleDbConnection(G_Con.ConnectionString)
        cn.Open()
        ' A number with no matching row deletes nothing, and no message is shown for that.
        Dim cmd As New OleDb.OleDbCommand("Delete From MoneyReceipt Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        cn.Close()
        ' The new number goes through Text1_TextChanged as after a save.
        Text1.Text = SK_NewMultiIntSNo("Sno", "MoneyReceipt", G_Con, "", "")
        ' This direct call rereads even when the new number equals the text already shown, because
        ' setting identical text raises no TextChanged.
        GetMoneyReceiptno()
        Text1.Focus()
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons. eventSender is an Object, so BackColor is resolved
    ''' late, which Option Strict Off allows.
    ''' </summary>
    Private Sub Command_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter, Command3.Enter, Command4.Enter
        eventSender.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave, Command3.Leave, Command4.Leave
        eventSender.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Command_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown, Command3.KeyDown, Command4.KeyDown
        ' Escape on any button returns to the number box.
        If eventArgs.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub pmsFrmmoneyReceipt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Filling Text1 raises Text1_TextChanged, so the form opens with a new number already
        ' reserved and the boxes set for it.
        Text1.Text = SK_NewMultiIntSNo("Sno", "MoneyReceipt", G_Con, "", "")
        ' Command4 is the close button. With validation off for it, it can take focus even while
        ' the current box would fail validation.
        Command4.CausesValidation = False
    End Sub

    Private Sub pmsFrmmoneyReceipt_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' Frees this workstation's hold on the number still on screen.
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Receivedfrom", "MoneyReceipt", G_Con)
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub

    ''' <summary>
    ''' Reads the receipt whose number is in Text1; an unknown number clears the boxes for a new one.
    ''' </summary>
    Private Sub GetMoneyReceiptno()
        Dim cn As New OleDb.OleDbConnection(G_Con.ConnectionString)
        Dim dt As New DataTable
        cn.Open()
        Dim da As New OleDb.OleDbDataAdapter("Select * From MoneyReceipt Where Sno = ?", cn)
        da.SelectCommand.Parameters.AddWithValue("?", Val(Text1.Text))
        da.Fill(dt)
        cn.Close()
        If dt.Rows.Count > 0 Then
            ' A Sdate that IsDate rejects, such as a null, leaves the picker at its current value.
            If IsDate(dt.Rows(0).Item("Sdate")) Then DTPicker1.Value = CDate(dt.Rows(0).Item("Sdate"))
            ' ToString turns a null field into an empty string, so null columns show as blank
            ' boxes.
            Text2.Text = dt.Rows(0).Item("Receivedfrom").ToString
            Text4.Text = dt.Rows(0).Item("Amount").ToString
            Text5.Text = dt.Rows(0).Item("Remarks").ToString
            ' The caption tells the user whether Command2 will change an existing receipt or add a
            ' new one.
            Command2.Text = "&Modify"
        Else
            ' An unknown number resets the date to today and empties the boxes.
            DTPicker1.Value = Today
            Text2.Text = ""
            Text4.Text = ""
            Text5.Text = ""
            Command2.Text = "&Accept"
        End If
    End Sub

    ''' <summary>
    ''' Every change of the number frees the previous reservation (Text3), reserves this one and
    ''' reads it, as the sibling masters do.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        ' The steps run in order: release, reserve, then read. Errors are skipped so typing is
        ' never interrupted.
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Receivedfrom", "MoneyReceipt", G_Con)
        SK_SavemultiIntSno(Text1, "Sno", "MoneyReceipt", G_Con)
        GetMoneyReceiptno()
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim Olduser As String = ""
        If e.KeyCode = Keys.Escape Then
            ' Olduser starts empty and is the name the message shows. When the number is held
            ' elsewhere, Escape stops here and focus stays in Text1.
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Receivedfrom", "MoneyReceipt", G_Con, Olduser) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Olduser & " ???", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' When a name is already present, whether read or typed, Escape goes to the save
            ' button; otherwise it goes to the close button.
            If Text2.Text.Trim <> "" Then Command2.Focus() Else Command4.Focus()
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(e)
        KeyValidate(e)
    End Sub

    ''' <summary>
    ''' PageUp/PageDown step through the receipts; F2 lists them and puts the picked number in Text1.
    ''' </summary>
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        ' This runs on every key release, not only for paging. An empty date column name and
        ' DateTime.MinValue are passed because receipts are not filtered by date here.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Receivedfrom", "MoneyReceipt", G_Con, DateTime.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            Dim SK_FSql As String = "Select Sno, Sdate, Receivedfrom, Amount From [MoneyReceipt] Order By Sno Desc"
            ' The headers, widths and order flags each list four entries, one per selected column,
            ' and must stay in step with the query. The list shows the newest receipts first.
            Sk_MultiColSelectionWindow(Text1, SK_FSql, G_Con, Text1, "NO,DATE,RECEIVED FROM,AMOUNT", "1000,1400,3000,1400", "1,1,1,7", 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SK_FSql, 0, Nothing, "", "", 0, "", 0)
        End If
    End Sub

    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub Text_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown, Text4.KeyDown, Text5.KeyDown
        Keyb(e)
    End Sub

    Private Sub Text_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DTPicker1.KeyPress, Text2.KeyPress, Text5.KeyPress
        KeyF(e)
    End Sub

    ''' <summary>
    ''' Text_Leave undoes the highlight. The whole text is selected so typing replaces it.
    ''' </summary>
    Private Sub Text_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter, Text2.Enter, Text4.Enter, Text5.Enter
        eventSender.SelectAll()
        eventSender.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave, Text2.Leave, Text4.Leave, Text5.Leave
        eventSender.BackColor = System.Drawing.Color.White
    End Sub
End Class
