Option Compare Text
Imports ADODB
''' <summary>
''' Entry form for finished product analysis records in FinProdAnalysis, keyed by Sno in Text1. Most
''' work goes to module routines that receive the whole form: Sk_PrepareFinProdAnalysisForm on load,
''' Sk_GetFinProdARno to load a number, Sk_AcceptFinProdARno and Sk_DeleteFinProdARno to save and
''' delete, and SK_FinProdAnalysisPreview to print. Unlike the other masters it keeps no connection
''' field; each handler that needs the database opens its own ADODB Connection on PmsConMfg and
''' closes it before returning.
''' </summary>
Friend Class Sk_FrmFinProdAnalysis

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Sk_DeleteFinProdARno(Me)
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Sk_AcceptFinProdARno(Me)
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        ' Close asks first. On Yes, AutoValidate is turned off so no box's Validating can cancel
        ' the close; Text1_Validating would otherwise set e.Cancel for a number reserved
        ' elsewhere.
        If MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Analysis Report(Finished)") = MsgBoxResult.Yes Then
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        ' Text1 is passed as text while Text15 goes through Val, so a non-numeric Text15 arrives
        ' as 0.
        SK_FinProdAnalysisPreview(Me, Text1.Text, 0, "", Val(Text15.Text), 0)
    End Sub

    Private Sub Command_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown, Command2.KeyDown, Command3.KeyDown, Command4.KeyDown
        ' Escape on any of the four buttons returns to the number box.
        If e.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.GotFocus, Command2.GotFocus, Command3.GotFocus, Command4.GotFocus
        CType(sender, Button).BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.LostFocus, Command2.LostFocus, Command3.LostFocus, Command4.LostFocus
        CType(sender, Button).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Sk_FrmFinProdAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Sk_PrepareFinProdAnalysisForm(Me)
        ' Loading the new number clears both dates, so they are set again for the new entry.
        MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        MaskEdBox2.Text = Format(Today, "dd/MM/yyyy")
        ' Clicking Close does not validate the box being left, so a number refused in Text1 cannot
        ' block the close prompt.
        Command3.CausesValidation = False
    End Sub

    Private Sub Sk_FrmFinProdAnalysis_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        RejectValidate(e, Check1)
    End Sub

    Private Sub Sk_FrmFinProdAnalysis_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' A connection is opened just for releasing the number on screen, since the form holds
        ' none between events.
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Sdate", "FinProdAnalysis", Con)
        Con.Close()
        Dim erd As New jkMemoryCleaner
        erd.FlushMem()
    End Sub

    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' As in the other masters, the old reservation in Text7 is released, the new number
        ' reserved and the record loaded, all on one connection.
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Sdate", "FinProdAnalysis", Con)
        SK_SavemultiIntSno(Text1, "Sno", "FinProdAnalysis", Con)
        Sk_GetFinProdARno(Me)
        Con.Close()
    End Sub

    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.GotFocus
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(e)
        ' Check3 goes along with the key; Text1_Validating reads it and, when it is checked, loads
        ' the number again and clears it.
        SK_SerialNoValidate(e, Check3)
    End Sub

    Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' This form passes the date in MaskEdBox1 and the Sdate field, unlike the other masters.
        ' When MaskEdBox1 does not hold a date, CDate raises and the whole call is skipped, while
        ' the F2 list below still works.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Refno", "FinProdAnalysis", Con, CDate(MaskEdBox1.Text), "Sdate", 0)
        If e.KeyCode = Keys.F2 Then
            ' Entries are listed by date first and then number; the five columns pair in order
            ' with the captions, widths and flags.
            Dim SqlStr As String = "Select Sno, Sdate, Refno, Arno, Result From FinProdAnalysis Order By Sdate, Sno"
            Sk_MultiColSelectionWindow(Text1, SqlStr, Con, Text1, "NO,DATE,I-SLIP NO,A.R. NO,RESULT", "1000,1200,1500,1500,3000", "1,1,1,1,1", 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SqlStr, 0, Nothing, "", "", 0, "", 0)
        End If
        Con.Close()
    End Sub

    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        ' CnLoginName starts as this machine's name and is passed to Sk_MultiIntNoCreatable; the
        ' message shows whatever it holds after the call.
        Dim CnLoginName As String = My.Computer.Name
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' Leaving the box is blocked when the number cannot be used here or SK_SavemultiIntSno
        ' returns False. Only when both pass and Check3 is set is the record read again.
        If Sk_MultiIntNoCreatable(Text1, "Sno", "Refno", "FinProdAnalysis", Con, CnLoginName) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & CnLoginName & " ???", MsgBoxStyle.Information)
            e.Cancel = True
        ElseIf SK_SavemultiIntSno(Text1, "Sno", "FinProdAnalysis", Con) = False Then
            e.Cancel = True
        ElseIf Check3.Checked = True Then
            Sk_GetFinProdARno(Me)
            ' Clearing Check3 stops the next validation from reloading unless the box is checked
            ' again.
            Check3.Checked = False
        End If
        Con.Close()
    End Sub

    ' The slip's product, batch and supply details follow the slip number, typed, picked or loaded.
    Private Sub Text3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text3.TextChanged
        On Error Resume Next
        SK_GetFinProdRefnodetail(Me)
    End Sub

    Private Sub Text3_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text3.GotFocus
        Text3.SelectAll()
        Text3.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text3_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text3.LostFocus
        ' Leaving sets the FromOle colour rather than white, the same colour Text11 uses.
        Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text3_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text3.DoubleClick
        Sk_ISlipList()
    End Sub

    Private Sub Text3_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text3.KeyDown
        Keyb(e)
        If e.KeyCode = Keys.F2 Then Sk_ISlipList()
    End Sub

    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text3.KeyPress
        ' Codes 97 to 122, the lower-case letters, are turned to upper case as typed, so slip
        ' numbers are entered in capitals.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        If Asc(e.KeyChar) = 13 Then
            ' Enter on a number no slip has opens the list; a known slip moves on.
            If Text3.Text.Trim = "" Or Label6.Text.Trim = "" Then
                ' Marking the key handled keeps Enter from being processed further before the list
                ' opens.
                e.Handled = True
                Sk_ISlipList()
            Else
                KeyF(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the finished slips not yet tested; the picked slip's number comes back into Text3.
    ''' </summary>
    Private Sub Sk_ISlipList()
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' The query comes from SK_ISlipFSource with FINISHED, and its seven columns pair with the
        ' seven captions, widths and flags.
        Dim SqlStr As String = SK_ISlipFSource("FINISHED")
        Sk_MultiColSelectionWindow(Text3, SqlStr, Con, Text4, "REF NO,REF DATE,PRODUCT NAME,BATCH NO,SAMPLE QTY,TEST REQUIRED,TYPE", "1500,1200,3000,2000,1500,3000,2000", "1,1,1,1,1,1,1", 2, 0, Nothing, "LIST OF FINISHED PRODUCT SLIPS")
        Con.Close()
    End Sub

    Private Sub MaskEdBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MaskEdBox1.GotFocus, MaskEdBox2.GotFocus
        ' Selecting all on entry lets a typed date replace the whole mask.
        CType(sender, MaskedTextBox).SelectAll()
    End Sub

    Private Sub Box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MaskEdBox1.KeyDown, MaskEdBox2.KeyDown, Text2.KeyDown, Text4.KeyDown, Text5.KeyDown
        Keyb(e)
    End Sub

    Private Sub Box_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MaskEdBox1.KeyPress, MaskEdBox2.KeyPress, Text2.KeyPress, Text4.KeyPress
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        KeyF(e)
    End Sub

    ' Enter on the result goes to the test grid.
    Private Sub Text5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text5.KeyPress
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        If Asc(e.KeyChar) = 13 Then
            ' KeyF is not called here, so Enter moves straight on without that shared handling.
            e.Handled = True
            dg.Focus()
        End If
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dg.KeyDown
        ' Escape leaves the test grid for Save.
        If e.KeyCode = Keys.Escape Then Command2.Focus()
    End Sub

    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        On Error Resume Next
        Sk_FillFinProdCompdetail(Me)
    End Sub

    Private Sub Text11_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text11.GotFocus
        Text11.SelectAll()
        Text11.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text11_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text11.LostFocus
        Text11.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text11_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text11.DoubleClick
        Sk_CompList()
    End Sub

    Private Sub Text11_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text11.KeyDown
        Keyb(e)
        If e.KeyCode = Keys.F2 Then Sk_CompList()
    End Sub

    Private Sub Text11_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text11.KeyPress
        On Error Resume Next
        ' Composition names are upper-cased as typed, in the same way as slip numbers.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        If Asc(e.KeyChar) = 13 Then
            ' A name the composition master does not hold opens the list.
            Dim Con As New Connection
            Con.Open(PmsConMfg)
            ' VB's Or evaluates both sides, so SK_Strvalidate runs even when Text11 is blank; a
            ' blank name or a False result sends Enter to the list.
            If Text11.Text.Trim = "" Or SK_Strvalidate(Text11, Text13, "Compno", "Compname", "[Comp]", Con) = False Then
                e.Handled = True
                ' The connection is closed in each branch before the next step, since Sk_CompList
                ' opens its own.
                Con.Close()
                Sk_CompList()
            Else
                Con.Close()
                KeyF(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the compositions; the picked name comes back into Text11 and its Compno into Text13.
    ''' </summary>
    Private Sub Sk_CompList()
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        Sk_MultiColSelectionWindow(Text11, "Select Compname, Compno From [Comp] Order By Compname", Con, Text9, "NAME OF DRUG,NO", "5000,1000", "1,1", 0, 0, Nothing, "LIST OF COMPOSITIONS")
        ' The check runs on the same open connection right after the window returns, before it is
        ' closed.
        SK_Strvalidate(Text11, Text13, "Compno", "Compname", "[Comp]", Con)
        Con.Close()
    End Sub

    Private Sub CompBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text9.KeyDown, Text8.KeyDown, Text10.KeyDown
        Keyb(e)
    End Sub

    Private Sub CompBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text9.KeyPress, Text8.KeyPress, Text10.KeyPress
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        KeyF(e)
    End Sub

    ' A composition row goes back to the entry boxes for change.
    Private Sub dg1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dg1.DoubleClick
        On Error Resume Next
        Sk_RemoveFinProdCompGridItem(Me)
    End Sub

    Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dg1.KeyDown
        On Error Resume Next
        ' Delete does the same as a double-click; Escape moves to Save, as it does from dg.
        If e.KeyCode = Keys.Delete Then Sk_RemoveFinProdCompGridItem(Me)
        If e.KeyCode = Keys.Escape Then Command2.Focus()
    End Sub
End Class
