Option Compare Text
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class JK_FrmProductlevel4JK
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds this machine's name, read from My.Computer.Name in the Load handler; it is passed to
    ''' Sk_MultiIntNoCreatable, shown in the reserved-number message, and set back to Nothing when
    ''' the form is closing.
    ''' </summary>
    Dim P_Cl As String
    ''' <summary>
    ''' Runs five checks in a fixed order and stops at the first failure with a message and focus on
    ''' the box at fault: number present, number non-zero, name present, SK_DplRecord not returning
    ''' True for this number and name, and a level-3 name present. Only when all pass does
    ''' rKSaveProdLavel4 write anything.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error GoTo HandlerErr
        If Txtno.Text.Trim = "" Then
            MsgBox("Please Enter Level4 No ???", MsgBoxStyle.Information)
            Txtno.Focus()
            Exit Sub
        End If
        ' Val reads leading digits and ignores the rest, so "0" and "abc" both give 0 and are
        ' rejected here, while "12abc" gives 12 and passes; the save uses Val of the same text, so
        ' that row would be stored under 12.
        If Val(Txtno.Text.Trim) = 0 Then
            MsgBox("Level4 No Cannot Be Zero ???", MsgBoxStyle.Information)
            Txtno.Focus()
            Exit Sub
        End If
        If txtSname.Text.Trim = "" Then
            MsgBox("Please Enter Level4 Name ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If
        ' The number goes in untrimmed and the name trimmed; a True result is treated as a clash
        ' and stops the save with focus on the name box.
        If SK_DplRecord("Sno", "Sname", "ProdLevel4", Txtno.Text, Trim(txtSname.Text), G_Con) = True Then
            MsgBox("Duplicate Level4 Name Not Allowed ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If
        ' Only the level-3 name is checked here; the saved Level3no comes from txtlevel3No, which
        ' txtlevel3_TextChanged sets to "0" when the name is cleared and SK_Strvalidate fills when
        ' a name resolves.
        If txtlevel3.Text.Trim = "" Then
            MsgBox("Please Select Level3 Name ???", MsgBoxStyle.Information)
            txtlevel3.Focus()
            Exit Sub
        End If
        rKSaveProdLavel4()
        Exit Sub
HandlerErr:
        ' LineNumber is just the last eight characters of the stack-trace text, and the loop
        ' overwrites FunctionName on each pass, so it ends up holding only the name of the last
        ' frame followed by a line break. Every handler in this form builds its log line the same
        ' way.
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        ' Lock errors ("currently locked", "Could not update") are retried. The error is logged,
        ' the thread sleeps 2000 ms, and Resume re-runs the statement that failed, with no limit
        ' on attempts. Any other error is logged, and Resume Next carries on with the statement
        ' after the one that failed. Every handler in this form follows the same pattern, but those
        ' of the save and the delete ask Retry or Cancel before each retry.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            ' WriteAllText with True appends, so the log grows across runs. The Operation\ErrorLog
            ' folder under the startup path has to exist for the write to succeed, and an error
            ' raised while a handler is active passes up to the caller rather than being handled
            ' here.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Focus cue shared by the three buttons: orange while a button has focus, lime once focus
    ''' leaves it.
    ''' </summary>
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Orange
    End Sub
    ''' <summary>
    ''' Escape on any of the three buttons sends the user back to the number box, where entry
    ''' starts.
    ''' </summary>
    Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Offers only products that have no LevelProducts row at all (ShowAll left at 0) and merges
    ''' the picks into the grid; the chosen numbers come back through Text13 as a comma-separated
    ''' list.
    ''' </summary>
    Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
        On Error Resume Next
        Call Sk_AddProductToLevelGrid(MSHFlexGrid1, Text13)
        Exit Sub
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Next
    End Sub
    ''' <summary>
    ''' One button serves both image actions, chosen by its own caption: BROWSE hands off to the
    ''' picture's double-click handler, which opens the file dialog, and REMOVE clears both picture
    ''' boxes. Under Option Compare Text a caption of "Browse" would match as well.
    ''' </summary>
    Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command17.Click
        On Error GoTo ErrHandler
        Dim BrowText As String = "BROWSE"
        Dim Remowe As String = "REMOVE"
        If Command17.Text = BrowText Then
            Call Picture1_DoubleClick(Picture1, New System.EventArgs())
        ElseIf Command17.Text = Remowe Then
            Picture1.BackgroundImageLayout = 0
            Picture1.BackgroundImage = Nothing
            Image3.Image = Nothing
            ' The old path is kept in txtRemoveimage before it is cleared; at the next save
            ' RkCreatFolderForPrdLevel4Image sees an empty path with this box set and deletes the
            ' stored file named in the database row.
            If txtPImagepath.Text.Trim <> "" Then
                txtRemoveimage.Text = txtPImagepath.Text
            End If
            ' Both images were set to Nothing just above, so these tests clear the path box and
            ' the caption goes back to BROWSE.
            If IsNothing(Picture1.BackgroundImage) Then
                txtPImagepath.Text = ""
            End If
            If IsNothing(Image3.Image) Then
                txtPImagepath.Text = ""
            End If
            If IsNothing(Picture1.BackgroundImage) Then
                Command17.Text = BrowText
            Else
                Command17.Text = Remowe
            End If
        End If
        BrowText = Nothing : Remowe = Nothing
        Exit Sub
ErrHandler:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Confirmation and all database work happen inside rKDeleteProdLavel4, which has its own
    ''' handler; this wrapper suppresses anything that still escapes it.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Call rKDeleteProdLavel4()
    End Sub
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Orange
    End Sub
    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub
    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' MsgBox returns a MsgBoxResult that is stored as its numeric text (Yes becomes "6") and
    ''' turned back into a number by CDbl for the comparison with vbYes. No is the default button,
    ''' so pressing Enter keeps the form open.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim dd As String
        dd = MsgBox("Close ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
        If CDbl(dd) = vbYes Then
            ' Turning off AutoValidate stops the Validating handlers, such as the number box's
            ' reservation check, from cancelling the focus change and holding the form open while
            ' it closes.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
            Exit Sub
        End If
        dd = Nothing
    End Sub
    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Orange
    End Sub
    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub
    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Alt+R or Alt+F3 runs the same confirm-and-close path as the Close button.
    ''' </summary>
    Private Sub JK_FrmProductLevel4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        If eventArgs.Alt And (eventArgs.KeyCode = System.Windows.Forms.Keys.R Or eventArgs.KeyCode = System.Windows.Forms.Keys.F3) Then
            Call Command3_Click(Command3, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Assigning a fresh number to Txtno raises txtNo_TextChanged at once, which reserves it and
    ''' runs rKGetProdLavel4 before the next line, so the grid clear that follows runs after that
    ''' load. P_Cl is filled only afterwards; the TextChanged path does not use it, while the
    ''' Validating and Escape checks do.
    ''' </summary>
    Private Sub JK_FrmProductLevel4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Txtno.Text = (SK_NewMultiIntSNo("Sno", "Prodlevel4", G_Con, "", ""))
        Call rKResizeProdLevelDetailGrid()
        Dim BrowText As String = "BROWSE"
        Dim Remowe As String = "REMOVE"
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = BrowText
        Else
            Command17.Text = Remowe
        End If
        P_Cl = My.Computer.Name.ToString
        BrowText = Nothing : Remowe = Nothing
        Exit Sub
ErrHandler:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Runs SK_CheckMultiIntSno, with Text11, for whatever number is left in the box when the form
    ''' closes, the same call the number box makes on each change.
    ''' </summary>
    Private Sub JK_FrmProductLevel4_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        SK_CheckMultiIntSno(Txtno, Text11, "Sno", "Sname", "Prodlevel4", G_Con)
    End Sub
    ''' <summary>
    ''' A click only re-syncs the image button's caption with whether Picture1 currently shows a
    ''' background image.
    ''' </summary>
    Private Sub Picture1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.Click
        On Error GoTo ErrHandler
        Dim BrowText As String = "BROWSE"
        Dim Remowe As String = "REMOVE"
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = BrowText
        Else
            Command17.Text = Remowe
        End If
        BrowText = Nothing : Remowe = Nothing
        Exit Sub
ErrHandler:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Acts by the image button's caption. Unlike Command17's REMOVE branch, this one neither
    ''' copies the old path to txtRemoveimage nor resets the caption, so a save after removing here
    ''' does not delete the stored file.
    ''' </summary>
    Private Sub Picture1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.DoubleClick
        On Error GoTo ErrHandler
        Dim BrowText As String = "BROWSE"
        Dim Remowe As String = "REMOVE"
        If Command17.Text = BrowText Then
            ' Browse puts the picked image into Picture1.Image and Image3, whereas a record loaded
            ' from disk shows its image as Picture1.BackgroundImage; the REMOVE branches clear
            ' BackgroundImage and Image3.
            Call rKIdProdL4Browse(Picture1)
        ElseIf Command17.Text = Remowe Then
            ' A layout value of 0 is ImageLayout.None, which draws the image unscaled from the
            ' top-left corner.
            Picture1.BackgroundImageLayout = 0
            Picture1.BackgroundImage = Nothing
            Image3.Image = Nothing
            If IsNothing(Picture1.BackgroundImage) Then
                txtPImagepath.Text = ""
            End If
            If IsNothing(Image3.Image) Then
                txtPImagepath.Text = ""
            End If
        End If
        BrowText = Nothing : Remowe = Nothing
        Exit Sub
ErrHandler:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' An empty level-3 name resets its number to "0", so a stale number is not left behind a blank
    ''' name.
    ''' </summary>
    Private Sub txtlevel3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel3.TextChanged
        On Error Resume Next
        If Trim(txtlevel3.Text) = "" Then txtlevel3No.Text = "0"
    End Sub
    ''' <summary>
    ''' Opens a freshly created selection window listing every ProdLevel3 name in name order, then
    ''' SK_Strvalidate looks the chosen name up again to set txtlevel3No.
    ''' </summary>
    Private Sub txtlevel3_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel3.DoubleClick
        On Error Resume Next
        Dim Str As String = ""
        Str = ("select Sname,Sno  from ProdLevel3 Order by Sname")
        Sk_FrmSelection = New Sk_FrmSelectionJK()
        Call Sk_Selectionwindow(txtlevel3, Str, "Lebel3 Name", G_Con, txtlevel4desc, Nothing, Nothing)
        Call SK_Strvalidate(txtlevel3, txtlevel3No, "Sno", "Sname", "ProdLevel3", G_Con, "")
        Str = Nothing
    End Sub
    Private Sub txtlevel3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel3.Enter
        On Error Resume Next
        txtlevel3.SelectAll()
        txtlevel3.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Typed lowercase letters become capitals, and Enter either opens the level-3 list or moves on
    ''' through KeyF when the box already holds a name that SK_Strvalidate accepts.
    ''' </summary>
    Private Sub txtlevel3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtlevel3.KeyPress
        On Error GoTo ErrHandler
        ' Codes 97 to 122 are ASCII a to z; UCase maps each to its capital, so 'b' (98) becomes
        ' 'B' (66). Other characters pass through untouched.
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = Chr(Asc(UCase(Chr(Asc(eventArgs.KeyChar)))))
        Dim Str As String = ""
        If Asc(eventArgs.KeyChar) = 13 Then
            ' Or does not short-circuit in VB, so SK_Strvalidate runs even when the box is empty;
            ' either an empty box or a failed lookup brings up the list.
            If txtlevel3.Text.Trim = "" Or SK_Strvalidate(txtlevel3, txtlevel3No, "Sno", "Sname", "ProdLevel3", G_Con, "") = False Then
                Str = "select Sname,Sno  from ProdLevel3 Order by Sname"
                Sk_FrmSelection = New Sk_FrmSelectionJK()
                Call Sk_Selectionwindow(txtlevel3, Str, "Lebel3 Name", G_Con, txtlevel4desc, Nothing, Nothing)
                Call SK_Strvalidate(txtlevel3, txtlevel3No, "Sno", "Sname", "ProdLevel3", G_Con, "")
            Else
                Call KeyF(eventArgs)
            End If
        End If
        Str = Nothing
        Exit Sub
ErrHandler:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    Private Sub txtlevel3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel3.Leave
        On Error Resume Next
        txtlevel3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    ''' <summary>
    ''' Cancelling keeps focus in the level-3 box until its name resolves through SK_Strvalidate;
    ''' the handler starts from the existing Cancel value, so it never clears a cancel set
    ''' elsewhere.
    ''' </summary>
    Private Sub txtlevel3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtlevel3.Validating
        On Error Resume Next
        Dim Cancel As Boolean = eventArgs.Cancel
        If SK_Strvalidate(txtlevel3, txtlevel3No, "Sno", "Sname", "ProdLevel3", G_Con, "") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtlevel4desc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel4desc.Enter
        On Error Resume Next
        txtlevel4desc.SelectAll()
        txtlevel4desc.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' KeyB sees every key first; Escape then jumps to Save if a name is present and to Close if
    ''' not, the same rule the name box uses.
    ''' </summary>
    Private Sub txtlevel4desc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtlevel4desc.KeyDown
        On Error Resume Next
        KeyB(eventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Trim(txtSname.Text) = "" Then
                Command3.Focus()
            Else
                Command1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves straight to the Save button; letters are capitalised as in the other text boxes.
    ''' </summary>
    Private Sub txtlevel4desc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtlevel4desc.KeyPress
        On Error Resume Next
        If Asc(eventArgs.KeyChar) = 13 Then Command1.Focus()
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = Chr(Asc(UCase(Chr(Asc(eventArgs.KeyChar)))))
    End Sub
    Private Sub txtlevel4desc_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel4desc.Leave
        On Error Resume Next
        txtlevel4desc.BackColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' Fires on every change, typed or assigned in code, and each time reserves the number and
    ''' reloads the whole form from the database. Typing "123" therefore loads records 1, 12 and 123
    ''' in turn, and the assignments in Load, after a save and after a delete rely on this handler
    ''' to refresh the form.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txtno.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Txtno, Text11, "Sno", "Sname", "ProdLevel4", G_Con)
        Call SK_SavemultiIntSno(Txtno, "Sno", "ProdLevel4", G_Con)
        Call rKGetProdLavel4()
    End Sub
    Private Sub txtNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txtno.Enter
        On Error Resume Next
        Txtno.SelectAll()
        Txtno.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Escape commits the number: it stops with a message if Sk_MultiIntNoCreatable refuses it for
    ''' this machine, otherwise reserves it, reloads once if check2 is set, and then moves focus to
    ''' Save when a name is loaded or to Close when none is.
    ''' </summary>
    Private Sub txtNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyDown
        On Error GoTo HandlerErr
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Sk_MultiIntNoCreatable(Txtno, "Sno", "Sname", "ProdLevel4", G_Con, P_Cl) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information)
                Txtno.Focus()
                Exit Sub
            End If
            If SK_SavemultiIntSno(Txtno, "Sno", "ProdLevel4", G_Con) = True Then
                ' check2 is passed to SK_SerialNoValidate on each keypress; once it is checked,
                ' committing the number reloads the record and clears the box again, so the reload
                ' happens once per change.
                If check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    Call rKGetProdLavel4()
                    check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
                    If Trim(txtSname.Text) = "" Then
                        Command3.Focus()
                    Else
                        Command1.Focus()
                    End If
                End If
            End If
        End If
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Three key filters run in order, each seeing the KeyChar as the one before left it.
    ''' </summary>
    Private Sub txtNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txtno.KeyPress
        On Error Resume Next
        KeyF(eventArgs)
        SK_SerialNoValidate(eventArgs, check2)
        KeyValidate(eventArgs)
    End Sub
    ''' <summary>
    ''' Every key-up goes to JK_PrevMultiIntSno with this form's table and columns; F2 additionally
    ''' opens a four-column list of all level-4 rows that returns into Txtno.
    ''' </summary>
    Private Sub Txtno_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyUp
        On Error GoTo ErrHandler
        Call JK_PrevMultiIntSno(eventArgs.KeyCode, Txtno, "Sno", "Sname", "ProdLevel4", G_Con, Nothing, "", 0)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F2 Then 'Selection
            Dim Str As String = ""
            Dim Colheading As String = "LEVEL4 NO,LEVEL4 NAME,LEVEL3 NAME,DESCRIPTION"
            ' One width per column, in twips as the grid control uses them, and one alignment code
            ' per column in the next string.
            Dim Colwidth As String = "1500,3000,3000,3000"
            Dim Colalign As String = "1,1,1,1"
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK()
            ' The inner join lists only level-4 rows whose Level3no matches a ProdLevel3 row, so a
            ' row saved with Level3no 0 does not appear in this list.
            Str = "SELECT ProdLevel4.Sno, ProdLevel4.Sname, ProdLevel3.Sname,ProdLevel4.leveldesc " & _
                           " FROM (ProdLevel4 INNER JOIN ProdLevel3 On ProdLevel4.Level3no = ProdLevel3.Sno) " & _
                           " order By ProdLevel4.Sname"
            Call Sk_MultiColSelectionWindow(Txtno, Str, G_Con, txtSname, Colheading, Colwidth, Colalign, 1, 0, Nothing, "LIST OF LEVEL4", 1, 1, "", 0, Nothing, "", "", 0, "", 0)
            Str = Nothing : Colheading = Nothing : Colwidth = Nothing : Colalign = Nothing
        End If
        Exit Sub
ErrHandler:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    Private Sub txtNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txtno.Leave
        On Error Resume Next
        Txtno.BackColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the number box. A refusal from Sk_MultiIntNoCreatable or a failed
    ''' reservation cancels the move and keeps focus in the box; on success a pending check2
    ''' triggers one reload.
    ''' </summary>
    Private Sub txtNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Txtno.Validating
        On Error Resume Next
        If Sk_MultiIntNoCreatable(Txtno, "Sno", "Sname", "Prodlevel4", G_Con, P_Cl) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information)
            eventArgs.Cancel = True
            Exit Sub
        End If
        If SK_SavemultiIntSno(Txtno, "Sno", "Prodlevel4", G_Con) = False Then
            eventArgs.Cancel = True
        ElseIf check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            Call rKGetProdLavel4()
            check2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Writes the form to the database in a fixed order: image file, ProdLevel4 row, user-log
    ''' entry, LevelProducts rows and product.level4no, then either prepares the next entry or keeps
    ''' the record for more edits. Each step reads the text boxes as the previous step left them, so
    ''' the order cannot change freely.
    ''' </summary>
    Sub rKSaveProdLavel4()
        On Error GoTo HandlerErr
        Dim intI As Integer
        Dim Dd As String
        Dim strSQL As String
        Dim lngNextId As Integer
        Dim RsTemp1, RsTemp2 As ADODB.Recordset
        Dim S As StackTrace
        Dim LineNumber As String
        Dim FunctionName As String
        ' The image step comes first because it replaces the source path in txtPImagepath with the
        ' stored file name, which is what the row's imgpath field receives below; with any other
        ' caption the box keeps whatever path it held.
        If Command1.Text = "&Accept" Or Command1.Text = "&Modify" Then
            Dim msgpath As String = ""
            Call RkCreatFolderForPrdLevel4Image(msgpath)
        End If
        lngNextId = 0
        RsTemp1 = New ADODB.Recordset
        RsTemp2 = New ADODB.Recordset
        ' The number enters the SQL through Val, so "12" and " 12 " both give Sno = (12).
        strSQL = "Select * From ProdLevel4 Where Sno = (" & Val(Txtno.Text) & ")"
        RsTemp1.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        ' A static cursor gives a true RecordCount: 0 means a new row is added, anything else
        ' means the first matching row is edited. The same count later picks the log action code,
        ' 1 for entry and 2 for edit.
        lngNextId = RsTemp1.RecordCount
        If lngNextId = 0 Then
            RsTemp1.AddNew()
        End If
        If lngNextId = 0 Then
            RsTemp1.Fields("Sno").Value = Val(Txtno.Text)
        End If
        ' The name is written only when present, so an edit cannot blank it; Sno is written only
        ' for a new row.
        If txtSname.Text.Trim <> "" Then
            RsTemp1.Fields("Sname").Value = txtSname.Text.Trim
        End If
        ' Val of txtlevel3No, which is "0" after the level-3 name was cleared and the looked-up
        ' number after a successful selection.
        RsTemp1.Fields("Level3no").Value = Val(txtlevel3No.Text)
        RsTemp1.Fields("leveldesc").Value = Trim(txtlevel4desc.Text)
        ' After the image step this holds just the stored file name, e.g. imgL4000012.jpg, or an
        ' empty string when the image was removed.
        RsTemp1.Fields("imgpath").Value = Trim(txtPImagepath.Text)
        If lngNextId = 0 Then
            RsTemp1.Update()
        Else
            RsTemp1.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If lngNextId = 0 Then
            RsTemp1.Update()
        Else
            RsTemp1.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If Not IsNothing(RsTemp1) Then
            RsTemp1.Close()
        End If
        ' IIf evaluates both branches, which costs nothing here since both are constants; the
        ' action code is 1 for a new row and 2 for an edit, beside 3 used by the delete.
        WriteUserlog_Thread(IIf(lngNextId = 0, "Product Level 4 Entry", "Product Level 4 Edit"), Txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(lngNextId = 0, 1, 2), 0)
        ' All link rows for this level are deleted and rebuilt from the grid, so at save time the
        ' grid alone decides the level's products. Opening a recordset on a DELETE runs the
        ' statement and leaves the recordset closed, which lets the loop open it again.
        strSQL = "Delete * From LevelProducts Where LevelProducts.Levelno = (" & Val(Txtno.Text) & ")"
        RsTemp1.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        ' Row 0 is the header, so rows 1 to Rows-1 are products; e.g. Rows = 4 inserts three link
        ' rows. A header-only grid (Rows = 1) skips the loop and leaves the level with no
        ' products. Column 4 holds each product's Pno1.
        For intI = 1 To MSHFlexGrid1.Rows - 1
            Dd = "Select * From LevelProducts Where LevelProducts.Levelno = (" & Val(Txtno.Text) & ")"
            ' A static pessimistic cursor over this level's links is opened only to get an
            ' updatable recordset for AddNew; one row is added and saved per grid row.
            RsTemp1.Open(Dd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            RsTemp1.AddNew()
            RsTemp1.Fields("Levelno").Value = Val(Txtno.Text)
            RsTemp1.Fields("Pno1").Value = Val(MSHFlexGrid1.TextMatrix(intI, 4))
            RsTemp1.Update()
            If Not IsNothing(RsTemp1) Then
                RsTemp1.Close()
            End If
            If Not IsNothing(RsTemp2) Then
                RsTemp2.Close()
            End If

            ' After each insert the product's level4no is recomputed from LevelProducts: a link to
            ' this level wins; otherwise the first link in levelno order is used; with no link at
            ' all it becomes 0.
            Dim rProd As New ADODB.Recordset
            Dim strProd As String = ""
            strProd = "select * from levelproducts where Pno1 in (" & Val(MSHFlexGrid1.TextMatrix(intI, 4)) & ") and levelno=" & Val(Txtno.Text) & " order by levelno"
            ' 3 and -1 are adOpenStatic and adLockUnspecified, the numeric forms of the enums used
            ' elsewhere.
            rProd.Open(strProd, G_Con, 3, -1)
            ' The row inserted just above normally matches, so this branch usually sets level4no
            ' to the current number, e.g. product 57 saved on level 12 gets level4no = 12.
            If rProd.RecordCount > 0 Then
                Dim UpdProd As String = ""
                Dim prodComp As String = ""
                ' The levelno value is concatenated unquoted into the UPDATE, so it goes in as a
                ' number.
                prodComp = rProd.Fields("levelno").Value
                UpdProd = "update product set level4no=" & prodComp & " where pno1=" & Val(MSHFlexGrid1.TextMatrix(intI, 4))
                G_Con.Execute(UpdProd)
            Else
                If Not IsNothing(rProd) Then
                    rProd.Close()
                End If
                strProd = "select * from levelproducts where Pno1 in (" & Val(MSHFlexGrid1.TextMatrix(intI, 4)) & ") order by levelno"
                rProd = New ADODB.Recordset
                rProd.Open(strProd, G_Con, 3, -1)
                If rProd.RecordCount > 0 Then
                    Dim cntrL As Integer = 0
                    ' cntrL starts at 0 and becomes 1 after one pass, so the body runs exactly
                    ' once, taking the first row in levelno order.
                    While cntrL <= 0
                        Dim UpdProd As String = ""
                        Dim prodComp As String = ""
                        prodComp = rProd.Fields("levelno").Value
                        UpdProd = "update product set level4no=" & prodComp & " where pno1=" & Val(MSHFlexGrid1.TextMatrix(intI, 4))
                        G_Con.Execute(UpdProd)
                        cntrL = cntrL + 1
                    End While

                Else
                    Dim UpdProd As String = ""
                    ' No link to any level remains, so the product is detached by setting level4no
                    ' to 0.
                    UpdProd = "update product set level4no=0 where pno1=" & Val(MSHFlexGrid1.TextMatrix(intI, 4))
                    G_Con.Execute(UpdProd)
                End If
            End If

            If Not IsNothing(rProd) Then
                rProd.Close()
            End If
        Next
        ' After a new entry the next free number is proposed; assigning it triggers
        ' txtNo_TextChanged, which reserves and loads it, and the cursor moves to the name box.
        ' After an edit the number is passed with the table name to dmDelModifiedCodeFrom_XMLList
        ' and focus returns to the number box.
        If Command1.Text = "&Accept" Then
            Dd = MsgBox(Replace(Command1.Text, "&", "", 1, -1, CompareMethod.Text) & " ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If CDbl(Dd) = vbYes Then
            End If
            Txtno.Text = (SK_NewMultiIntSNo("Sno", "Prodlevel4", G_Con, "", ""))
            txtSname.Focus()
        ElseIf Command1.Text = "&Modify" Then
            Dd = MsgBox(Replace(Command1.Text, "&", "", 1, -1, CompareMethod.Text) & " ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If CDbl(Dd) = vbYes Then
            End If
            Dim objAutoImprtFile As New PMS_IEAUTO4.ClsAutoImportFile
            objAutoImprtFile.dmDelModifiedCodeFrom_XMLList(Txtno.Text, "Prodlevel4")
            objAutoImprtFile = Nothing
            Txtno.Focus()
        End If
        intI = Nothing : Dd = Nothing : strSQL = Nothing : lngNextId = Nothing : RsTemp1 = Nothing
        Exit Sub
HandlerErr:
        S = New StackTrace(Err.GetException, True)
        LineNumber = Microsoft.VisualBasic.Right(S.ToString, 8)
        FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            ' Choosing Cancel leaves the method at once, so the steps after the failing statement,
            ' such as the link rows and product updates, do not run.
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    Sub rKSaveProdLavel4_G14042023()
        On Error GoTo HandlerErr
        Dim intI As Integer
        Dim Dd As String
        Dim strSQL As String
        Dim lngNextId As Integer
        Dim RsTemp1, RsTemp2 As ADODB.Recordset
        Dim S As StackTrace
        Dim LineNumber As String
        Dim FunctionName As String
        If Command1.Text = "&Accept" Or Command1.Text = "&Modify" Then
            Dim msgpath As String = ""
            Call RkCreatFolderForPrdLevel4Image(msgpath)
        End If
        lngNextId = 0
        RsTemp1 = New ADODB.Recordset
        RsTemp2 = New ADODB.Recordset
        strSQL = "Select * From ProdLevel4 Where Sno = (" & Val(Txtno.Text) & ")"
        RsTemp1.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        lngNextId = RsTemp1.RecordCount
        If lngNextId = 0 Then
            RsTemp1.AddNew()
        End If
        If lngNextId = 0 Then
            RsTemp1.Fields("Sno").Value = Val(Txtno.Text)
        End If
        If txtSname.Text.Trim <> "" Then
            RsTemp1.Fields("Sname").Value = txtSname.Text.Trim
        End If
        RsTemp1.Fields("Level3no").Value = Val(txtlevel3No.Text)
        RsTemp1.Fields("leveldesc").Value = Trim(txtlevel4desc.Text)
        RsTemp1.Fields("imgpath").Value = Trim(txtPImagepath.Text)
        If lngNextId = 0 Then
            RsTemp1.Update()
        Else
            RsTemp1.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If lngNextId = 0 Then
            RsTemp1.Update()
        Else
            RsTemp1.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If Not IsNothing(RsTemp1) Then
            RsTemp1.Close()
        End If

        strSQL = "Delete * From LevelProducts Where LevelProducts.Levelno = (" & Val(Txtno.Text) & ")"
        RsTemp1.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        strSQL = "update product set Level4no=0 where Level4no in (" & Val(Txtno.Text) & ")"
        RsTemp2.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        For intI = 1 To MSHFlexGrid1.Rows - 1
            Dd = "Select * From LevelProducts Where LevelProducts.Levelno = (" & Val(Txtno.Text) & ")"
            RsTemp1.Open(Dd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            strSQL = "update product set Level4no=" & Val(Txtno.Text) & " where pno1 in (" & Val(MSHFlexGrid1.TextMatrix(intI, 4)) & ")"
            RsTemp2.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
            RsTemp1.AddNew()
            RsTemp1.Fields("Levelno").Value = Val(Txtno.Text)
            RsTemp1.Fields("Pno1").Value = Val(MSHFlexGrid1.TextMatrix(intI, 4))
            RsTemp1.Update()
            If Not IsNothing(RsTemp1) Then
                RsTemp1.Close()
            End If
            If Not IsNothing(RsTemp2) Then
                RsTemp2.Close()
            End If
        Next
        If Command1.Text = "&Accept" Then
            Dd = MsgBox(Replace(Command1.Text, "&", "", 1, -1, CompareMethod.Text) & " ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If CDbl(Dd) = vbYes Then
            End If
            Txtno.Text = (SK_NewMultiIntSNo("Sno", "Prodlevel4", G_Con, "", ""))
            txtSname.Focus()
        ElseIf Command1.Text = "&Modify" Then
            Dd = MsgBox(Replace(Command1.Text, "&", "", 1, -1, CompareMethod.Text) & " ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If CDbl(Dd) = vbYes Then
            End If
            Dim objAutoImprtFile As New PMS_IEAUTO4.ClsAutoImportFile
            objAutoImprtFile.dmDelModifiedCodeFrom_XMLList(Txtno.Text, "Prodlevel4")
            objAutoImprtFile = Nothing
            Txtno.Focus()
        End If
        intI = Nothing : Dd = Nothing : strSQL = Nothing : lngNextId = Nothing : RsTemp1 = Nothing
        Exit Sub
HandlerErr:
        S = New StackTrace(Err.GetException, True)
        LineNumber = Microsoft.VisualBasic.Right(S.ToString, 8)
        FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Clears the image state and the form's boxes, then reloads them from the row whose Sno
    ''' matches the number box. Because of the join with ProdLevel3, a row whose Level3no matches no
    ''' ProdLevel3 row returns nothing, so the form treats that number as new and shows &amp;Accept;
    ''' the save still finds and edits the existing row, since it looks up by Sno alone.
    ''' </summary>
    Sub rKGetProdLavel4()
        On Error GoTo HandlerErr
        Dim intI As Integer
        Dim strSQL As String = ""
        ' The pictures are cleared before the lookup so a number with no image, or no row, never
        ' shows the previous record's picture.
        txtPImagepath.Text = "" '17/01/2023
        Picture1.BackgroundImageLayout = 0
        Picture1.BackgroundImage = Nothing
        Image3.Image = Nothing '17/01/2023
        Picture1.BackgroundImageLayout = 0
        Picture1.BackgroundImage = Nothing
        Dim BrowText As String = "BROWSE"
        Dim Remowe As String = "REMOVE"
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = BrowText
        Else
            Command17.Text = Remowe
        End If
        ' The grid is emptied to its header before reloading, so a level with no linked products
        ' shows no rows.
        Call rKResizeProdLevelDetailGrid()
        ' txtlevel3 and txtlevel3No are not cleared here; when no row is found they keep their
        ' previous values.
        txtSname.Text = "" : txtlevel4desc.Text = "" : txtPImagepath.Text = ""
        txtRemoveimage.Text = ""
        Dim RsTemp As New ADODB.Recordset
        ' Aliases give each column a distinct name, since both tables have an Sname; the field
        ' reads below use these aliases.
        strSQL = "Select ProdLevel4.Level3no As Level3no,ProdLevel4.Sname As Level4Name,ProdLevel4.leveldesc as leveldesc,  ProdLevel4.imgpath as imgpath,ProdLevel3.Sname As Level3name " & _
                          " From (ProdLevel4 INNER JOIN ProdLevel3 On ProdLevel4.Level3No = ProdLevel3.Sno) " & _
                          " Where ProdLevel4.Sno = (" & Val(Txtno.Text) & ")"
        RsTemp.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        intI = RsTemp.RecordCount
        If intI > 0 Then
            ' Each field is tested for DBNull before use so that a null never reaches a text box;
            ' nulls become empty text, or 0 for the level-3 number.
            If Not IsDBNull(RsTemp.Fields("Level4Name").Value) Then
                txtSname.Text = RsTemp.Fields("Level4Name").Value
            Else
                txtSname.Text = ""
            End If
            If Not IsDBNull(RsTemp.Fields("Level3no").Value) Then
                txtlevel3No.Text = Val(RsTemp.Fields("Level3no").Value)
            Else
                txtlevel3No.Text = 0
            End If
            If Not IsDBNull(RsTemp.Fields("Level3Name").Value) Then
                txtlevel3.Text = RsTemp.Fields("Level3Name").Value
            Else
                txtlevel3.Text = ""
            End If
            If Not IsDBNull(RsTemp.Fields("leveldesc").Value) Then
                txtlevel4desc.Text = (RsTemp.Fields("leveldesc").Value)
            Else
                txtlevel4desc.Text = ""
            End If
            If Not IsDBNull(RsTemp.Fields("imgpath").Value) Then
                txtPImagepath.Text = (RsTemp.Fields("imgpath").Value)
                ' rKReadProductLevel4Image queries the row again and loads the file from
                ' WArea\ProductPhotograph, so the number box must still hold this record's number.
                Call rKReadProductLevel4Image()
            Else
                txtPImagepath.Text = ""
            End If
            Call rkGetLevel4ProductsDetail(MSHFlexGrid1, Val(Txtno.Text), Command1)
            ' The caption set here is the record-state flag read later by the save, the grid's
            ' Delete key and the image-folder step.
            Command1.Text = "&Modify"
        Else
            Command1.Text = "&Accept"
        End If
        If Not IsNothing(RsTemp) Then
            RsTemp.Close()
        End If
        intI = Nothing : Remowe = Nothing : BrowText = Nothing : strSQL = Nothing : RsTemp = Nothing
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Binds the grid to the products linked to a level, in product-name order. The inner join with
    ''' product drops link rows whose product no longer exists, and the left join with party keeps
    ''' products whose company has no match, leaving COMPANY blank. The select-list order puts pno1
    ''' in column 4, which the save and the add-product picker read, so this order must stay in step
    ''' with theirs.
    ''' </summary>
    Function rkGetLevel4ProductsDetail(ByRef P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef P_Levelno As Object, ByRef P_Cmd As System.Windows.Forms.Button)
        On Error GoTo HandlerErr
        Dim strSQL As String
        Dim RsTemp As New ADODB.Recordset
        strSQL = "SELECT product.pname, party.pname, product.groupname, product.pno, product.pno1 FROM (LevelProducts INNER JOIN product ON LevelProducts.Pno1 = product.pno1) " & _
                       "LEFT JOIN party ON product.company = party.pcode Where LevelProducts.Levelno = (" & Val(P_Levelno) & ") Order By Product.Pname"
        RsTemp.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)

        ' With no rows the grid is left as it was, which after rKResizeProdLevelDetailGrid is the
        ' header only.
        If Not RsTemp.EOF Then
            P_Tgt.Rows = 2
            P_Tgt.Cols = 5
            P_Tgt.FixedRows = 1
            P_Tgt.FixedCols = 0
            P_Tgt.Recordset = RsTemp
            ' Headings and widths are written after binding so they replace whatever the binding
            ' put in row 0.
            P_Tgt.TextMatrix(0, 0) = "PRODUCT NAME" : P_Tgt.ColWidth(0) = 3500
            P_Tgt.ColAlignment(0) = 1 : P_Tgt.ColAlignmentFixed(0) = 1
            P_Tgt.TextMatrix(0, 1) = "COMPANY" : P_Tgt.ColWidth(1) = 3000
            P_Tgt.ColAlignment(1) = 1 : P_Tgt.ColAlignmentFixed(1) = 1
            P_Tgt.TextMatrix(0, 2) = "GROUP" : P_Tgt.ColWidth(2) = 2000
            P_Tgt.ColAlignment(2) = 1 : P_Tgt.ColAlignmentFixed(2) = 1
            P_Tgt.TextMatrix(0, 3) = "CODE" : P_Tgt.ColWidth(3) = 1500
            P_Tgt.ColAlignment(3) = 1 : P_Tgt.ColAlignmentFixed(3) = 1
            P_Tgt.TextMatrix(0, 4) = "NO" : P_Tgt.ColWidth(4) = 1000
            P_Tgt.ColAlignment(4) = 1 : P_Tgt.ColAlignmentFixed(4) = 1
        End If
        If Not IsNothing(RsTemp) Then
            RsTemp.Close()
        End If
        strSQL = Nothing
        Exit Function
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Function
    ''' <summary>
    ''' Asks for confirmation, then removes the level in this order: product level4no links,
    ''' LevelProducts rows, the grid, the image file and finally the ProdLevel4 row. The image goes
    ''' before the row because RkDeleteProductlevel4Img reads the file name from that row.
    ''' </summary>
    Sub rKDeleteProdLavel4()
        On Error GoTo HandlerErr
        Dim intI, lInt As Integer
        Dim Dd As String
        Dim strSQL As String
        Dim RsTemp As New ADODB.Recordset
        Dd = MsgBox("Delete ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If CDbl(Dd) = vbYes Then
            Dim objAutoImprtFile As New PMS_IEAUTO4.ClsAutoImportFile
            ' The external list is told about the removal before any database change is made.
            objAutoImprtFile.dmDelModifiedCodeFrom_XMLList(Txtno.Text, "Prodlevel4")
            objAutoImprtFile = Nothing
            ' Every product pointing at this level is reset to level4no 0 before the link rows are
            ' removed.
            strSQL = "update product set Level4no=0 where Level4no in (" & Val(Txtno.Text) & ")"
            RsTemp.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
            RsTemp.Close()
            strSQL = "Delete * From LevelProducts Where LevelProducts.Levelno = (" & Val(Txtno.Text) & ")"
            RsTemp.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
            Call rKResizeProdLevelDetailGrid()
            Call RkDeleteProductlevel4Img()
            strSQL = "Select * From ProdLevel4 Where Sno = (" & Val(Txtno.Text) & ")"
            RsTemp.Open(strSQL, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            ' The static cursor makes RecordCount reliable; when no row exists nothing is deleted
            ' and no log entry is written. Action code 3 marks a delete in the user log.
            lInt = RsTemp.RecordCount
            If lInt > 0 Then
                RsTemp.Delete(ADODB.AffectEnum.adAffectCurrent)
                WriteUserlog_Thread("Product Level 4 Delete", Txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)

            End If
            If Not IsNothing(RsTemp) Then
                RsTemp.Close()
            End If
            ' The number is cleared and then put back so txtNo_TextChanged fires even though the
            ' final text is the same: "12" becomes "" and then "12", and the second change reloads
            ' the now-empty number with the caption &Accept. CInt raises on non-numeric text,
            ' which the handler logs before carrying on.
            intI = CInt(Txtno.Text) : Txtno.Text = "" : Txtno.Text = intI : Txtno.Focus()
        End If
        intI = Nothing : lInt = Nothing : Dd = Nothing : strSQL = Nothing : RsTemp = Nothing
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    Private Sub txtSname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSname.Enter
        On Error Resume Next
        txtSname.SelectAll()
        txtSname.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Escape moves to Save when a name is present and to Close when it is empty; KeyB is then
    ''' given the key.
    ''' </summary>
    Private Sub txtSname_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSname.KeyDown
        On Error Resume Next
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Trim(txtSname.Text) = "" Then
                Command3.Focus()
            Else
                Command1.Focus()
            End If
        End If
        Keyb(eventArgs)
    End Sub
    ''' <summary>
    ''' KeyF sees the key first, then lowercase ASCII letters are capitalised.
    ''' </summary>
    Private Sub txtSname_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSname.KeyPress
        On Error Resume Next
        KeyF(eventArgs)
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = Chr(Asc(UCase(Chr(Asc(eventArgs.KeyChar)))))
    End Sub
    Private Sub txtSname_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSname.Leave
        On Error Resume Next
        txtSname.BackColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' Shows the file dialog in WArea limited to common picture types and, on OK, puts the image
    ''' into the given picture box and Image3 and the full file path into txtPImagepath; the file is
    ''' copied into the image folder only at save time.
    ''' </summary>
    Sub rKIdProdL4Browse(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        On Error GoTo HandlerErr
        Dim m As String
        Dim BrowText As String
        Dim Remowe As String
        With cd1Open
            .InitialDirectory = WArea
            .Filter = "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg" '18/01/2023
            ' Any result other than OK empties FileName, so a cancelled dialog changes nothing and
            ' a name from an earlier pick is not reused.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then .FileName = ""
            If cd1Open.FileName <> "" Then
                ' The chosen path is kept in the picture box's Tag as well as in txtPImagepath.
                target.Tag = cd1Open.FileName
                m = target.Tag
                ' The images are made from an in-memory copy, so the chosen file is not held open.
                target.Image = ImageFromFileCopy(.FileName)
                Image3.Image = ImageFromFileCopy(.FileName)
                txtPImagepath.Text = ""
                txtPImagepath.Text = m
                BrowText = "BROWSE"
                Remowe = "REMOVE"
                ' Image3 has just been filled, so the caption becomes REMOVE.
                If IsNothing(Picture1.BackgroundImage) AndAlso IsNothing(Image3.Image) Then
                    Command17.Text = BrowText
                Else
                    Command17.Text = Remowe
                End If
            End If
        End With
        If IsNothing(target.Image) Then Exit Sub
        m = Nothing
        BrowText = Nothing : Remowe = Nothing
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Runs at the start of each save. When txtPImagepath holds a path it copies that file into
    ''' WArea\ProductPhotograph under a name built from the record number and puts the bare file
    ''' name back into the box; when the box is empty and txtRemoveimage is set it deletes the file
    ''' named in the row's stored imgpath. The row is still unchanged at this point, which is why
    ''' the old imgpath can be read here.
    ''' </summary>
    Sub RkCreatFolderForPrdLevel4Image(Optional ByRef PrdImageName As String = "")
        On Error GoTo HandlerErr
        Dim ID As Integer
        ID = Val(Txtno.Text)
        Dim fso, fso4, fso5 As IWshRuntimeLibrary.FileSystemObject
        fso5 = New IWshRuntimeLibrary.FileSystemObject
        fso = New IWshRuntimeLibrary.FileSystemObject
        fso4 = New IWshRuntimeLibrary.FileSystemObject
        Dim FileName, sfilen1, astring1 As String
        Dim fso3 As IWshRuntimeLibrary.FileSystemObject = New IWshRuntimeLibrary.FileSystemObject
        ' LTrim plus RTrim makes a path of only spaces count as empty.
        If Len(LTrim(RTrim(txtPImagepath.Text))) > 0 Then
            Dim DefPrdImg As String
            DefPrdImg = WArea
            astring1 = WArea + "\ProductPhotograph"
            If fso5.FolderExists(astring1) = False Then fso5.CreateFolder((astring1))
            astring1 = WArea + "\ProductPhotograph"
            If fso5.FolderExists(astring1) = False Then fso5.CreateFolder((astring1))
            astring1 = WArea + "\ProductPhotograph"
            If fso5.FolderExists(astring1) = False Then fso5.CreateFolder((astring1))
            Dim ext As String
            ' GetExtensionName returns the extension without its dot, e.g. "png"; a source with no
            ' extension yields a name ending in a bare dot.
            ext = fso5.GetExtensionName(txtPImagepath.Text)
            fso5 = Nothing
            ' The name is imgL4, the number padded to six digits, a dot and the source's
            ' extension: number 12 with a source named shelf.png gives imgL4000012.png. A number
            ' above 999999 simply gets more digits.
            FileName = WArea + "\ProductPhotograph\imgL4" + Format(CInt(ID), "000000") + "." + ext
            Dim strimgpath As String() = Split(txtPImagepath.Text, "\")
            sfilen1 = txtPImagepath.Text
            ' When the target already exists the box may already hold the stored name, as after
            ' loading a record: imgL4000012.png joined to the folder equals FileName, so no copy
            ' is made. Any other path overwrites the target with the newly chosen file.
            If fso4.FileExists(FileName) = True Then
                sfilen1 = astring1 + "\" + sfilen1
                If sfilen1 = FileName Then
                Else
                    sfilen1 = txtPImagepath.Text
                    fso.CopyFile(sfilen1, (FileName), True)
                End If
            Else
                fso.CopyFile(sfilen1, (FileName), True)
            End If
            fso4 = Nothing : fso = Nothing
            ' Only the last path segment is kept, so the row stores a bare file name rather than a
            ' full path.
            Dim arra() As String = Split(FileName, "\")
            Dim filen As String = arra(UBound(arra))
            txtPImagepath.Text = filen
        Else
            ' This branch is reached after Command17's REMOVE, which cleared the path and recorded
            ' it in txtRemoveimage; the file deleted is the one the database row names, joined to
            ' the image folder.
            If txtRemoveimage.Text.Trim.Length > 0 Then
                Dim Dir, finalimgpath, strstrin As String
                Dir = WArea + "\ProductPhotograph"
                Dim Rsimg As New ADODB.Recordset
                strstrin = CStr(ID)
                ' State 1 is adStateOpen; the 3 and 2 passed to Open are adOpenStatic and
                ' adLockPessimistic.
                If Rsimg.State = 1 Then Rsimg.Close()
                Dim sqlstring As String = "Select imgpath from ProdLevel4 Where Sno=" & strstrin & ""
                Rsimg.Open(sqlstring, G_Con, 3, 2)
                If Not Rsimg.EOF Then
                    If Not IsDBNull(Rsimg.Fields("imgpath").Value) Then
                        finalimgpath = Rsimg.Fields("imgpath").Value
                        finalimgpath = Dir & "\" & finalimgpath
                        If fso3.FileExists(finalimgpath) Then
                            fso3.DeleteFile(finalimgpath)
                        End If
                    End If
                End If
                If Rsimg.State = 1 Then Rsimg.Close()
                fso3 = Nothing
            End If
        End If
        ID = Nothing : FileName = Nothing : sfilen1 = Nothing : astring1 = Nothing
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Deletes the image file named by the current row's imgpath, joined to
    ''' WArea\ProductPhotograph; a missing row, a null field or an absent file leave it doing
    ''' nothing. rKDeleteProdLavel4 calls it before deleting the row that holds the name.
    ''' </summary>
    Sub RkDeleteProductlevel4Img()
        On Error GoTo HandlerErr
        Dim DirName, Str, finalimgpath As String
        Dim rsImage As New ADODB.Recordset
        Dim ID As Integer
        DirName = WArea + "\ProductPhotograph"
        Dim fso As IWshRuntimeLibrary.FileSystemObject = New IWshRuntimeLibrary.FileSystemObject
        ID = Val(Txtno.Text)
        Str = CStr(ID)
        If rsImage.State = 1 Then rsImage.Close()
        Dim sqlstring As String = "Select imgpath from ProdLevel4 Where Sno=" & Str & ""

        rsImage.Open(sqlstring, G_Con, 3, 2)
        If Not rsImage.EOF Then
            If Not IsDBNull(rsImage.Fields("imgpath").Value) Then
                finalimgpath = rsImage.Fields("imgpath").Value
                finalimgpath = DirName & "\" & finalimgpath
                If fso.FileExists(finalimgpath) Then
                    fso.DeleteFile(finalimgpath)
                End If
            End If
        End If
        If rsImage.State = 1 Then rsImage.Close()
        fso = Nothing : DirName = Nothing : finalimgpath = Nothing : rsImage = Nothing : ID = Nothing : Str = Nothing
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next

    End Sub
    ''' <summary>
    ''' Loads the current record's image into Image3 and Picture1's background. Only the extension
    ''' of the stored imgpath is used, since the file name is rebuilt from the number: imgpath
    ''' "imgL4000012.png" for number 12 loads ProductPhotograph\imgL4000012.png, and a stored full
    ''' path works the same way because only its last segment is looked at.
    ''' </summary>
    Sub rKReadProductLevel4Image()
        On Error GoTo HandlerErr
        Dim DirPath As String
        Dim ID As Integer
        Dim str As String
        Dim arr() As String
        Dim rsimg As New ADODB.Recordset
        ID = Val(Txtno.Text)
        str = CStr(ID)
        If rsimg.State = 1 Then rsimg.Close()
        Dim sqlstring As String = "Select * from ProdLevel4 Where Sno=" & str & ""
        rsimg.Open(sqlstring, G_Con, 3, -1)
        If Not rsimg.EOF Then
            ' A null imgpath turns into an empty string through DBNull's ToString, so records
            ' without an image skip the load.
            If rsimg.Fields("imgpath").Value.ToString <> "" Then
                arr = Split(rsimg.Fields("imgpath").Value, "\")
                Dim imgname As String = arr(UBound(arr))
                Dim IPath, ext As String
                IPath = ""
                IPath = WArea & "\ProductPhotograph\" & imgname
                Dim fso As IWshRuntimeLibrary.FileSystemObject = New IWshRuntimeLibrary.FileSystemObject
                ext = fso.GetExtensionName(IPath)
                fso = Nothing
                ' Padding Val(str) to six digits matches the name RkCreatFolderForPrdLevel4Image
                ' gives the file when copying it.
                DirPath = WArea + "\ProductPhotograph\imgL4" + Format(Val(str), "000000") + "." + ext
                ' Each box gets its own image built from a copy of the file's bytes in memory, so
                ' the stored file is not held open and can later be deleted or overwritten.
                Image3.Image = ImageFromFileCopy(DirPath)
                Picture1.BackgroundImageLayout = 0
                Picture1.BackgroundImage = ImageFromFileCopy(DirPath)
            End If
        End If
        If rsimg.State = 1 Then rsimg.Close()
        Dim BrowText As String = "BROWSE"
        Dim Remowe As String = "REMOVE"
        ' The caption follows the background image, so a record with an image offers REMOVE and
        ' one without offers BROWSE.
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = BrowText
        Else
            Command17.Text = Remowe
        End If
        BrowText = Nothing : Remowe = Nothing
        DirPath = Nothing : ID = Nothing : str = Nothing : rsimg = Nothing : arr = Nothing
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Resets the product grid to its empty state: five headed columns, the header row only,
    ''' painted in the fixed-row colours. Column 4, headed NO, is where product numbers sit for the
    ''' save to read.
    ''' </summary>
    Sub rKResizeProdLevelDetailGrid()
        On Error GoTo HandlerErr
        Dim intI As Integer
        MSHFlexGrid1.Clear()
        MSHFlexGrid1.Rows = 2 : MSHFlexGrid1.Cols = 5
        MSHFlexGrid1.TextMatrix(0, 0) = "PRODUCT NAME" : MSHFlexGrid1.ColWidth(0) = 3500
        MSHFlexGrid1.ColAlignment(0) = 1 : MSHFlexGrid1.ColAlignmentFixed(0) = 1
        MSHFlexGrid1.TextMatrix(0, 1) = "COMPANY" : MSHFlexGrid1.ColWidth(1) = 3000
        MSHFlexGrid1.ColAlignment(1) = 1 : MSHFlexGrid1.ColAlignmentFixed(1) = 1
        MSHFlexGrid1.TextMatrix(0, 2) = "GROUP" : MSHFlexGrid1.ColWidth(2) = 2000
        MSHFlexGrid1.ColAlignment(2) = 1 : MSHFlexGrid1.ColAlignmentFixed(2) = 1
        MSHFlexGrid1.TextMatrix(0, 3) = "CODE" : MSHFlexGrid1.ColWidth(3) = 1500
        MSHFlexGrid1.ColAlignment(3) = 1 : MSHFlexGrid1.ColAlignmentFixed(3) = 1
        MSHFlexGrid1.TextMatrix(0, 4) = "NO" : MSHFlexGrid1.ColWidth(4) = 1500
        MSHFlexGrid1.ColAlignment(4) = 1 : MSHFlexGrid1.ColAlignmentFixed(4) = 1
        ' Dropping from two rows to one leaves just the header, so Rows = 1 is the empty state
        ' that the save's loop skips.
        MSHFlexGrid1.Rows = MSHFlexGrid1.Rows - 1
        ' Each header cell is selected in turn and given the fixed-row colours explicitly.
        For intI = 0 To MSHFlexGrid1.Cols - 1
            MSHFlexGrid1.Row = 0
            MSHFlexGrid1.Col = intI
            MSHFlexGrid1.CellBackColor = MSHFlexGrid1.BackColorFixed
            MSHFlexGrid1.CellForeColor = MSHFlexGrid1.ForeColorFixed
        Next
        intI = Nothing
        Exit Sub
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Lets the user pick extra products in a multi-select window and rebuilds the grid from the
    ''' existing rows plus the picks. Products already in the grid are never offered; with ShowAll 0
    ''' neither is any product linked to any level, while ShowAll 1, used by the select-all button,
    ''' offers every product not yet in the grid.
    ''' </summary>
    Function Sk_AddProductToLevelGrid(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, _
                                 ByVal P_Nbox As TextBox, Optional ByVal ShowAll As Integer = 0)
        On Error GoTo err
        Dim J As Integer
        Dim ajj As String
        Dim sstring As String
        Dim arr() As String
        Dim S As String
        Dim tsql As String
        Dim Scnt As String = ""
        ' The list starts with "0" so the NOT IN clause is never empty: grid rows holding 57 and
        ' 63 give "0,57,63", and a header-only grid gives just "0".
        Dim Sjj As String = "0"
        For J = 1 To P_Tgt.Rows - 1
            ' Column 4 holds Pno1 in every grid layout this form builds, so these are product
            ' numbers.
            ajj = P_Tgt.TextMatrix(J, 4)
            If Sjj = "" Then
                Sjj = ajj
            Else
                Sjj = Sjj & "," & ajj
            End If
        Next
        Dim sstringCnt As String
        ' A correlated count of link rows per product; the ShowAll 0 query keeps only products
        ' whose count is 0.
        sstringCnt = "Select Count(LevelProducts.Levelno) From LevelProducts Where LevelProducts.Pno1 = Product.Pno1"


        Dim PColhead As String = "P.NO,PRODUCT NAME,P.CODE,PACKING,COMPANY,GROUP"
        Dim PColwidth As String = "1000,3000,1500,1000,3000,2000"
        Dim PColAlign As String = "1,1,1,7,1,1"
        If ShowAll = 1 Then
            ' Pack sizes are shown as text, e.g. pack1 10 and pack2 6 give "10 X 6"; Str puts a
            ' leading space before positive numbers, which the trims remove.
            sstring = "SELECT product.Pno1 AS [NO], product.pname AS [PRODUCT NAME], product.Pno AS PNO, " & _
                               "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
                               "party.pname AS COMPANY, product.groupname AS [GROUP] " & _
                               "FROM product LEFT JOIN party ON product.company = party.pcode " & _
                               "Where Product.Pno1 Not In (" & Sjj & ") " & _
                               "Order By product.pname"
        Else
            sstring = "SELECT product.Pno1 AS [NO], product.pname AS [PRODUCT NAME], product.Pno AS PNO, " & _
                               "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
                               "party.pname AS COMPANY, product.groupname AS [GROUP] " & _
                               "FROM product LEFT JOIN party ON product.company = party.pcode " & _
                               "Where Product.Pno1 Not In (" & Sjj & ") And iif((" & sstringCnt & ") Is Not Null,(" & sstringCnt & "),0) = (0) " & _
                               "Order By product.pname"
        End If
        Dim msql As String
        msql = "SELECT product.Pno1 AS [NO], product.pname AS [PRODUCT NAME], product.Pno AS PNO, " & _
                               "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
                               "party.pname AS COMPANY, product.groupname AS [GROUP] " & _
                               "FROM product LEFT JOIN party ON product.company = party.pcode " & _
                               "Where Val(Product.Pno1) Not In (" & Sjj & ") " & _
                               "Order By product.pname"
        ' The same box serves as input and result, with focus column 3 and return column 2; msql
        ' is a second query handed to the picker through its Label10.
        Call Sk_MultiColMultiSelectionWindow(P_Nbox, sstring, G_Con, P_Nbox, PColhead, PColwidth, PColAlign, 3, 2, msql)

        ' An empty result means nothing was picked, and the grid is left untouched.
        If P_Nbox.Text.Trim <> "" Then
            arr = Split(P_Nbox.Text, ",")
            Dim LB, UB As Integer
            LB = LBound(arr) : UB = UBound(arr)
            ' Each picked value is quoted for the IN list: "57,63" becomes '57','63'.
            For J = LB To UB
                S = arr(J)
                If Scnt = "" Then
                    Scnt = "'" & S & "'"
                Else
                    Scnt = Scnt & ",'" & S & "'"
                End If
            Next
            Dim Rs As ADODB.Recordset
            Rs = New ADODB.Recordset
            ' The grid is rebuilt from both lists, so rows already present come back alongside the
            ' new picks, re-sorted by product name. The select list keeps the five-column order of
            ' rkGetLevel4ProductsDetail, with Pno1 last in column 4.
            tsql = "Select Product.Pname As Product," & _
                         "Party.Pname As Company," & _
                         "Product.groupname As groupname," & _
                         "Product.Pno As Pno," & _
                         "Product.Pno1 As Pno1 " & _
                         "From " & _
                         "Product LEFT JOIN Party " & _
                         "On Product.Company = Party.Pcode " & _
                         "Where Val(Product.Pno1) In (" & Scnt & ") Or Val(Product.Pno1) In (" & Sjj & ") " & _
                         "Order By Product.Pname"

            Rs.Open(tsql, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)

            If Not Rs.EOF Then
                P_Tgt.Rows = 2
                P_Tgt.Cols = 5
                P_Tgt.FixedRows = 1
                P_Tgt.FixedCols = 0
                P_Tgt.Recordset = Rs
                P_Tgt.TextMatrix(0, 0) = "PRODUCT NAME" : P_Tgt.ColWidth(0) = 3500
                P_Tgt.ColAlignment(0) = 1 : P_Tgt.ColAlignmentFixed(0) = 1
                P_Tgt.TextMatrix(0, 1) = "COMPANY" : P_Tgt.ColWidth(1) = 3000
                P_Tgt.ColAlignment(1) = 1 : P_Tgt.ColAlignmentFixed(1) = 1
                P_Tgt.TextMatrix(0, 2) = "GROUP" : P_Tgt.ColWidth(2) = 2000
                P_Tgt.ColAlignment(2) = 1 : P_Tgt.ColAlignmentFixed(2) = 1
                P_Tgt.TextMatrix(0, 3) = "CODE" : P_Tgt.ColWidth(3) = 1500
                P_Tgt.ColAlignment(3) = 1 : P_Tgt.ColAlignmentFixed(3) = 1
                P_Tgt.TextMatrix(0, 4) = "NO" : P_Tgt.ColWidth(4) = 1000
                P_Tgt.ColAlignment(4) = 1 : P_Tgt.ColAlignmentFixed(4) = 1
                ' The selection lands on the first data row before focus moves to the grid.
                P_Tgt.Row = 1
                P_Tgt.Col = 0
                P_Tgt.Focus()
            End If
            If Not IsNothing(Rs) Then
                Rs.Close()
            End If
        End If
        J = 0 : ajj = Nothing : sstring = Nothing : arr = Nothing
        S = Nothing : tsql = Nothing : Scnt = Nothing : ajj = Nothing
        Exit Function
err:
        Dim S1 As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S1.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S1.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Function
    Function Sk_AddProductToLevelGrid_G14042023(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, _
                                 ByVal P_Nbox As TextBox, Optional ByVal ShowAll As Integer = 0)
        On Error GoTo err
        Dim J As Integer
        Dim ajj As String
        Dim sstring As String
        Dim arr() As String
        Dim S As String
        Dim tsql As String
        Dim Scnt As String = ""
        Dim Sjj As String = "'0'"
        For J = 1 To P_Tgt.Rows - 1
            ajj = P_Tgt.TextMatrix(J, 4)
            If Sjj = "" Then
                Sjj = "'" & ajj & "'"
            Else
                Sjj = Sjj & ",'" & ajj & "'"
            End If
        Next
        Dim sstringCnt As String
        sstringCnt = "Select Count(LevelProducts.Levelno) From LevelProducts Where LevelProducts.Pno1 = Product.Pno1"


        Dim PColhead As String = "P.NO,PRODUCT NAME,P.CODE,PACKING,COMPANY,GROUP"
        Dim PColwidth As String = "1000,3000,1500,1000,3000,2000"
        Dim PColAlign As String = "1,1,1,7,1,1"
        sstring = "SELECT product.Pno1 AS [NO], product.pname AS [PRODUCT NAME], product.Pno AS PNO, " & _
                           "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
                           "party.pname AS COMPANY, product.groupname AS [GROUP] " & _
                           "FROM product LEFT JOIN party ON product.company = party.pcode " & _
                           "Where Val(Product.Pno1) Not In (" & Sjj & ") And iif((" & sstringCnt & ") Is Not Null,(" & sstringCnt & "),0) = (0) " & _
                           "Order By product.pname"
        Dim msql As String
        msql = "SELECT product.Pno1 AS [NO], product.pname AS [PRODUCT NAME], product.Pno AS PNO, " & _
                               "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
                               "party.pname AS COMPANY, product.groupname AS [GROUP] " & _
                               "FROM product LEFT JOIN party ON product.company = party.pcode " & _
                               "Where Val(Product.Pno1) Not In (" & Sjj & ") " & _
                               "Order By product.pname"

        Call Sk_MultiColMultiSelectionWindow(P_Nbox, sstring, G_Con, P_Nbox, PColhead, PColwidth, PColAlign, 3, 2, msql)
        If P_Nbox.Text.Trim <> "" Then
            arr = Split(P_Nbox.Text, ",")
            Dim LB, UB As Integer
            LB = LBound(arr) : UB = UBound(arr)
            For J = LB To UB
                S = arr(J)
                If Scnt = "" Then
                    Scnt = "'" & S & "'"
                Else
                    Scnt = Scnt & ",'" & S & "'"
                End If
            Next
            Dim Rs As ADODB.Recordset
            Rs = New ADODB.Recordset
            tsql = "Select Product.Pname As Product," & _
                         "Party.Pname As Company," & _
                         "Product.groupname As groupname," & _
                         "Product.Pno As Pno," & _
                         "Product.Pno1 As Pno1 " & _
                         "From " & _
                         "Product LEFT JOIN Party " & _
                         "On Product.Company = Party.Pcode " & _
                         "Where Val(Product.Pno1) In (" & Scnt & ") Or Val(Product.Pno1) In (" & Sjj & ") " & _
                         "Order By Product.Pname"

            Rs.Open(tsql, G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)

            If Not Rs.EOF Then
                P_Tgt.Rows = 2
                P_Tgt.Cols = 5
                P_Tgt.FixedRows = 1
                P_Tgt.FixedCols = 0
                P_Tgt.Recordset = Rs
                P_Tgt.TextMatrix(0, 0) = "PRODUCT NAME" : P_Tgt.ColWidth(0) = 3500
                P_Tgt.ColAlignment(0) = 1 : P_Tgt.ColAlignmentFixed(0) = 1
                P_Tgt.TextMatrix(0, 1) = "COMPANY" : P_Tgt.ColWidth(1) = 3000
                P_Tgt.ColAlignment(1) = 1 : P_Tgt.ColAlignmentFixed(1) = 1
                P_Tgt.TextMatrix(0, 2) = "GROUP" : P_Tgt.ColWidth(2) = 2000
                P_Tgt.ColAlignment(2) = 1 : P_Tgt.ColAlignmentFixed(2) = 1
                P_Tgt.TextMatrix(0, 3) = "CODE" : P_Tgt.ColWidth(3) = 1500
                P_Tgt.ColAlignment(3) = 1 : P_Tgt.ColAlignmentFixed(3) = 1
                P_Tgt.TextMatrix(0, 4) = "NO" : P_Tgt.ColWidth(4) = 1000
                P_Tgt.ColAlignment(4) = 1 : P_Tgt.ColAlignmentFixed(4) = 1
                P_Tgt.Row = 1
                P_Tgt.Col = 0
                P_Tgt.Focus()
            End If
            If Not IsNothing(Rs) Then
                Rs.Close()
            End If
        End If
        J = 0 : ajj = Nothing : sstring = Nothing : arr = Nothing
        S = Nothing : tsql = Nothing : Scnt = Nothing : ajj = Nothing
        Exit Function
err:
        Dim S1 As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S1.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S1.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Function
    ''' <summary>
    ''' Shows a modal multi-select form beside P_Nbox, fills its grid from P_Sql and writes the
    ''' form's Text1 back into P_Nbox when it closes. Data passes through controls on that form: the
    ''' SQL in the grid's Tag, P_MSQL in Label10, the current text in Label1, the return column in
    ''' Label9 and the data-row count in Label8.
    ''' </summary>
    Function Sk_MultiColMultiSelectionWindow(ByRef P_Nbox As Control, ByRef P_Sql As Object, ByRef P_Con As ADODB.Connection, _
                                         ByRef P_Sbox As Control, Optional ByRef P_Colheading As String = "", _
                                         Optional ByRef P_ColWidth As String = "", Optional ByRef P_ColAlignment As String = "", _
                                         Optional ByRef P_FocusCol As Integer = 0, Optional ByRef P_ReturnCol As Integer = 0, _
                                         Optional ByRef P_MSQL As String = "", Optional ByRef IsOrd As Boolean = False)
        Dim arr, arr1, arr2 As Object
        Dim Rct As RECT
        On Error GoTo HandlerErr
        ' A new instance is created on every call, so each pick starts from a freshly built form.
        Sk_FrmMulticolMultiSelection = New SK_FrmMulticolMultiSelectionjk()
        Dim Rs As ADODB.Recordset
        Dim J As Integer
        Dim H, W, R, B, L, T As Object
        With Sk_FrmMulticolMultiSelection
            ' IsOrd only ticks the picker's chkOrd box; the callers in this form leave it False.
            If IsOrd = True Then
                .chkOrd.CheckState = CheckState.Checked
            End If
            .Text1.Text = "" : .Text2.Text = ""
            .Label1.Text = P_Nbox.Text
            .MSHFlexGrid1.Tag = P_Sql
            ' GetWindowRect fills Rct with the box's screen rectangle, which is scaled by the VB6
            ' twips-per-pixel factors before the screen-size tests.
            GetWindowRect(P_Nbox.Handle.ToInt32, Rct)
            .Label10.Text = ""
            .Label10.Text = P_MSQL
            T = Rct.Top * VB6.TwipsPerPixelY
            L = Rct.Left_Renamed * VB6.TwipsPerPixelX
            B = Rct.Bottom * VB6.TwipsPerPixelX
            R = Rct.Right_Renamed * VB6.TwipsPerPixelX
            W = .Width + L
            H = .Height + T
            ' When the computed right or bottom edge passes the primary screen's size, the dialog
            ' is placed against the box's right or bottom edge instead.
            If W > VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) Then
                L = R - .Width
            End If
            If H > VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) Then
                T = B - .Height
            End If
            .Top = T
            .Left = L
            ' Two fixed columns lead the grid: column 0 shows Image1's picture in every data row
            ' and column 1, one twip wide, holds 0 in every data row; the query's own columns
            ' start at column 2.
            .MSHFlexGrid1.Rows = 2 : .MSHFlexGrid1.Cols = 10 : .MSHFlexGrid1.FixedRows = 1 : .MSHFlexGrid1.FixedCols = 2
            Rs = New ADODB.Recordset
            Rs.Open(P_Sql, P_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)
            ' Binding happens only when rows exist; with none, the grid keeps its two preset blank
            ' rows.
            If Not Rs.EOF Then .MSHFlexGrid1.Recordset = Rs
            If Not IsNothing(Rs) Then
                Rs.Close()
            End If
            ' FillRepeat makes the picture, colour and text settings apply to the whole selected
            ' block of rows rather than one cell; FillSingle is restored afterwards.
            .MSHFlexGrid1.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
            .MSHFlexGrid1.Row = 1 : .MSHFlexGrid1.Col = 0 : .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1 : .MSHFlexGrid1.ColSel = 0
            .MSHFlexGrid1.CellPicture = .Image1.Image
            .MSHFlexGrid1.CellPictureAlignment = MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColorFixed
            .MSHFlexGrid1.Row = 1 : .MSHFlexGrid1.Col = 1 : .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1 : .MSHFlexGrid1.ColSel = 1
            ' With FillRepeat over rows 1 to the last in column 1, one assignment writes 0 into
            ' every one of those cells.
            .MSHFlexGrid1.Text = 0
            .MSHFlexGrid1.Row = 1 : .MSHFlexGrid1.Col = 2 : .MSHFlexGrid1.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
            .MSHFlexGrid1.ColWidth(0) = 300 : .MSHFlexGrid1.ColAlignmentFixed(0) = 4 : .MSHFlexGrid1.ColAlignment(0) = 1 : .MSHFlexGrid1.ColWidth(1) = 1
            For J = 2 To .MSHFlexGrid1.Cols - 1
                .MSHFlexGrid1.ColWidth(J) = 1200 : .MSHFlexGrid1.ColAlignmentFixed(J) = 1
            Next
            '------------------------ Check For Optional  ---------------------------
            If LTrim(RTrim(P_Colheading)) <> "" Then arr = Split(P_Colheading, ",")
            If LTrim(RTrim(P_ColWidth)) <> "" Then arr2 = Split(P_ColWidth, ",")
            If LTrim(RTrim(P_ColAlignment)) <> "" Then arr1 = Split(P_ColAlignment, ",")
            For J = LBound(arr) To UBound(arr)
                .MSHFlexGrid1.TextMatrix(0, J + 2) = arr(J) : Next
            For J = LBound(arr2) To UBound(arr2)
                .MSHFlexGrid1.ColWidth(J + 2) = arr2(J) : Next
            For J = LBound(arr1) To UBound(arr1)
                .MSHFlexGrid1.ColAlignment(J + 2) = arr1(J) : Next
            '---------------------------------------------------------------------
            .MSHFlexGrid1.Col = P_FocusCol
            .Label9.Text = P_ReturnCol
            SK_Resetgridtext(.MSHFlexGrid1, .Label1.Text)
            .Label8.Text = .MSHFlexGrid1.Rows - 1
            ' ShowDialog blocks until the picker closes; its Text1 then becomes the caller's
            ' result, and a Text2 that reads as 0 sends focus to P_Sbox.
            .ShowDialog()
            P_Nbox.Text = .Text1.Text
            If Val(.Text2.Text) = 0 Then P_Sbox.Focus()
            .Close()
        End With
        arr = Nothing : arr1 = Nothing : arr2 = Nothing
        J = Nothing : H = Nothing : W = Nothing : R = Nothing : B = Nothing : L = Nothing : T = Nothing
        Rct = Nothing : Rs = Nothing
        Exit Function
HandlerErr:
        Dim S As New StackTrace(Err.GetException, True)
        Dim LineNumber As String = Microsoft.VisualBasic.Right(S.ToString, 8)
        Dim FunctionName = ""
        For Each sf As StackFrame In S.GetFrames
            FunctionName = sf.GetMethod.Name & vbCrLf
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\ProdLevel4SaveErr.txt", "  LN: -" + LineNumber + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") Fun:" + FunctionName + vbCrLf, True)
        Resume Next
    End Function
    ''' <summary>
    ''' Focus is set here because a control cannot take focus during Load, before the form is
    ''' visible.
    ''' </summary>
    Private Sub JK_FrmProductlevel4JK_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        Txtno.Focus()
    End Sub
    ''' <summary>
    ''' Clears the machine name and forces a garbage collection as the form closes.
    ''' </summary>
    Private Sub JK_FrmProductlevel4JK_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        P_Cl = Nothing
        GC.Collect()
    End Sub


    Private Sub MSHFlexGrid1_Enter(sender As Object, e As System.EventArgs) Handles MSHFlexGrid1.Enter

    End Sub
    Private Sub MSHFlexGrid1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)

    End Sub

    ''' <summary>
    ''' Escape moves to the Save button. Delete drops the current row from the grid only, asking
    ''' first when an existing record is open; LevelProducts changes only when the form is saved.
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyDownEvent(sender As Object, e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        Dim Dresult As System.Windows.Forms.DialogResult
        If e.keyCode = System.Windows.Forms.Keys.Escape Then Command1.Focus()
        If e.keyCode = System.Windows.Forms.Keys.Delete Then
            If Command1.Text = "&Modify" Then
                Dresult = MessageBox.Show("Are You Sure To Delete ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Dresult = System.Windows.Forms.DialogResult.No Then Exit Sub
            End If
            Dim Rw As Integer
            Rw = MSHFlexGrid1.Row
            ' Removal moves the current row to the last position and then shrinks Rows by one:
            ' with Rows = 5 and Row = 2, row 2 moves to index 4 and is cut off, leaving three
            ' product rows.
            MSHFlexGrid1.RowPosition(Rw) = MSHFlexGrid1.Rows - 1
            MSHFlexGrid1.Rows = MSHFlexGrid1.Rows - 1
        End If
    End Sub


    Private Sub txtlevel4desc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel4desc.TextChanged

    End Sub

    Private Sub JK_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub

    ''' <summary>
    ''' The same picker as Command12 but with ShowAll 1, so products already linked to other levels
    ''' are offered too; once saved here, their level4no is set to this level.
    ''' </summary>
    Private Sub btnSelectAllProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAllProduct.Click
        On Error Resume Next
        Call Sk_AddProductToLevelGrid(MSHFlexGrid1, Text13, 1)
        Exit Sub
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Next
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

    End Sub
End Class
