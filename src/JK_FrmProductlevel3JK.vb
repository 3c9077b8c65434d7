' Edits rows of the ProdLevel3 table: a number typed in Txtno, a parent picked from ProdLevel2, a
' name, a description and an optional picture. Every change to Txtno's text reloads that number
' through rKGetProdLavel3. That call sets Command1's caption to &Accept when no row is found and
' &Modify when one is. rKSaveProdLavel3 and the steps after it branch on that caption. A chosen
' picture is copied into WArea\ProductPhotograph under a name built from the number, and only that
' file name is stored in imgpath. Command17's stacked BROWSE or REMOVE caption decides what the
' picture handlers do, and Option Compare Text makes all these caption comparisons ignore case.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Data.OleDb
Imports ADODB
Imports System.Drawing.Color
Friend Class JK_FrmProductlevel3JK
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds this computer's name, set in Load and cleared in FormClosing. It is passed to
    ''' Sk_MultiIntNoCreatable and shown in the "No Reserved By" message when a number cannot be
    ''' taken.
    ''' </summary>
    Dim P_Cl As String
    ''' <summary>
    ''' Lets Load call ModResizer.ResizeSelectionFormjk only the first time Load runs for this
    ''' instance.
    ''' </summary>
    Dim AllowResize As Boolean = True

    ''' <summary>
    ''' The checks run in a fixed order: number present, number not zero, name present, name not a
    ''' duplicate, Level2 name present. The first one that fails shows a message, focuses its field
    ''' and returns before anything is saved.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error GoTo L0

        If Txtno.Text.Trim = "" Then
            MsgBox("Please Enter Level3 No ???", MsgBoxStyle.Information)
            Txtno.Focus()
            Exit Sub
        End If

        ' Val reads only the leading numeric part, so "0", "00" and "0abc" all give 0 and are
        ' refused here. Val("7x") gives 7 and passes.
        If Val(Txtno.Text) = Val("0") Then
            MsgBox("Level3 No Cannot Be Zero ???", MsgBoxStyle.Information)
            Txtno.Focus()
            Exit Sub
        End If
        If txtSname.Text.Trim = "" Then
            MsgBox("Please Enter Level3 Name ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If

        ' The number and the trimmed name go to SK_DplRecord. A True result is taken as a
        ' duplicate name and stops the save. This test runs before the Level2 check, so a
        ' duplicate is reported even when no parent is chosen.
        If SK_DplRecord("Sno", "Sname", "ProdLevel3", Txtno.Text, Trim(txtSname.Text), G_Con) = True Then
            MsgBox("Duplicate Level3 Name Not Allowed ???", MsgBoxStyle.Information)
            txtSname.Focus()
            Exit Sub
        End If

        If txtlevel2.Text.Trim = "" Then
            MsgBox("Please Select Level2 Name ???", MsgBoxStyle.Information)
            txtlevel2.Focus()
            Exit Sub
        End If

        ' rKSaveProdLavel3 has its own error handler, so a failure inside the save is dealt with
        ' there and not by the handler below.
        rKSaveProdLavel3()
        Exit Sub
' The error handler builds a stack trace from the current error and keeps the last 8 characters of
' its text in ln. It appends one line to ProdLevel3SaveErr.txt. Errors whose text mentions
' "currently locked" or "Could not update" wait 2 seconds and Resume runs the failing statement
' again, for as long as the error keeps coming back. Any other error is logged and Resume Next
' continues with the statement after it.
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        ' Each pass overwrites fun, so after the loop it holds only the last frame's method name
        ' and a newline.
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' All three buttons turn Red while they have focus and Lime when focus leaves, so the user can
    ''' see which one Enter will press.
    ''' </summary>
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Escape on any of the three buttons sends focus back to Txtno, where a new number can be
    ''' entered.
    ''' </summary>
    Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        On Error Resume Next

        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub

    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' The current caption picks the action. BROWSE hands over to Picture1_DoubleClick, which opens
    ''' the file dialog. REMOVE clears both picture boxes and the path, then resets the caption.
    ''' </summary>
    Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command17.Click
        On Error GoTo L0
        Dim strbrows As String
        Dim strrev As String
        Dim bRowe, browss As String
        ' The captions are built one letter per line with CR LF between letters, so they read
        ' vertically on the button. Every handler rebuilds the same two strings, and a comparison
        ' only matches if the letters and separators are the same.
        bRowe = "B" & Chr(13) & Chr(10) & "R" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "W" & Chr(13) & Chr(10) & "S" & Chr(13) & Chr(10) & "E"
        strbrows = bRowe
        strrev = "R" & Chr(13) & Chr(10) & "E" & Chr(13) & Chr(10) & "M" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "V" & Chr(13) & Chr(10) & "E"
        browss = strrev
        If Command17.Text = strbrows Then
            Call Picture1_DoubleClick(Picture1, New System.EventArgs())
        ElseIf Command17.Text = browss Then
            Picture1.BackgroundImageLayout = ImageLayout.None
            Picture1.BackgroundImage = Nothing
            Image3.Image = Nothing
            ' The old path is kept in txtRemoveimage only when there was one. At save time,
            ' RkCreatFolderForPrdLevel3Image sees an empty txtPImagepath and a filled
            ' txtRemoveimage and deletes the stored file.
            If Not txtPImagepath.Text.Trim = "" Then
                txtRemoveimage.Text = txtPImagepath.Text
            End If
            ' Both picture boxes were emptied just above, so both tests pass and the path is
            ' always blank when these lines finish.
            If IsNothing(Picture1.BackgroundImage) Then txtPImagepath.Text = ""
            If IsNothing(Image3.Image) Then txtPImagepath.Text = ""
            ' The background image is now Nothing, so this branch always sets the caption back to
            ' BROWSE.
            If IsNothing(Picture1.BackgroundImage) Then
                Command17.Text = strbrows
            Else
                Command17.Text = browss
            End If
        End If

        strrev = Nothing
        strbrows = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' The delete, with its confirmation and its check for ProdLevel4 rows, lives in
    ''' rKDeleteProdLavel3. Resume Next here only covers the call itself.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        rKDeleteProdLavel3()

    End Sub

    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        On Error Resume Next
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub

    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' Pressing Enter on the prompt picks No because the second button is the default. Only a Yes
    ''' closes the form.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim strclose As String
        strclose = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Product Conversion")
        If strclose = vbYes Then
            ' Validation is turned off first, so a Validating handler that cancels on the focused
            ' field, such as Txtno or txtlevel2, cannot keep the form from closing.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        strclose = Nothing
    End Sub

    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        On Error Resume Next
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub

    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' Alt+R and Alt+F3 go through the same close prompt as the Close button.
    ''' </summary>
    Private Sub Rk_FrmProductLevel3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        On Error Resume Next
        If eventArgs.Alt = True And (KeyCode = System.Windows.Forms.Keys.R Or KeyCode = System.Windows.Forms.Keys.F3) Then
            Call Command3_Click(Command3, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' The resize runs before On Error GoTo is set, so an error there leaves Load instead of
    ''' reaching the handler below.
    ''' </summary>
    Private Sub Rk_FrmProductLevel3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strbrows As String
        Dim strrev As String
        Dim bRowe, browss As String

        If AllowResize = True Then
            ModResizer.ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If
        On Error GoTo L0
        ' Setting Txtno.Text fires txtNo_TextChanged, which loads that number and sets Command1's
        ' caption before the form is shown.
        Txtno.Text = SK_NewMultiIntSNo("Sno", "Prodlevel3", G_Con, "", "")
        bRowe = "B" & Chr(13) & Chr(10) & "R" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "W" & Chr(13) & Chr(10) & "S" & Chr(13) & Chr(10) & "E"
        strbrows = bRowe
        strrev = "R" & Chr(13) & Chr(10) & "E" & Chr(13) & Chr(10) & "M" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "V" & Chr(13) & Chr(10) & "E"
        browss = strrev
        ' No picture has been loaded yet at this point, so the caption normally starts as BROWSE.
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = strbrows
        Else
            Command17.Text = browss
        End If
        ' P_Cl is set after the first load. Only the KeyDown and Validating handlers of Txtno read
        ' it, and they run later.
        P_Cl = My.Computer.Name.ToString
        strrev = Nothing
        strbrows = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Runs the same SK_CheckMultiIntSno call that starts txtNo_TextChanged, once more with the
    ''' number showing when the form closes.
    ''' </summary>
    Private Sub Rk_FrmProductLevel3_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        SK_CheckMultiIntSno(Txtno, Text11, "Sno", "Sname", "Prodlevel3", G_Con)
    End Sub

    ''' <summary>
    ''' A click only brings Command17's caption in line with whether Picture1 has a background
    ''' image.
    ''' </summary>
    Private Sub Picture1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.Click
        Dim strbrows As String
        Dim strrev As String
        Dim bRowe, browss As String
        On Error GoTo L0
        bRowe = "B" & Chr(13) & Chr(10) & "R" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "W" & Chr(13) & Chr(10) & "S" & Chr(13) & Chr(10) & "E"
        strbrows = bRowe
        strrev = "R" & Chr(13) & Chr(10) & "E" & Chr(13) & Chr(10) & "M" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "V" & Chr(13) & Chr(10) & "E"
        browss = strrev
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = strbrows
        Else
            Command17.Text = browss
        End If
        strrev = Nothing
        strbrows = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' On BROWSE, the dialog loads the chosen file into Picture1. On REMOVE, both boxes and the
    ''' path are cleared. This branch does not fill txtRemoveimage or change the caption.
    ''' </summary>
    Private Sub Picture1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.DoubleClick
        On Error GoTo L0
        Dim strbrows As String
        Dim strrev As String
        Dim bRowe, browss As String
        bRowe = "B" & Chr(13) & Chr(10) & "R" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "W" & Chr(13) & Chr(10) & "S" & Chr(13) & Chr(10) & "E"
        strbrows = bRowe
        strrev = "R" & Chr(13) & Chr(10) & "E" & Chr(13) & Chr(10) & "M" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "V" & Chr(13) & Chr(10) & "E"
        browss = strrev
        If Command17.Text = strbrows Then
            ' rKIdProdL3Browse sets Picture1.Image and Image3.Image, not Picture1.BackgroundImage,
            ' and stores the full path in txtPImagepath for the save to copy.
            Call rKIdProdL3Browse(Picture1, Nothing)
        ElseIf Command17.Text = browss Then
            Picture1.BackgroundImageLayout = ImageLayout.None
            Picture1.BackgroundImage = Nothing
            Image3.Image = Nothing
            If IsNothing(Picture1.BackgroundImage) Then txtPImagepath.Text = ""
            If IsNothing(Image3.Image) Then txtPImagepath.Text = ""
        End If

        strrev = Nothing
        strbrows = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Clearing the Level2 name also sets the hidden parent number to 0, so it no longer points at
    ''' the previous parent.
    ''' </summary>
    Private Sub txtlevel2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel2.TextChanged
        On Error Resume Next
        If Trim(txtlevel2.Text) = "" Then
            txtlevel2No.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Each double-click assigns a new Sk_FrmSelectionJK to Sk_FrmSelection and opens a list of
    ''' ProdLevel2 names and numbers sorted by name. Afterwards SK_Strvalidate is called with the
    ''' same table, the name box and the number box, the same call Validating uses to accept or
    ''' refuse the name.
    ''' </summary>
    Private Sub txtlevel2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel2.DoubleClick
        On Error Resume Next
        Dim strsql As String

        strsql = ""

        strsql = "select Sname,Sno  from ProdLevel2 Order by Sname"
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Sk_Selectionwindow(txtlevel2, strsql, "Lebel2 Name", G_Con, txtlevel3desc, Nothing, Nothing)
        SK_Strvalidate(txtlevel2, txtlevel2No, "Sno", "Sname", "ProdLevel2", G_Con, "")
        strsql = Nothing
    End Sub

    Private Sub txtlevel2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel2.Enter
        On Error Resume Next
        txtlevel2.SelectAll()
        txtlevel2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtlevel2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtlevel2.KeyPress
        On Error GoTo L0
        ' Only ASCII a to z are changed. For example 'b' (98) becomes 'B' (66). Digits,
        ' punctuation and accented letters pass through unchanged.
        If Asc(eventArgs.KeyChar) >= Asc("a") And Asc(eventArgs.KeyChar) <= Asc("z") Then
            eventArgs.KeyChar = ChrW(Asc(UCase(Chr(Asc(eventArgs.KeyChar)))))
        End If
        Dim strsql As String
        strsql = ""
        ' Enter either opens the parent list, when the box is empty or SK_Strvalidate refuses the
        ' name, or hands the key to KeyF.
        If Asc(eventArgs.KeyChar) = 13 Then

            ' Or evaluates both sides, so SK_Strvalidate is called even when the box is empty.
            If txtlevel2.Text.Trim = "" Or SK_Strvalidate(txtlevel2, txtlevel2No, "Sno", "Sname", "ProdLevel2", G_Con, "") = False Then

                strsql = "select Sname,Sno  from ProdLevel2 Order by Sname"
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Sk_Selectionwindow(txtlevel2, strsql, "Lebel2 Name", G_Con, txtlevel3desc, Nothing, Nothing)
                SK_Strvalidate(txtlevel2, txtlevel2No, "Sno", "Sname", "ProdLevel2", G_Con, "")
            Else
                KeyF(eventArgs)
            End If
        End If
        strsql = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    Private Sub txtlevel2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel2.Leave
        On Error Resume Next
        txtlevel2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    ''' <summary>
    ''' A False from SK_Strvalidate cancels validation and keeps focus in txtlevel2. Cancel starts
    ''' from the incoming value, so an earlier cancel is never cleared here.
    ''' </summary>
    Private Sub txtlevel2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtlevel2.Validating
        On Error Resume Next
        Dim Cancel As Boolean = eventArgs.Cancel
        If SK_Strvalidate(txtlevel2, txtlevel2No, "Sno", "Sname", "ProdLevel2", G_Con, "") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtlevel3desc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel3desc.Enter
        On Error Resume Next
        txtlevel3desc.SelectAll()
        txtlevel3desc.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' Keyb sees every key first. Then Escape goes to Close while the name is blank and to
    ''' Accept/Modify once it has text.
    ''' </summary>
    Private Sub txtlevel3desc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtlevel3desc.KeyDown
        On Error Resume Next
        Keyb(eventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Trim(txtSname.Text) = "" Then
                Command3.Focus()
            Else
                Command1.Focus()
            End If
        End If
    End Sub

    Private Sub txtlevel3desc_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtlevel3desc.KeyPress
        On Error Resume Next
        ' Enter moves straight to Command1. The uppercasing below still runs for the same key.
        If Asc(eventArgs.KeyChar) = 13 Then Command1.Focus()
        If Asc(eventArgs.KeyChar) >= Asc("a") And Asc(eventArgs.KeyChar) <= Asc("z") Then
            eventArgs.KeyChar = ChrW(Asc(UCase(Chr(Asc(eventArgs.KeyChar)))))
        End If
    End Sub

    Private Sub txtlevel3desc_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlevel3desc.Leave
        On Error Resume Next
        txtlevel3desc.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Runs on every change to the text, both typed and set by code. Load, save and delete all set
    ''' it. Typing "12" therefore loads number 1 and then number 12. The order is
    ''' SK_CheckMultiIntSno, then SK_SavemultiIntSno, and last rKGetProdLavel3, which refills the
    ''' fields and sets Command1's caption.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txtno.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Txtno, Text11, "Sno", "Sname", "Prodlevel3", G_Con)
        SK_SavemultiIntSno(Txtno, "Sno", "Prodlevel3", G_Con)
        rKGetProdLavel3()
    End Sub

    Private Sub txtNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txtno.Enter
        On Error Resume Next
        Txtno.SelectAll()
        Txtno.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' Escape first asks Sk_MultiIntNoCreatable whether this computer may take the number. If not,
    ''' it shows which name P_Cl holds and keeps focus. If SK_SavemultiIntSno then succeeds, check2
    ''' is cleared and focus moves on as in the other Escape handlers. The inner Escape test is
    ''' always true at that point.
    ''' </summary>
    Private Sub txtNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyDown
        On Error Resume Next
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Sk_MultiIntNoCreatable(Txtno, "Sno", "Sname", "Prodlevel3", G_Con, P_Cl) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information, "Product Conversion")
                Txtno.Focus()
                Exit Sub
            End If
            If SK_SavemultiIntSno(Txtno, "Sno", "Prodlevel3", G_Con) Then
                If check2.CheckState = System.Windows.Forms.CheckState.Checked Then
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
    End Sub

    ''' <summary>
    ''' The three routines get the same event args in this order. Any change one makes to KeyChar or
    ''' Handled is what the next one sees.
    ''' </summary>
    Private Sub txtNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txtno.KeyPress
        On Error Resume Next
        KeyF(eventArgs)
        SK_SerialNoValidate(eventArgs, check2)
        KeyValidate(eventArgs)
    End Sub

    ''' <summary>
    ''' Every key released goes to JK_PrevMultiIntSno along with Txtno and the table. F2 also opens
    ''' a four-column list whose headers, widths and alignments line up by position with the SELECT
    ''' columns.
    ''' </summary>
    Private Sub Txtno_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyUp
        On Error GoTo L0
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim vHead, vWidth, vAlign As String
        Dim strsql As String
        JK_PrevMultiIntSno(KeyCode, Me.Txtno, "Sno", "Sname", "Prodlevel3", G_Con, Nothing, "", 0)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            vHead = "LEVEL3 NO,LEVEL3 NAME,LEVEL2 NAME,DESCRIPTION"
            vWidth = "1500,3000,3000,3000"
            vAlign = "1,1,1,1"
            ' The inner join lists only level-3 rows whose Level2no matches a ProdLevel2 row. A
            ' row with a missing parent does not appear.
            strsql = "SELECT ProdLevel3.Sno, ProdLevel3.Sname, ProdLevel2.Sname,ProdLevel3.leveldesc  FROM (ProdLevel3 INNER JOIN ProdLevel2 On ProdLevel3.Level2no = ProdLevel2.Sno)  order By ProdLevel3.Sname"
            Sk_MultiColSelectionWindow(Txtno, strsql, G_Con, txtSname, vHead, vWidth, vAlign, 1, 0, Nothing, "LIST OF LEVEL3", 1, 1, "", 0, Nothing, "", "", 0, "", 0)
        End If
        strsql = Nothing
        vHead = Nothing
        vWidth = Nothing
        vAlign = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    Private Sub txtNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txtno.Leave
        On Error Resume Next
        Txtno.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Leaving Txtno runs the same two checks as Escape. A number that cannot be taken cancels and
    ''' jumps past SK_SavemultiIntSno. A False from SK_SavemultiIntSno also cancels. A True clears
    ''' check2.
    ''' </summary>
    Private Sub txtNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Txtno.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo L0
        If Sk_MultiIntNoCreatable(Txtno, "Sno", "Sname", "Prodlevel3", G_Con, P_Cl) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information, "Product Conversion")
            Cancel = True
            GoTo EventExitSub
        End If
        If SK_SavemultiIntSno(Txtno, "Sno", "Prodlevel3", G_Con) = False Then
            Cancel = True
        Else
            If check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' The save prompts first, then moves the picture file, then writes the row, logs the action
    ''' and resets the screen based on Command1's caption. The row is opened with a static cursor
    ''' (3) and pessimistic locking (2). A RecordCount of 0 means a new row is added with the typed
    ''' number as Sno.
    ''' </summary>
    Public Sub rKSaveProdLavel3()
        On Error GoTo L0

        Dim buts2 As MsgBoxStyle
        Dim msg2, title2 As String
        Dim response2 As MsgBoxResult
        Dim i As Integer
        Dim rs As ADODB.Recordset
        Dim strsql As String
        Dim BackupDir As String
        ' In this form Command1.Text is only ever &Accept or &Modify, so the prompt and the image
        ' step always run.
        If Command1.Text = "&Accept" Or Command1.Text = "&Modify" Then
            ' Asked before anything is written, so No leaves the row, the image files and the
            ' screen as they were. Mid from position 2 drops the leading "&" of the caption.
            ' "&Accept" gives "    Accept !!! ", then a line break, then "Are You Sure ?".
            buts2 = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            msg2 = Command1.Text.Trim
            title2 = Space(4) & Mid(msg2, 2, msg2.Length) & " !!! " & Chr(13) & "Are You Sure ?"
            response2 = MsgBox(title2, buts2, "Product Conversion")
            If response2 = MsgBoxResult.No Then Exit Sub

            BackupDir = ""
            ' The picture is copied or deleted before the row is written, because this call turns
            ' txtPImagepath into the bare stored file name that the row takes as imgpath.
            RkCreatFolderForPrdLevel3Image(BackupDir)
        End If
        i = 0
        rs = New ADODB.Recordset
        ' The row is found in ProdLevel3 alone, without the join used for loading. A row whose
        ' parent is missing is therefore still found and updated, even though the screen showed
        ' &Accept.
        strsql = "Select * From ProdLevel3 Where Sno = (" & Val(Txtno.Text) & ")"
        rs.Open(strsql, G_Con, 3, 2)
        i = rs.RecordCount
        If i = 0 Then
            rs.AddNew()
        End If
        If i = 0 Then rs("Sno").Value = Val(Txtno.Text)

        ' A blank name leaves Sname unchanged. Command1_Click already refuses a blank name before
        ' calling here.
        If txtSname.Text.Trim <> "" Then rs("Sname").Value = txtSname.Text.Trim


        ' The parent is stored by number. An empty or non-numeric txtlevel2No gives 0 through Val.
        rs("Level2no").Value = Val(txtlevel2No.Text)
        rs("leveldesc").Value = Trim(txtlevel3desc.Text)
        rs("imgpath").Value = Trim(txtPImagepath.Text)

        ' A new row is committed with Update after AddNew. An existing row is written back with
        ' UpdateBatch limited to the current record.
        If i = 0 Then
            rs.Update()
        Else
            rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If i = 0 Then
            rs.Update()
        Else
            rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If Not rs Is Nothing Then rs.Close()


        ' The log gets "Entry" with code 1 for a new row and "Edit" with code 2 for an existing
        ' one. The delete uses code 3.
        WriteUserlog_Thread(IIf(i = 0, "Product Level 3 Entry", "Product Level 3 Edit"), Txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(i = 0, 1, 2), 0)
        ' After an Accept, the next number from SK_NewMultiIntSNo goes into Txtno, and its
        ' TextChanged reload clears the fields. txtlevel2 is cleared here because the reload
        ' leaves it alone when no row is found, and clearing it also sets txtlevel2No to 0.
        If Command1.Text = "&Accept" Then
            Txtno.Text = SK_NewMultiIntSNo("Sno", "Prodlevel3", G_Con, "", "")

            txtSname.Focus()
            txtlevel2.Text = ""

        ElseIf Command1.Text = "&Modify" Then
            ' After a Modify, the number and the table name are passed to
            ' dmDelModifiedCodeFrom_XMLList, the same call the delete makes, and focus returns to
            ' Txtno.
            Dim ImpExclass As New PMS_IEAUTO4.ClsAutoImportFile
            ImpExclass.dmDelModifiedCodeFrom_XMLList(Me.Txtno.Text, "Prodlevel3")
            ImpExclass = Nothing
            Txtno.Focus()
        End If
        buts2 = MsgBoxStyle.OkOnly
        msg2 = Nothing
        title2 = Nothing
        response2 = Nothing
        i = Nothing
        rs = Nothing
        strsql = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        ' Here a retry repeats the failing recordset call, such as the Open or the Update, after 2
        ' seconds for as long as the user chooses Retry. Any other error is shown and the save stops.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation, "Product Conversion") = MsgBoxResult.Cancel Then GoTo L1
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Product Conversion")
        End If
L1:
        ' A stopped save closes its recordset, so the row it locked is free again.
        If Not rs Is Nothing AndAlso rs.State = 1 Then
            If rs.EditMode <> 0 Then rs.CancelUpdate()
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clears the picture, the caption and every text field except the parent, then reads the row
    ''' joined to its parent. Found: fills the fields, loads the picture when imgpath is not null,
    ''' and sets &amp;Modify. Not found: sets &amp;Accept. An empty Txtno gives Val 0, so Sno 0 is
    ''' searched.
    ''' </summary>
    Public Sub rKGetProdLavel3()
        On Error GoTo L0
        Dim i As Integer
        Dim bRowe, browss As String
        Dim rs As ADODB.Recordset
        Dim strsql, strbrows, strrev As String
        strsql = ""

        txtPImagepath.Text = ""
        Picture1.BackgroundImageLayout = ImageLayout.None
        Picture1.BackgroundImage = Nothing
        Image3.Image = Nothing
        Picture1.BackgroundImageLayout = ImageLayout.None
        Picture1.BackgroundImage = Nothing
        bRowe = "B" & Chr(13) & Chr(10) & "R" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "W" & Chr(13) & Chr(10) & "S" & Chr(13) & Chr(10) & "E"
        strbrows = bRowe
        strrev = "R" & Chr(13) & Chr(10) & "E" & Chr(13) & Chr(10) & "M" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "V" & Chr(13) & Chr(10) & "E"
        browss = strrev
        ' The background image was set to Nothing just above, so the caption always resets to
        ' BROWSE here. rKReadProductLevel3Image later switches it to REMOVE if a picture loads.
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = strbrows
        Else
            Command17.Text = browss
        End If
        txtSname.Text = ""
        txtlevel3desc.Text = ""
        txtPImagepath.Text = ""
        ' txtRemoveimage is cleared on every load, so a REMOVE pressed for one number cannot
        ' delete the file of the next number loaded.
        txtRemoveimage.Text = ""

        rs = New ADODB.Recordset

        ' The aliases keep the two Sname columns apart. Looking up fields by name in ADO ignores
        ' case, so the later lookup "Level2Name" finds the alias "Level2name".
        strsql = "Select ProdLevel3.Level2no As Level2no,ProdLevel3.Sname As Level3Name,ProdLevel3.leveldesc as leveldesc, " _
       & " ProdLevel3.imgpath as imgpath,ProdLevel2.Sname As Level2name " _
       & " From (ProdLevel3 INNER JOIN ProdLevel2 On ProdLevel3.Level2No = ProdLevel2.Sno) " _
       & " Where ProdLevel3.Sno = (" & Val(Txtno.Text) & ")"

        rs.Open(strsql, G_Con, 3, 2)
        i = rs.RecordCount
        ' Through the inner join, a ProdLevel3 row whose Level2no has no matching ProdLevel2 row
        ' returns nothing. It then shows as blank with &Accept.
        If i > 0 Then
            If Not IsDBNull(rs("Level3Name").Value) Then
                txtSname.Text = rs("Level3Name").Value
            Else
                txtSname.Text = ""
            End If
            If Not IsDBNull(rs("Level2no").Value) Then
                txtlevel2No.Text = Val(rs("Level2no").Value)
            Else
                txtlevel2No.Text = 0
            End If
            If Not IsDBNull(rs("Level2Name").Value) Then
                txtlevel2.Text = rs("Level2Name").Value
            Else
                txtlevel2.Text = ""
            End If
            If Not IsDBNull(rs("leveldesc").Value) Then
                txtlevel3desc.Text = rs("leveldesc").Value
            Else
                txtlevel3desc.Text = ""
            End If

            ' A stored empty string is not null, so it still calls the image reader. That reader
            ' skips blank values itself.
            If Not IsDBNull(rs("imgpath").Value) Then
                txtPImagepath.Text = rs("imgpath").Value
                Call rKReadProductLevel3Image()
            Else
                txtPImagepath.Text = ""
            End If
            Command1.Text = "&Modify"
        Else
            Command1.Text = "&Accept"
        End If

        If Not rs Is Nothing Then rs.Close()
        i = Nothing
        bRowe = Nothing
        strbrows = Nothing
        strrev = Nothing
        strsql = Nothing
        rs = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' A level-3 row cannot be deleted while any ProdLevel4 row has this number in Level3no. That
    ''' count is taken before the user is asked anything. On Yes, the image file is deleted first,
    ''' then the row. The screen is then reloaded for the same number.
    ''' </summary>
    Public Sub rKDeleteProdLavel3()
        On Error GoTo L0
        Dim i As Integer
        Dim rs As ADODB.Recordset
        Dim strsql, strMsg As String
        strMsg = ""
        rs = New ADODB.Recordset
        strsql = "Select * From ProdLevel4 Where Level3no = (" & Val(Txtno.Text) & ")"
        ' This read only counts child rows, so no lock type is given.
        rs.Open(strsql, G_Con, 3, LockTypeEnum.adLockUnspecified)
        i = rs.RecordCount
        If i > 0 Then
            MsgBox("First Delete All Product Level4 Under This Level ???", MsgBoxStyle.Information)
            Txtno.Focus()
            rs.Close()
            Exit Sub
        End If
        If Not rs Is Nothing Then rs.Close()
        strMsg = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If strMsg = vbYes Then
            Dim ImpExclass As New PMS_IEAUTO4.ClsAutoImportFile
            ImpExclass.dmDelModifiedCodeFrom_XMLList(Me.Txtno.Text, "Prodlevel3")
            ImpExclass = Nothing
            ' The image file is deleted before the row, because RkDeleteProductlevel3Img finds the
            ' file name by reading imgpath from that row.
            Call RkDeleteProductlevel3Img()
            strsql = "Select * From ProdLevel3 Where Sno = (" & Val(Txtno.Text) & ")"
            rs.Open(strsql, G_Con, 3, 2)
            i = rs.RecordCount
            If i > 0 Then
                ' Only the current record is deleted, the single row whose Sno matches. The log
                ' entry is written only when a row was found.
                rs.Delete(ADODB.AffectEnum.adAffectCurrent)
                WriteUserlog_Thread("Product Level 3 Delete", Txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)

            End If
            If Not rs Is Nothing Then rs.Close()
            ' For number 42, Txtno becomes "" (a load of Sno 0) and then "42" again. This second
            ' TextChanged reloads a number that no longer has a row, so the fields clear and the
            ' caption becomes &Accept.
            strsql = Txtno.Text
            Txtno.Text = ""
            Txtno.Text = strsql
            Txtno.Focus()
            txtlevel2.Text = ""
        End If
        strMsg = Nothing
        i = 0
        strsql = Nothing
        rs = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        ' Here a locked-record error shows a Retry/Cancel prompt. Cancel leaves the delete at
        ' once, and Retry waits 2 seconds and runs the failing statement again. Other errors are
        ' logged and the delete carries on with the next statement.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation, "Product Conversion") = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    Private Sub txtSname_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSname.Enter
        On Error Resume Next
        txtSname.SelectAll()
        txtSname.BackColor = System.Drawing.Color.Lime
    End Sub

    ''' <summary>
    ''' Escape goes to Close while the name is blank and to Accept/Modify once it has text. Keyb
    ''' then receives the key as well.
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

    Private Sub txtSname_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSname.KeyPress
        On Error Resume Next
        ' KeyF sees the key before it is uppercased below.
        KeyF(eventArgs)

        If Asc(eventArgs.KeyChar) >= Asc("a") And Asc(eventArgs.KeyChar) <= Asc("z") Then
            eventArgs.KeyChar = ChrW(Asc(UCase(Chr(Asc(eventArgs.KeyChar)))))
        End If
    End Sub

    Private Sub txtSname_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSname.Leave
        On Error Resume Next
        txtSname.BackColor = System.Drawing.Color.White
    End Sub


    ''' <summary>
    ''' Opens the file dialog in WArea with a picture filter. A chosen file is shown in target and
    ''' Image3, and its full path goes into target.Tag and txtPImagepath, where the save picks it
    ''' up. Because Image3 has just been set, the caption test below switches Command17 to REMOVE
    ''' after a successful choice.
    ''' </summary>
    Public Sub rKIdProdL3Browse(ByRef target As System.Windows.Forms.PictureBox, Optional ByRef target1 As System.Windows.Forms.PictureBox = Nothing)
        On Error GoTo L0
        Dim bRowe, browss As String
        With cd1Open
            .InitialDirectory = WArea
            .Filter = "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then .FileName = ""
            ' A cancelled dialog leaves FileName empty. An empty FileName means no file was
            ' chosen, and nothing changes.
            If .FileName = "" Then
            Else
                target.Tag = .FileName
                Dim strCurrentfil As String = target.Tag
                target.Image = ImageFromFileCopy(.FileName)
                Image3.Image = ImageFromFileCopy(.FileName)

                txtPImagepath.Text = ""
                txtPImagepath.Text = strCurrentfil

                bRowe = "B" & Chr(13) & Chr(10) & "R" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "W" & Chr(13) & Chr(10) & "S" & Chr(13) & Chr(10) & "E"
                ' In this method browss holds BROWSE and strbrows holds REMOVE, the reverse of the
                ' other handlers. The test reads Picture1.BackgroundImage and Image3.Image, which this
                ' method sets.
                browss = bRowe
                Dim strrev As String = "R" & Chr(13) & Chr(10) & "E" & Chr(13) & Chr(10) & "M" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "V" & Chr(13) & Chr(10) & "E"
                Dim strbrows As String = strrev
                If IsNothing(Picture1.BackgroundImage) AndAlso IsNothing(Image3.Image) Then
                    Command17.Text = browss
                Else
                    Command17.Text = strbrows
                End If
            End If
        End With
        If IsNothing(target.Image) Then Exit Sub
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Runs from the save. When txtPImagepath has a value, the picture is copied into
    ''' WArea\ProductPhotograph as imgL3 plus the six-digit number, keeping the source extension,
    ''' and txtPImagepath is replaced by the bare file name. When txtPImagepath is empty but
    ''' txtRemoveimage has a value, the file named by the row's current imgpath is deleted instead.
    ''' </summary>
    Public Sub RkCreatFolderForPrdLevel3Image(Optional ByRef PrdImageName As String = "")
        On Error GoTo L0
        Dim ID_Val As Integer = Val(Txtno.Text)
        Dim fso As New IWshRuntimeLibrary.FileSystemObjectClass
        Dim Archivos As IWshRuntimeLibrary.FileSystemObject
        Dim File As IWshRuntimeLibrary.FileSystemObject
        Dim strNewName As String

        Archivos = New IWshRuntimeLibrary.FileSystemObjectClass
        File = New IWshRuntimeLibrary.FileSystemObjectClass
        Dim wdir As String
        Dim wdir2 As String
        Dim pictypeccha As String
        Dim filearr() As String
        Dim Filea As String
        Dim oArchivo() As String
        Dim Archivon As String
        Dim rs As ADODB.Recordset
        Dim exist_Image_File As New IWshRuntimeLibrary.FileSystemObject
        Dim str As String
        Dim editimg As String

        ' The folder test and create is repeated three times with the same path. Any one of them
        ' makes sure the folder exists before the copy.
        If Not txtPImagepath.Text.Trim.Length = 0 Then
            wdir = WArea
            wdir2 = WArea & "\ProductPhotograph"
            If Not (fso.FolderExists(wdir2)) Then
                fso.CreateFolder(wdir2)
            End If

            wdir2 = WArea & "\ProductPhotograph"
            If Not (fso.FolderExists(wdir2)) Then
                fso.CreateFolder(wdir2)

            End If

            wdir2 = WArea & "\ProductPhotograph"
            If Not (fso.FolderExists(wdir2)) Then
                fso.CreateFolder(wdir2)
            End If
            ' The extension comes without its dot, so "C:\pics\a.png" gives "png". A path with no
            ' extension gives an empty string and a name ending in ".".
            pictypeccha = fso.GetExtensionName(txtPImagepath.Text)
            fso = Nothing


            ' Format pads the number to six digits. Number 42 with "C:\pics\a.png" gives
            ' WArea\ProductPhotograph\imgL3000042.png.
            strNewName = WArea & "\ProductPhotograph\imgL3" & Format(ID_Val, "000000") & "." & pictypeccha
            filearr = Split(txtPImagepath.Text, "\")
            Filea = txtPImagepath.Text
            ' When the target already exists, txtPImagepath may hold the stored name loaded from
            ' the row, such as "imgL3000042.png". Joined to the folder, it equals the target, so
            ' nothing is copied. Any other path is copied over the existing file. Option Compare
            ' Text makes this equality test ignore case.
            If Archivos.FileExists(strNewName) Then

                Filea = wdir2 & "\" & Filea
                If Filea = strNewName Then
                Else

                    Filea = txtPImagepath.Text
                    File.CopyFile(Filea, strNewName, True)
                End If

            Else
                File.CopyFile(Filea, strNewName, True)
            End If

            Archivos = Nothing
            File = Nothing
            ' Only the last part after the final backslash is kept, so the row stores
            ' "imgL3000042.png" and not the full path.
            oArchivo = Split(strNewName, "\")
            Archivon = oArchivo(UBound(oArchivo))
            txtPImagepath.Text = Archivon
        Else
            ' txtRemoveimage is filled only by the REMOVE action of Command17_Click. With no new
            ' picture and no removal, neither branch does anything.
            If Not txtRemoveimage.Text.Trim.Length = 0 Then
                wdir2 = WArea & "\ProductPhotograph"
                rs = New Recordset
                str = ID_Val.ToString.ToString
                If rs.State = 1 Then
                    rs.Close()
                End If
                editimg = "Select imgpath from ProdLevel3 Where Sno=" & str

                If editimg Is Nothing Then editimg = ""
                rs.Open(editimg, G_Con, 3, 2)
                ' A new number has no row yet, so EOF is true and no file is deleted.
                If Not rs.EOF Then
                    If Not IsDBNull(rs("imgpath").Value) Then
                        strNewName = wdir2 & "\" & rs("imgpath").Value
                        If exist_Image_File.FileExists(strNewName) Then exist_Image_File.DeleteFile(strNewName, False)
                    End If
                End If
                If rs.State = 1 Then rs.Close()
                exist_Image_File = Nothing
            End If

        End If
        wdir = Nothing
        wdir2 = Nothing
        ID_Val = 0
        pictypeccha = Nothing
        filearr = Nothing
        Filea = Nothing
        oArchivo = Nothing
        Archivon = Nothing
        rs = Nothing
        str = Nothing
        editimg = Nothing

        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Joins the row's imgpath to the ProductPhotograph folder and deletes that file if it exists.
    ''' A missing row or a null imgpath leaves everything as it is.
    ''' </summary>
    Public Sub RkDeleteProductlevel3Img()
        On Error GoTo L0
        Dim wdir2 As String
        Dim ID_Val As Integer
        Dim rs As ADODB.Recordset
        rs = New Recordset
        wdir2 = WArea & "\ProductPhotograph"
        Dim exist_Image_File As New IWshRuntimeLibrary.FileSystemObject
        ID_Val = Val(Txtno.Text)
        Dim str As String = ID_Val.ToString
        Dim editimg As String
        Dim ImgPath As String
        If rs.State = 1 Then
            rs.Close()
        End If
        editimg = "Select imgpath from ProdLevel3 Where Sno=" & str

        If editimg Is Nothing Then editimg = ""
        rs.Open(editimg, G_Con, 3, 2)
        If Not rs.EOF Then
            If Not IsDBNull(rs("imgpath").Value) Then
                ImgPath = wdir2 & "\" & rs("imgpath").Value
                If exist_Image_File.FileExists(ImgPath) Then
                    exist_Image_File.DeleteFile(ImgPath, False)
                End If
            End If
        End If
        If rs.State = 1 Then rs.Close()
        exist_Image_File = Nothing
        editimg = Nothing
        str = Nothing
        ID_Val = 0

        wdir2 = Nothing
        rs = Nothing
        ImgPath = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the stored picture for the current number into Image3 and into Picture1's background,
    ''' then sets Command17 to REMOVE if Picture1 got a background and to BROWSE if not.
    ''' </summary>
    Public Sub rKReadProductLevel3Image()
        On Error GoTo L0
        Dim ID_Val As Integer
        Dim rs As ADODB.Recordset
        Dim Sfilename As String
        Dim Str As String

        rs = New ADODB.Recordset

        ID_Val = Val(Txtno.Text)
        Str = ID_Val.ToString
        If rs.State = 1 Then
            rs.Close()
        End If
        Dim editimg As String = "Select * from ProdLevel3 Where Sno=" & Str
        If editimg Is Nothing Then editimg = ""

        ' Lock type -1 leaves the lock unspecified. This query only reads imgpath.
        rs.Open(editimg, G_Con, 3, -1)
        Dim Shead() As String
        Dim ImagFname As String
        Dim fso As IWshRuntimeLibrary.FileSystemObject
        If Not rs.EOF Then
            ' ToString on a DBNull value gives an empty string, so a null imgpath counts as blank
            ' and nothing is loaded.
            If Not rs("imgpath").Value.ToString.Trim = "" Then
                Shead = Split(rs("imgpath").Value, "\")
                ImagFname = Shead(UBound(Shead))

                Sfilename = ""
                Sfilename = WArea & "\ProductPhotograph\" & ImagFname
                Dim extinfo As String
                fso = New IWshRuntimeLibrary.FileSystemObject
                extinfo = fso.GetExtensionName(Sfilename)
                fso = Nothing
                ' The file name is rebuilt from the record number, and only the extension comes
                ' from the stored imgpath. Sno 42 with imgpath "imgL3000042.jpg" loads
                ' WArea\ProductPhotograph\imgL3000042.jpg. If the file is missing, reading it throws
                ' and the handler logs it. Resume Next then carries on, and the button stays
                ' BROWSE because no background was set.
                Sfilename = WArea & "\ProductPhotograph\" _
                            & "imgL3" & Format(Val(Str), "000000") & "." & extinfo
                ' Each box gets its own image built from a copy of the file's bytes in memory, so
                ' the file itself is not held open and can later be deleted or overwritten.
                Image3.Image = ImageFromFileCopy(Sfilename)
                Picture1.BackgroundImageLayout = ImageLayout.None
                Picture1.BackgroundImage = ImageFromFileCopy(Sfilename)
            End If
        End If
        If rs.State = 1 Then rs.Close()
        Dim bRowe, browss As String
        bRowe = "B" & Chr(13) & Chr(10) & "R" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "W" & Chr(13) & Chr(10) & "S" & Chr(13) & Chr(10) & "E"
        browss = bRowe
        Dim strrev As String = "R" & Chr(13) & Chr(10) & "E" & Chr(13) & Chr(10) & "M" & Chr(13) & Chr(10) & "O" & Chr(13) & Chr(10) & "V" & Chr(13) & Chr(10) & "E"
        Dim strbrows As String = strrev

        ' Only Picture1's background is tested. An image loaded into Image3 alone does not switch
        ' the caption to REMOVE.
        If IsNothing(Picture1.BackgroundImage) Then
            Command17.Text = bRowe
        Else
            Command17.Text = strbrows
        End If

        ID_Val = 0
        Str = Nothing
        Sfilename = Nothing
        editimg = Nothing
        Shead = Nothing
        ImagFname = Nothing
        Exit Sub
L0:
        Dim st As StackTrace = New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim fun As String = ""
        For Each sf As StackFrame In st.GetFrames
            fun = sf.GetMethod.Name & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel3SaveErr.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fun & vbNewLine, True)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Focus is set once the form is on screen, which puts the cursor in Txtno when the form opens.
    ''' </summary>
    Private Sub JK_FrmProductlevel3JK_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        On Error Resume Next
        Txtno.Focus()
    End Sub

    ''' <summary>
    ''' Clears P_Cl before the form goes away and asks the garbage collector to run.
    ''' </summary>
    Private Sub JK_FrmProductlevel3JK_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        P_Cl = Nothing

        GC.Collect()

    End Sub

    Private Sub txtlevel3desc_TextChanged(sender As Object, e As EventArgs) Handles txtlevel3desc.TextChanged

    End Sub

    ''' <summary>
    ''' A second FormClosed handler. Both it and Rk_FrmProductLevel3_FormClosed run when the form
    ''' closes.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim jk As jkMemoryCleaner = New jkMemoryCleaner
        jk.FlushMem()
    End Sub

End Class
