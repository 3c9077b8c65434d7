' Maintains rows of the ProdLevel2 table, each keyed by an integer Sno and linked to a ProdLevel1
' row through Level1no, with an optional picture file under the work area's ProductPhotograph
' folder. Every change to Txtno's text passes the number through the shared Sno helpers and then
' ReadProductleve2. ReadProductleve2 fills the fields and sets btnaccept to "&Modify" for a stored
' row or "&Accept" for a new one. SK_AcceptProdLevel2no validates, confirms, copies or deletes the
' picture file, then writes the row. SK_Deleteprodlevel2no refuses while ProdLevel3 rows point at
' the number. Option Compare Text makes every string = test here ignore case.
Option Compare Text
''' <summary>
''' State lives in the controls: Txtno holds the key, txtlevel1No the parent number, txtPImagepath
''' the picture path to save, and txtRemoveimage a stored picture name queued for deletion on the
''' next Accept.
''' </summary>
Public Class pmsFrmProdLevel2
    ''' <summary>
    ''' Set to the computer's name in Load and passed to Sk_MultiIntNoCreatable; the "No Reserved
    ''' By" messages show whatever it holds after that call, and FormClosing clears it.
    ''' </summary>
    Dim P_Cl As String
    Dim Check2
    ''' <summary>
    ''' Starts True so Load runs ResizeSelectionFormjk once; Load then sets it False, so a later
    ''' Load on the same instance skips the resize.
    ''' </summary>
    Dim AllowResize As Boolean = True

    ''' <summary>
    ''' Opens the ProdLevel1 picker sorted by name, then passes txtlevel1 and txtlevel1No to
    ''' SK_Strvalidate against ProdLevel1's Sno and Sname columns, the same pair of calls that Enter
    ''' makes in txtlevel1_KeyPress.
    ''' </summary>
    Private Sub txtlevel1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlevel1.DoubleClick
        On Error GoTo L0
        Dim Str As String = ""
        Str = "select Sname,Sno  from ProdLevel1 Order by Sname"
        ' A new Sk_FrmSelectionJK is assigned before each call to Sk_Selectionwindow, so every
        ' opening of the picker starts from a fresh selection form.
        Sk_FrmSelection = New Sk_FrmSelectionJK()
        Sk_Selectionwindow(txtlevel1, Str, "Lebel1 Name", G_Con, Me.txtdesc, Nothing, Nothing)
        SK_Strvalidate(txtlevel1, txtlevel1No, "Sno", "Sname", "ProdLevel1", G_Con, "")
        Str = Nothing
        Exit Sub
' Unlike the other handlers, this one writes with append set to False, so the log file is replaced
' by this single entry; it records only the trace text and error number and makes no retry.
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = st.ToString()
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", " LN: -" & ThisLineNumber & Err.Number.ToString, False)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Each input box turns lime while focused and gets its own colour back in LostFocus; SelectAll
    ''' lets the first keystroke replace the whole value.
    ''' </summary>
    Private Sub txtlevel1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlevel1.GotFocus
        On Error Resume Next
        Me.txtlevel1.SelectAll()
        Me.txtlevel1.BackColor = Color.Lime
    End Sub

    Private Sub txtlevel1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlevel1.KeyPress
        On Error GoTo L0
        ' Codes 97 to 122 are the letters a to z; for example q (113) is replaced by Q before the
        ' box receives it, so typed Level1 names arrive in capitals.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        Dim Str As String = ""
        ' Enter (code 13) with a blank box, or with a name SK_Strvalidate rejects, opens the
        ' ProdLevel1 picker instead of moving on; only an accepted name reaches KeyF.
        If Asc(e.KeyChar) = 13 Then
            If Me.txtlevel1.Text.Trim = "" Or SK_Strvalidate(txtlevel1, txtlevel1No, "Sno", "Sname", "ProdLevel1", G_Con, "") = False Then
                Str = "select Sname,Sno  from ProdLevel1 Order by Sname"
                Sk_FrmSelection = New Sk_FrmSelectionJK()
                Sk_Selectionwindow(txtlevel1, Str, "Lebel1 Name", G_Con, Me.txtdesc, Nothing, Nothing)
                SK_Strvalidate(txtlevel1, txtlevel1No, "Sno", "Sname", "ProdLevel1", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        Str = Nothing
        Exit Sub
' Right keeps just the last eight characters of the trace text, and the loop overwrites strFunName
' on each pass, so only the method name of the trace's last frame is logged.
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        ' An error whose text contains "currently locked" or "Could not update" is appended to the
        ' log, waited on for two seconds and retried by Resume at the same statement with no limit
        ' on attempts; any other error is logged and Resume Next carries on after the failed
        ' statement.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    Private Sub txtlevel1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlevel1.LostFocus
        On Error Resume Next
        ' Restores the cream background (255, 255, 192) that marks txtlevel1 as a lookup field,
        ' rather than the white used by the plain text boxes.
        Me.txtlevel1.BackColor = Color.FromArgb(255, 255, 192)
    End Sub

    '***************************CODING OF FOR SERIAL NUMBER OF SNAME****************


    Private Sub Txtno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtno.GotFocus
        On Error Resume Next
        Me.Txtno.SelectAll()
        Me.Txtno.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Escape is the keyboard way out of the number box: it runs the same availability check and
    ''' save as Txtno_Validating, then moves to btnaccept; a blank name sends focus to btnclose
    ''' instead, because that test runs last.
    ''' </summary>
    Private Sub Txtno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' A False answer means the number cannot be used from this machine; focus stays on
            ' Txtno and the message names P_Cl.
            If Sk_MultiIntNoCreatable(Txtno, "Sno", " ", "Prodlevel2", G_Con, P_Cl) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information)
                Txtno.Focus()
            Else
                If SK_SavemultiIntSno(Txtno, "Sno", "Prodlevel2", G_Con) = True Then

                    ' Clearing CheckBox1 here means the Validating pass that follows when focus
                    ' leaves Txtno skips its extra ReadProductleve2 call.
                    If CheckBox1.Checked = True Then
                        CheckBox1.Checked = False
                    End If
                    btnaccept.Focus()
                End If
            End If
            If Me.txtname.Text = "" Then
                btnclose.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each key goes through KeyF, then SK_SerialNoValidate with CheckBox1, then KeyValidated, in
    ''' that order; On Error Resume Next lets the later calls run even if an earlier one fails.
    ''' </summary>
    Private Sub Txtno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtno.KeyPress
        On Error Resume Next
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidated(e)
    End Sub

    ''' <summary>
    ''' Every key release is first handed to JK_PrevMultiIntSno with its key code; F2 additionally
    ''' opens a multi-column list of all ProdLevel2 rows to pick a number from.
    ''' </summary>
    Private Sub Txtno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtno.KeyUp
        On Error GoTo L0
        Dim Str As String, GFieldsNm As String, GFieldswd As String, GFieldsAlign As String, CenFieldsStr As Boolean
        Dim ASC_DSC As Boolean
        JK_PrevMultiIntSno(e.KeyCode, Me.Txtno, "sno", "Sname", "Prodlevel2", G_Con, Nothing, "", 0)
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            Dim Asf As New ADODB.Recordset
            ' parameter.comboascdsc chooses the list order: True or NULL gives ascending Sno,
            ' False gives descending, so Sno values 3, 7 and 12 list as 12, 7, 3 when it is False.
            Asf.Open("select parameter.comboascdsc as ASDS From parameter", G_Con, 3, 2)
            If Not IsDBNull(Asf.Fields("ASDS").Value) Then
                ASC_DSC = Asf.Fields("ASDS").Value
            Else
                ASC_DSC = True
            End If
            If Not Asf Is Nothing Then
                Asf.Close()
            End If


            If ASC_DSC = True Then
                Str = _
                "SELECT ProdLevel2.Sno, ProdLevel2.Sname,ProdLevel2.Level1no,ProdLevel2.leveldesc " & _
                " FROM ProdLevel2  order By ProdLevel2.Sno"
            Else
                Str = _
                "SELECT ProdLevel2.Sno, ProdLevel2.Sname,ProdLevel2.Level1no, ProdLevel2.leveldesc " & _
                " FROM ProdLevel2  order By ProdLevel2.Sno desc"
            End If
            GFieldsNm = "LEVEL1 NO,LEVEL2 NAME,DESCRIPTION"
            GFieldswd = "1500,3000,3000,3000"
            GFieldsAlign = "1,1,1,1"
            ' If this call changes Txtno.Text, Txtno_TextChanged fires and reloads the form for
            ' the chosen number.
            Sk_MultiColSelectionWindow(Txtno, Str, G_Con, Me.Txtno, GFieldsNm, GFieldswd, GFieldsAlign, 0, 0, Nothing, "LIST OF LEVEL2", 1, 1, Str, 0, Nothing, "", "", 0, "", 0)
        End If
        Str = Nothing
        GFieldsNm = Nothing
        GFieldswd = Nothing
        GFieldsAlign = Nothing
        ASC_DSC = Nothing
        Exit Sub
' Same lock-retry and log-then-continue handling as in txtlevel1_KeyPress.
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next

    End Sub

    ''' <summary>
    ''' Txtno, txtname and txtdesc return to white when they lose focus.
    ''' </summary>
    Private Sub Txtno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtno.LostFocus
        On Error Resume Next
        Me.Txtno.BackColor = Color.White
    End Sub

    '*************************END OF CODING FOR SERIAL NUMBER OF SNAME****************


    Private Sub txtSname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.GotFocus
        On Error Resume Next
        Me.txtname.SelectAll()
        Me.txtname.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Escape jumps to btnaccept once a name has been typed and to btnclose while it is blank;
    ''' every key, Escape included, is then passed to Keyb.
    ''' </summary>
    Private Sub txtSname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If Trim(Me.txtname.Text) = "" Then
                btnclose.Focus()
            Else
                btnaccept.Focus()
            End If
        End If
        Keyb(e)
    End Sub

    ''' <summary>
    ''' KeyF sees the key before the case change; a lower-case letter such as m (109) is then stored
    ''' as M.
    ''' </summary>
    Private Sub txtSname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        On Error Resume Next
        KeyF(e)
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
    End Sub

    Private Sub txtSname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.LostFocus
        On Error Resume Next
        Me.txtname.BackColor = Color.White
    End Sub

    Private Sub txtlevel1No_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlevel1No.GotFocus
        On Error Resume Next
        Me.txtlevel1No.SelectAll()
        Me.txtlevel1No.BackColor = Color.Lime
    End Sub

    Private Sub txtlevel1No_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlevel1No.LostFocus
        On Error Resume Next
        ' txtlevel1No takes the form's own background when unfocused, so it reads as a filled-in
        ' value beside txtlevel1.
        Me.txtlevel1No.BackColor = Me.BackColor
    End Sub

    Private Sub txtlevel2desc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc.GotFocus
        On Error Resume Next
        Me.txtdesc.SelectAll()
        Me.txtdesc.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Escape from the description moves to the picture button, the next step in the keyboard
    ''' order.
    ''' </summary>
    Private Sub txtlevel2desc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesc.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            btnbrowser.Focus()
        End If
        Keyb(e)
    End Sub

    Private Sub txtlevel2desc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesc.KeyPress
        On Error Resume Next
        ' Enter moves focus to btnaccept without saving; the write only happens when btnaccept is
        ' clicked.
        If Asc(e.KeyChar) = 13 Then
            btnaccept.Focus()
        End If
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
    End Sub

    Private Sub txtlevel2desc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc.LostFocus
        On Error Resume Next
        Me.txtdesc.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' MsgBox's result is stored as text in resp, so Yes becomes "6", and the comparison with vbYes
    ''' converts both sides to numbers to match it.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Dim resp As String
        resp = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
        If resp = vbYes Then
            ' AutoValidate is turned off before Close so the Validating handlers on Txtno and
            ' txtlevel1, which set e.Cancel for an unavailable number or an unknown Level1 name,
            ' cannot hold the form open.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        resp = Nothing
    End Sub

    Private Sub btnclose_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.GotFocus
        On Error Resume Next
        Me.btnclose.BackColor = Color.Orange
    End Sub

    ''' <summary>
    ''' Escape on Close goes back to the number box, so the keyboard path can cycle from the buttons
    ''' back to the start.
    ''' </summary>
    Private Sub BtnClose_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnclose.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub

    Private Sub txtlevel1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlevel1.Validated
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Runs on every change, including each typed digit and every assignment from code, so typing
    ''' 125 loads the rows for 1, 12 and 125 in turn; the order is SK_CheckMultiIntSno with txtno1,
    ''' then SK_SavemultiIntSno, then ReadProductleve2.
    ''' </summary>
    Private Sub Txtno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtno.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Txtno, txtno1, "Sno", "Sname", "Prodlevel2", G_Con)
        SK_SavemultiIntSno(Txtno, "Sno", "Prodlevel2", G_Con)
        ReadProductleve2()
    End Sub

    ''' <summary>
    ''' Writes the form's values into the ProdLevel2 row for Txtno's number, adding the row when
    ''' none exists, then logs Entry with action code 1 or Edit with code 2 through
    ''' WriteUserlog_Thread.
    ''' </summary>
    Public Sub rKSaveProdLavel2()
        On Error GoTo L0
        If btnaccept.Text = "Accept" Or btnaccept.Text = "Modify" Then

        End If

        Dim FoundRec As Integer = 0
        Dim StrSave As String
        Dim rsSave As New ADODB.Recordset
        ' Val reads only leading digits, so "15A" targets row 15 and a blank box targets row 0.
        StrSave = "Select * From ProdLevel2 Where Sno = (" & Val(Txtno.Text) & ")"
        rsSave.Open(StrSave, G_Con, 3, 2)
        FoundRec = rsSave.RecordCount
        ' Cursor type 3 is a static cursor, so RecordCount is the real count; AddNew and the Sno
        ' assignment run only for a new row, leaving an existing key as it is.
        If FoundRec = 0 Then
            rsSave.AddNew()
        End If
        If FoundRec = 0 Then

            rsSave.Fields("Sno").Value = Val(Txtno.Text)
        End If
        ' A blank name leaves the stored Sname unchanged on an existing row.
        If Me.txtname.Text.Trim <> "" Then
            rsSave.Fields("Sname").Value = Me.txtname.Text.Trim
        End If
        ' Here Level1no and leveldesc are written unconditionally, so a blank description clears
        ' the stored one and a blank txtlevel1No stores 0, unlike SK_AcceptProdLevel2no.
        rsSave.Fields("Level1no").Value = Val(txtlevel1No.Text)
        rsSave.Fields("leveldesc").Value = Trim(txtdesc.Text)

        ' The path saved depends on Picture1 holding an image; with none, imgpath becomes an empty
        ' string.
        If Picture1.Image IsNot Nothing Then
            rsSave.Fields("imgpath").Value = Trim(txtPImagepath.Text)
        Else
            rsSave.Fields("imgpath").Value = ""
        End If
        If FoundRec = 0 Then
            rsSave.Update()
        Else
            rsSave.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If FoundRec = 0 Then
            rsSave.Update()
        Else
            rsSave.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If Not rsSave Is Nothing Then
            rsSave.Close()
        End If
        ' IIf picks both the log text and the action code from FoundRec: 0 gives "Product Level 2
        ' Entry" with 1, anything else "Product Level 2 Edit" with 2.
        WriteUserlog_Thread(IIf(FoundRec = 0, "Product Level 2 Entry", "Product Level 2 Edit"), Txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(FoundRec = 0, 1, 2), 0)
        ' Putting a new number into Txtno raises TextChanged, which clears the form for the next
        ' entry.
        If btnaccept.Text = "Accept" Then
            Txtno.Text = SK_NewMultiIntSNo("Sno", "Prodlevel2", G_Con, "", "")
            txtname.Focus()
        Else
            Txtno.Focus()
        End If

        FoundRec = 0
        StrSave = Nothing
        rsSave = Nothing

        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        ' A lock is retried for as long as the user chooses Retry. Any other error is shown and
        ' the save stops, so the form does not move on as if the row were written.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Product Conversion")
        End If
    End Sub


    ''' <summary>
    ''' Sets the form up for the number in Txtno: every field and the picture are cleared first,
    ''' then a matching ProdLevel2 row fills them and selects Modify mode, while no match selects
    ''' Accept mode with Delete disabled.
    ''' </summary>
    Private Sub ReadProductleve2()
        On Error GoTo L0
        Dim rsProductlevel As New ADODB.Recordset
        Dim Found As Integer
        Dim PrdleveL2 As String = ""
        Dim FlagP As Boolean
        Dim v_lno As String

        ' Clearing txtPImagepath first keeps a row with no stored picture from inheriting the
        ' previous row's path, which the next Accept would otherwise save.
        txtPImagepath.Text = ""
        ' Append Picturebox
        Picture1.BackgroundImageLayout = ImageLayout.None
        Picture1.BackgroundImage = Nothing
        image3.Image = Nothing
        Picture1.BackgroundImageLayout = ImageLayout.None
        Picture1.BackgroundImage = Nothing
        Dim BW As String = "BROWSE"
        Dim RW As String = "REMOVE"
        If IsNothing(Picture1.BackgroundImage) = True Then
            btnbrowser.Text = BW
        Else
            btnbrowser.Text = RW
        End If

        txtname.Text = ""
        txtlevel1.Text = ""
        txtdesc.Text = ""
        ' NOIMAGE.JPG from the img folder under the start-up path stays shown until a stored
        ' picture loads; Image.FromFile raises an error if it is missing, which the handler logs
        ' before continuing.
        image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
        Dim BW2 As String = "BROWSE"
        btnbrowser.Text = BW2
        ' Val turns a blank or non-numeric number into 0, so the query then looks for Sno 0.
        PrdleveL2 = "select Sno,Sname,Level1no, leveldesc,imgpath" &
                 " from ProdLevel2 where Sno=" & Val(Txtno.Text) & " "
        rsProductlevel.Open(PrdleveL2, G_Con, 3, 2)
        ' A count above 0 selects Modify mode below; 0 selects Accept mode.
        Found = rsProductlevel.RecordCount

        If Found > 0 Then
            ' A row with a NULL Sname still counts as existing, so Modify mode is chosen, but its
            ' other fields stay blank and the placeholder is shown.
            If IsDBNull(rsProductlevel.Fields("Sname").Value) = False Then
                Dim rsGstChk As New ADODB.Recordset

                txtname.Text = rsProductlevel.Fields("Sname").Value.ToString.Trim

                ' The Level1 name comes from ProdLevel1 by this row's Level1no; when no ProdLevel1
                ' row matches, txtlevel1 stays blank while txtlevel1No still shows the stored
                ' number.
                v_lno = "select sno, Sname from ProdLevel1 where sno = " & Val(rsProductlevel.Fields("Level1no").Value) & " "
                rsGstChk.Open(v_lno, G_Con, 3, 2)
                If rsGstChk.RecordCount > 0 Then
                    If IsDBNull(rsGstChk.Fields("Sname").Value) = False Then
                        txtlevel1.Text = rsGstChk.Fields("Sname").Value
                    Else
                        txtlevel1.Text = ""
                    End If

                End If

                txtlevel1No.Text = Val(rsProductlevel.Fields("Level1no").Value)

                If IsDBNull(rsProductlevel.Fields("leveldesc").Value) = False Then
                    txtdesc.Text = rsProductlevel.Fields("leveldesc").Value.ToString.Trim
                Else
                    txtdesc.Text = ""
                End If

                If IsDBNull(rsProductlevel.Fields("imgpath").Value) = False Then
                    ' A stored name that trims to empty leaves the placeholder and the BROWSE
                    ' caption set at the start of this method.
                    If rsProductlevel.Fields("imgpath").Value.ToString.Trim <> "" Then
                        txtPImagepath.Text = rsProductlevel.Fields("imgpath").Value
                        If txtPImagepath.Text <> "" Then
                            ' rKReadProdlevelGroupImage rebuilds the file name from Txtno's
                            ' number, taking only the extension from the stored path, and sets the
                            ' button caption from whether image3 holds an image.
                            rKReadProdlevelGroupImage()
                        Else
                            image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                            BW = "BROWSE"
                        End If
                    End If
                Else
                    image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                    BW = "BROWSE"
                End If

            Else
                image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                BW = "BROWSE"
                btnbrowser.Text = BW
            End If
            ' Delete is enabled only when the number matches a stored row; the ampersand in each
            ' caption marks the access key, and other methods compare against these exact
            ' captions.
            btndelete.Enabled = True
            btnaccept.Text = "&Modify"
        Else
            btnaccept.Text = "&Accept"
            btndelete.Enabled = False
            txtname.Enabled = True
            image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
            BW = "BROWSE"
            btnbrowser.Text = BW

        End If
        rsProductlevel = Nothing
        Found = 0
        PrdleveL2 = Nothing
        FlagP = Nothing
        v_lno = Nothing
        BW = Nothing
        RW = Nothing
        Exit Sub
' Same lock-retry and log-then-continue handling as in txtlevel1_KeyPress.
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next

    End Sub


    ''' <summary>
    ''' Removes the ProdLevel2 row for Txtno in a fixed order: refuse while ProdLevel3 rows
    ''' reference it, ask Sk_Prodlevel2DelPermission, confirm, notify ClsAutoImportFile, delete the
    ''' picture file, then delete the row and log it with action code 3.
    ''' </summary>
    Public Sub SK_Deleteprodlevel2no()
        On Error GoTo L0
        Dim Chk As String
        Dim StrChk As String
        Dim Str As String = ""
        Dim rsDel As New ADODB.Recordset
        Dim rsDel1 As ADODB.Recordset
        ' This open uses the default lock type since it only counts children; for example one
        ' ProdLevel3 row with Level2no 4 blocks deleting Sno 4.
        StrChk = "Select * From ProdLevel3 Where Level2no = (" & Val(Txtno.Text) & ")"
        rsDel.Open(StrChk, G_Con, 3)
        Dim Found1 As Integer = rsDel.RecordCount

        If Not rsDel Is Nothing Then
            rsDel.Close()
        End If
        If Found1 > 0 Then
            MsgBox("First Delete All Product Level3 Under This Level ???", MsgBoxStyle.Information)
            Txtno.Focus()
            Exit Sub
        End If

        ' A False answer shows the product details message and returns focus to txtname without
        ' deleting anything.
        If Sk_Prodlevel2DelPermission(txtname.Text) = True Then
            Dim autoimp As PMS_IEAUTO4.ClsAutoImportFile
            Chk = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
            If Chk = vbYes Then
                autoimp = New PMS_IEAUTO4.ClsAutoImportFile
                ' dmDelModifiedCodeFrom_XMLList receives the number as text and the table name;
                ' like the picture deletion after it, this happens before the row itself is
                ' removed.
                autoimp.dmDelModifiedCodeFrom_XMLList(Txtno.Text, "ProdLevel2")
                autoimp = Nothing
                ' RkDeleteProductgroupImg reads imgpath from the row, so it has to run while the
                ' row still exists.
                RkDeleteProductgroupImg()
                rsDel1 = New ADODB.Recordset

                Str = ("Select * from [ProdLevel2] where sno = " & Val(Txtno.Text) & "") & ""
                rsDel1.Open(Str, G_Con, 3, 2)
                Found1 = rsDel1.RecordCount

                If Found1 > 0 Then
                    ' The log entry is written only when a row was actually found and deleted.
                    rsDel1.Delete()
                    WriteUserlog_Thread("Product Level 2 Delete", Txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
                End If

                If Not rsDel1 Is Nothing Then
                    rsDel1.Close()
                End If
                ' Setting Txtno to empty and then back to the same number forces two TextChanged
                ' events; the second runs ReadProductleve2 for the now missing row, which switches
                ' the form to Accept mode with Delete disabled.
                Dim strno As String = Txtno.Text
                Txtno.Text = ""
                Txtno.Text = strno
                txtlevel1.Text = ""
                txtname.Text = ""
                txtdesc.Text = ""
                Txtno.Focus()
            End If
        Else
            MsgBox("Please First Delete All Product Details ???", MsgBoxStyle.Information)
            txtname.Focus()
        End If

        Chk = Nothing
        Found1 = 0
        StrChk = Nothing
        Str = Nothing

        rsDel1 = Nothing
        rsDel = Nothing

        Exit Sub
' Lock errors here ask Retry or Cancel before waiting two seconds and retrying; any other error is
' logged and the delete carries on at the next statement.
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next

    End Sub

    ''' <summary>
    ''' Loads the stored picture for Txtno's number into image3 from the ProductPhotograph folder;
    ''' only the extension of the stored imgpath is used, and the file name itself is rebuilt from
    ''' the number.
    ''' </summary>
    Public Sub rKReadProdlevelGroupImage()

        On Error GoTo L0
        Dim DearchedImage As String
        Dim rsGrp As New ADODB.Recordset

        Dim Str1 As Integer
        Dim J As Integer
        Dim StrGroup As String
        ' Str1 holds the same integer for the query and for the file name.
        J = Val(Txtno.Text)

        Str1 = J
        If rsGrp.State = 1 Then rsGrp.Close()
        StrGroup = ("Select * from [ProdLevel2] Where Sno=" & Str1) & ""
        ' Lock type -1 leaves the locking choice to the provider, since this recordset is only
        ' read.
        rsGrp.Open(StrGroup, G_Con, 3, -1)
        If Not rsGrp.EOF Then
            ' And evaluates both sides, but a NULL field's ToString is an empty string, so NULL
            ' and blank both skip the load.
            If Not rsGrp.Fields("imgpath").Value.ToString = "" And Not IsDBNull(rsGrp.Fields("imgpath").Value) Then
                Dim img() As String
                Dim imgf As String
                ' Only the text after the last backslash, and then after the last dot, is kept;
                ' for example a stored imgL2000042.jpg yields the extension jpg.
                img = Split(rsGrp.Fields("imgpath").Value, "\")
                imgf = img(UBound(img))
                DearchedImage = ""
                DearchedImage = WArea & "\ProductPhotograph\" & imgf

                Dim part() As String
                part = Split(DearchedImage, ".")
                Dim imgext As String
                imgext = part(UBound(part))

                ' The name follows the save-side pattern imgL2 plus the number padded to six
                ' digits: Sno 42 with jpg opens imgL2000042.jpg, and numbers above 999999 are not
                ' cut, so 1234567 gives imgL21234567.
                DearchedImage = WArea & "\ProductPhotograph\imgL2" & Format(Str1, "000000") & "." & imgext
                ' The file is opened for reading and writing, so a read-only file or one held
                ' elsewhere raises an error, which the handler logs before continuing.
                Dim Dimage As New System.IO.FileStream(DearchedImage, IO.FileMode.Open, IO.FileAccess.ReadWrite)
                image3.Image = System.Drawing.Image.FromStream(Dimage)
                Dimage.Close()

            End If
        End If
        Dim BW1 As String = "BROWSE"
        Dim RW1 As String = "REMOVE"
        ' The caption follows image3: any image there, the placeholder included, gives REMOVE.
        If IsNothing(image3.Image) = True Then
            btnbrowser.Text = BW1
        Else
            btnbrowser.Text = RW1
        End If
        RW1 = Nothing
        BW1 = Nothing
        DearchedImage = Nothing
        StrGroup = Nothing
        Str1 = Nothing
        J = Nothing
        rsGrp = Nothing
        Exit Sub
' Same lock-retry and log-then-continue handling as in txtlevel1_KeyPress.
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next

    End Sub

    ''' <summary>
    ''' Deletes the picture file named by the row's imgpath from the ProductPhotograph folder when
    ''' that file exists; the imgpath field itself is not changed here.
    ''' </summary>
    Public Sub RkDeleteProductgroupImg()
        Dim RW1 As String
        On Error GoTo L0
        Dim Str1 As Integer
        Dim J As Integer
        Dim StrGroup As String
        Dim rsGrp As New ADODB.Recordset
        Dim DearchedImage As String
        J = Val(Txtno.Text)
        Str1 = J
        If rsGrp.State = 1 Then rsGrp.Close()
        StrGroup = "Select imgpath from [ProdLevel2] Where Sno=" & Str1 & ""

        rsGrp.Open(StrGroup, G_Con, 3, 2)
        If Not rsGrp.EOF Then
            If Not IsDBNull(rsGrp.Fields("imgpath").Value) Then
                DearchedImage = WArea & "\ProductPhotograph"
                ' The stored value is joined under the folder as it is; the Accept path stores a
                ' bare file name such as imgL2000042.jpg, so this is the file it copied there.
                DearchedImage = DearchedImage & "\" & rsGrp.Fields("imgpath").Value

                ' Existence is checked first, so nothing is attempted for a file that is not
                ' there.
                If System.IO.File.Exists(DearchedImage) = True Then
                    System.IO.File.Delete(DearchedImage)
                End If
                btnbrowser.Text = RW1

            End If
        End If
        DearchedImage = Nothing
        J = Nothing
        Str1 = Nothing
        StrGroup = Nothing
        RW1 = Nothing
        rsGrp = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub
    ''' <summary>
    ''' Shows the open-file dialog starting in the work area and, when it yields a file name,
    ''' displays that picture in target, keeps the full path in target.Tag and txtPImagepath, and
    ''' sets the caption from image3.
    ''' </summary>
    Public Sub rKIdProdL2Browse(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        On Error GoTo L0
        Dim frmpar As Form
        frmpar = target.Parent.FindForm
        Dim BW As String = "BROWSE"
        Dim RW As String = "REMOVE"
        Dim strr As String
        Ofiledailog.InitialDirectory = WArea
        ' A chosen file that cannot be decoded as an image raises an error in Image.FromFile
        ' below, which the handler logs before continuing.
        Ofiledailog.Filter = "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"
        Ofiledailog.ShowDialog()
        ' Only a non-empty FileName counts as a choice; txtPImagepath then holds the full source
        ' path, which the picture step of the next Accept copies from.
        If Ofiledailog.FileName <> "" Then
            target.Tag = Ofiledailog.FileName
            strr = target.Tag

            target.Image = System.Drawing.Image.FromFile(Ofiledailog.FileName)
            txtPImagepath.Text = ""

            txtPImagepath.Text = strr
            If IsNothing(image3.Image) = True Then
                btnbrowser.Text = BW
            Else
                btnbrowser.Text = RW
            End If


        End If
        frmpar = Nothing
        BW = Nothing
        RW = Nothing
        strr = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub
    '*******************************************************************************
    'WORKING TO CREAT FOLDER
    '*******************************************************************************

    Public Sub RkCreatFolderForPrdLevel2Image(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        On Error GoTo L0

        Dim G As Integer = Val(Txtno.Text)
        Dim Stringcd As String
        Dim Test() As String
        Dim Failename As String
        Dim Path() As String
        Dim Fail2 As String
        Dim PathT As String
        Dim PathE As String

        ' CHECK AND CREAT DIRECTORY IF DONNOT EXIST
        If txtPImagepath.Text.Trim.Length > 0 Then

            PathE = WArea & "\ProductPhotograph"
            If Not System.IO.Directory.Exists(PathE) Then
                System.IO.Directory.CreateDirectory(PathE)
            End If

            PathE = WArea & "\ProductPhotograph"
            If Not System.IO.Directory.Exists(PathE) Then
                System.IO.Directory.CreateDirectory(PathE)
            End If

            PathT = WArea & "\ProductPhotograph"


            If Not System.IO.Directory.Exists(PathT) Then

                System.IO.Directory.CreateDirectory(PathT)
            End If
            Test = Split(txtPImagepath.Text, ".")


            Dim extw As String = Test(UBound(Test))

            Failename = WArea & "\ProductPhotograph\imgL2" & Format(G, "000000") & "." & extw

            Path = Split(txtPImagepath.Text, "\")
            Fail2 = txtPImagepath.Text
            If System.IO.File.Exists(Failename) = True Then
                Fail2 = PathE & "\" & Fail2
                If Fail2 = Failename Then

                Else
                    Fail2 = txtPImagepath.Text
                    System.IO.File.Copy(Fail2, Failename, True)
                End If
            Else
                System.IO.File.Copy(Fail2, Failename, True)
            End If
            Dim Pathsplit() As String
            Pathsplit = Split(Failename, "\")
            Dim fello As String
            fello = Pathsplit(UBound(Pathsplit))
            txtPImagepath.Text = fello
        Else

            If txtRemoveimage.Text.Trim.Length > 0 Then


                PathT = WArea & "\ProductPhotograph"
                Dim rsPrdlevel2 As New ADODB.Recordset

                Dim Str1 As Integer
                Dim J As Integer
                Dim StrGroup As String

                J = G
                Str1 = J
                If rsPrdlevel2.State = 1 Then rsPrdlevel2.Close()
                StrGroup = "Select imgpath from ProdLevel2 Where Sno=" & Str1 & ""
                rsPrdlevel2.Open(StrGroup, G_Con, 3, 2)
                If Not rsPrdlevel2.EOF Then
                    If Not IsDBNull(rsPrdlevel2.Fields("imgpath").Value) Then

                        Dim destFile As String
                        destFile = PathT & "\" & rsPrdlevel2.Fields("imgpath").Value
                        If System.IO.File.Exists(destFile) Then


                            System.IO.File.Delete(destFile)

                        End If
                    End If
                End If
                Stringcd = Nothing


            End If
        End If
        Stringcd = Nothing
        G = Nothing
        PathT = Nothing
        PathE = Nothing
        Test = Nothing
        Failename = Nothing
        Path = Nothing
        Fail2 = Nothing


        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    ''' <summary>
    ''' Selects imgpath by the gno column, deletes that file from the ProductPhotograph folder when
    ''' present, and resets image3 to the placeholder with a BROWSE caption.
    ''' </summary>
    Public Sub RkDeleteProductlevel2Img()
        On Error GoTo L0

        Dim Str1 As Integer
        Dim J As Integer
        Dim StrGroup As String
        Dim rsGrp As New ADODB.Recordset
        Dim DearchedImage As String

        J = Val(Txtno.Text)
        Str1 = J
        If rsGrp.State = 1 Then rsGrp.Close()
        StrGroup = "Select imgpath from ProdLevel2 Where gno=" & Str1 & ""

        rsGrp.Open(StrGroup, G_Con, 3, 2)
        If Not rsGrp.EOF Then
            If Not IsDBNull(rsGrp.Fields("imgpath").Value) Then
                DearchedImage = WArea & "\ProductPhotograph"
                DearchedImage = DearchedImage & "\" & rsGrp.Fields("imgpath").Value

                If System.IO.File.Exists(DearchedImage) = True Then
                    System.IO.File.Delete(DearchedImage)
                End If
                image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                Dim BW2 As String = "BROWSE"
                btnbrowser.Text = BW2
            End If
        End If
        J = Nothing
        Str1 = Nothing
        StrGroup = Nothing
        rsGrp = Nothing
        DearchedImage = Nothing


        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next

    End Sub

    ''' <summary>
    ''' Same steps as rKReadProdlevelGroupImage except that the row is selected by the gno column;
    ''' the file name is still built from Txtno's number.
    ''' </summary>
    Public Sub rKReadProductLevel2Image()
        On Error GoTo L0
        Dim DearchedImage As String
        Dim rsGrp As New ADODB.Recordset

        Dim Str1 As Integer
        Dim J As Integer
        Dim StrGroup As String
        J = Val(Txtno.Text)

        Str1 = J
        If rsGrp.State = 1 Then rsGrp.Close()
        StrGroup = "Select * from ProdLevel2 Where gno=" & Str1 & ""

        rsGrp.Open(StrGroup, G_Con, 3, -1)
        If Not rsGrp.EOF Then
            If Not rsGrp.Fields("imgpath").Value.ToString = "" And Not IsDBNull(rsGrp.Fields("imgpath").Value) Then
                Dim img() As String
                Dim imgf As String
                img = Split(rsGrp.Fields("imgpath").Value, "\")
                imgf = img(UBound(img))
                DearchedImage = ""
                DearchedImage = WArea & "\ProductPhotograph\" & imgf

                Dim part() As String
                part = Split(DearchedImage, ".")
                Dim imgext As String
                imgext = part(UBound(part))

                DearchedImage = WArea & "\ProductPhotograph\imgL2" & Format(Str1, "000000") & "." & imgext
                Dim Dimage As New System.IO.FileStream(DearchedImage, IO.FileMode.Open, IO.FileAccess.ReadWrite)
                image3.Image = System.Drawing.Image.FromStream(Dimage)
                Dimage.Close()

            End If
        End If
        Dim BW1 As String = "BROWSE"
        Dim RW1 As String = "REMOVE"
        If IsNothing(image3.Image) = True Then
            btnbrowser.Text = BW1
        Else
            btnbrowser.Text = RW1
        End If
        RW1 = Nothing
        BW1 = Nothing
        DearchedImage = Nothing
        Str1 = Nothing
        J = Nothing
        StrGroup = Nothing
        rsGrp = Nothing

        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next

    End Sub

    ''' <summary>
    ''' SK_AcceptProdLevel2no has its own handler; Resume Next here only covers the call itself.
    ''' </summary>
    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaccept.Click
        On Error Resume Next
        SK_AcceptProdLevel2no()
    End Sub

    ''' <summary>
    ''' Same BROWSE and REMOVE toggle as btnbrowser_Click, but browsing goes through
    ''' Picture1_DoubleClick and rKIdProdL2Browse.
    ''' </summary>
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo L0
        Dim BW As String = ""
        Dim RW As String = ""
        BW = "BROWSE"
        RW = "REMOVE"
        If btnbrowser.Text = BW Then
            Picture1_DoubleClick(sender, e)
        ElseIf btnbrowser.Text = RW Then

            image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
            If btnaccept.Text = "&Modify" Then
                If txtPImagepath.Text.Trim <> "" Then
                    txtRemoveimage.Text = txtPImagepath.Text
                End If
            End If
            btnbrowser.Text = BW
            txtPImagepath.Text = ""
        End If
        BW = Nothing
        RW = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        On Error Resume Next
        SK_Deleteprodlevel2no()
    End Sub

    ''' <summary>
    ''' SK_CheckMultiIntSno runs once more with Txtno and txtno1 as the form closes, the same call
    ''' TextChanged makes before each reload.
    ''' </summary>
    Private Sub pmsShowPRODLEVEL2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Call SK_CheckMultiIntSno(Txtno, txtno1, "Sno", "Sname", "Prodlevel2", G_Con)
        P_Cl = Nothing
        GC.Collect()
    End Sub

    Private Sub pmsFrmProdLevel2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R goes through the same Yes or No confirmation as clicking Close.
        If e.Alt = True AndAlso e.KeyCode = Keys.R Then
            BtnClose_Click(sender, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The resize runs before On Error is set, so a failure there is not caught by L0; the number
    ''' assignment that follows raises TextChanged, which loads the form in Accept or Modify mode.
    ''' </summary>
    Private Sub Rk_FrmProductlevel2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If AllowResize = True Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            Me.AllowResize = False
        End If
        On Error GoTo L0

        ' SK_NewMultiIntSNo supplies the number for a new row; the same call follows each save in
        ' Accept mode.
        Txtno.Text = SK_NewMultiIntSNo("Sno", "ProdLevel2", G_Con, "", "")
        Dim BW As String = "BROWSE"
        Dim RW As String = "REMOVE"
        image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
        Txtno.Focus()
        ' P_Cl is set after that first TextChanged pass, which does not read it; Txtno_Validating
        ' and Txtno_KeyDown are where it is first used.
        P_Cl = My.Computer.Name.ToString
        BW = Nothing
        RW = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    ''' <summary>
    ''' Browses into image3 when the caption is BROWSE, or shows the placeholder and clears
    ''' txtPImagepath when it is REMOVE, without queuing the stored name in txtRemoveimage as
    ''' btnbrowser_Click does.
    ''' </summary>
    Private Sub Picture1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture1.DoubleClick
        On Error GoTo L0
        Dim BW As String = "BROWSE"
        Dim RW As String = "REMOVE"
        If btnbrowser.Text = BW Then

            rKIdProdL2Browse(image3)

        ElseIf btnbrowser.Text = RW Then
            image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
            btnbrowser.Text = BW
            txtPImagepath.Text = ""
        End If
        BW = Nothing
        RW = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    Private Sub btnbrower_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Me.btnbrowser.BackColor = Color.Orange
    End Sub

    Private Sub btnbrower_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Me.btnbrowser.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Keeps focus in Txtno: an unavailable number shows the reservation message and cancels, a
    ''' failed SK_SavemultiIntSno cancels without a message, and a ticked CheckBox1 reloads the row
    ''' here before being cleared.
    ''' </summary>
    Private Sub Txtno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txtno.Validating
        On Error Resume Next

        If Sk_MultiIntNoCreatable(Txtno, "Sno", "Sname", "Prodlevel2", G_Con, P_Cl) <> True Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information)
            e.Cancel = True
            Exit Sub
        Else
            If SK_SavemultiIntSno(Txtno, "Sno", "Prodlevel2", G_Con) = False Then
                e.Cancel = True
                Exit Sub
            Else
                If CheckBox1.Checked = True Then
                    ReadProductleve2()
                    CheckBox1.Checked = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters: field checks, confirmation, then the picture file step, then the row write,
    ''' then the screen reset; a failed check or a No at the prompt leaves files and row untouched.
    ''' </summary>
    Public Sub SK_AcceptProdLevel2no()
        On Error GoTo L0

        Dim Str As String = ""
        Dim rsSave As New ADODB.Recordset
        Dim FoundRec As Integer = 0
        Str = ""
        Dim TypeMaster As MsgBoxStyle
        Dim MsgTitle, resp As String
        Dim check As MsgBoxResult
        Dim i As Integer = 0
        Dim S As Integer = 0
        ' S is Val of the number, so the key is its leading digits; a blank box is caught first
        ' and only the exact text "0" is refused after it.
        S = Val(Txtno.Text)

        ' Checks run top to bottom and stop at the first failure, putting focus on the field to
        ' fix.
        If Txtno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            Txtno.Focus()
            Exit Sub
        ElseIf Txtno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            Txtno.Focus()
            Exit Sub
        End If


        ' A name of exactly "0" is refused as well as a blank one.
        If txtname.Text.Trim = "" Then
            MsgBox("Please Enter Name !!!", MsgBoxStyle.Information)
            txtname.Focus()
            Exit Sub
        ElseIf txtname.Text = "0" Then
            MsgBox("Donot Blank Name !!!", MsgBoxStyle.Information)
            txtname.Focus()
            Exit Sub
        End If

        If txtlevel1.Text = "" Then
            MsgBox("Please Enter Level1 !!!", MsgBoxStyle.Information)
            txtlevel1.Focus()
            Exit Sub
        ElseIf txtlevel1.Text = "" Then
            MsgBox("Donot Blank Level1 !!!", MsgBoxStyle.Information)

            txtlevel1.Focus()
        End If


        ' Asked before anything is written, so No leaves the row, the image files and the screen
        ' as they were. Mid from position 2 drops the leading ampersand, so "&Accept" gives a
        ' prompt of "    Accept !!!" followed by "Are You Sure ?".
        TypeMaster = MsgBoxStyle.Question + MsgBoxStyle.YesNo
        MsgTitle = btnaccept.Text.Trim
        resp = Space(4) & Mid(MsgTitle, 2, MsgTitle.Length) & " !!! " & Chr(13) & "Are You Sure ?"
        check = MsgBox(resp, TypeMaster)
        If check = MsgBoxResult.No Then Exit Sub

        ' CODING TO CHECK FOLDER
        Call RkCreatFolderForPrdlevelGroupImage()


        ' The picture step has already run, so txtPImagepath now holds the bare numbered file name
        ' or is empty, and that value is what imgpath receives below.
        Str = "Select * from ProdLevel2 where Sno = " & S & ""
        rsSave.Open(Str, G_Con, 3, 2)
        ' Static cursor, so RecordCount is exact and 0 means a new row is added.
        FoundRec = rsSave.RecordCount
        If FoundRec = 0 Then
            rsSave.AddNew()
        End If
        If FoundRec = 0 Then

            rsSave.Fields("Sno").Value = Val(Txtno.Text)
        End If
        If Me.txtname.Text.Trim <> "" Then
            rsSave.Fields("Sname").Value = Me.txtname.Text.Trim
        End If

        ' Level1no and leveldesc are written only when filled, leaving the stored values on an
        ' existing row otherwise, while imgpath is always overwritten, so a removed picture stores
        ' an empty string.
        If txtlevel1.Text.Trim <> "" Then
            rsSave.Fields("Level1no").Value = Val(txtlevel1No.Text)
        End If

        If txtdesc.Text.Trim <> "" Then
            rsSave.Fields("leveldesc").Value = txtdesc.Text.Trim
        End If

        rsSave.Fields("imgpath").Value = txtPImagepath.Text.Trim


        If FoundRec = 0 Then
            rsSave.Update()
        Else
            rsSave.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If FoundRec = 0 Then
            rsSave.Update()
        Else
            rsSave.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If Not rsSave Is Nothing Then
            rsSave.Close()
        End If

        ' The button caption, not FoundRec, decides what follows: Accept mode asks for a fresh
        ' number and clears the name, Modify mode reports the changed number to ClsAutoImportFile.
        If btnaccept.Text = "&Accept" Then
            ' Assigning the new number raises TextChanged, and ReadProductleve2 then clears the
            ' remaining fields.
            Txtno.Text = SK_NewMultiIntSNo("Sno", "ProdLevel2", G_Con, "", "")
            txtname.Text = ""
            txtname.Focus()
        ElseIf btnaccept.Text = "&Modify" Then
            Dim autoimp As PMS_IEAUTO4.ClsAutoImportFile
            autoimp = New PMS_IEAUTO4.ClsAutoImportFile
            ' The number goes as text with the table name, the same call SK_Deleteprodlevel2no
            ' makes before a delete.
            autoimp.dmDelModifiedCodeFrom_XMLList(Txtno.Text, "ProdLevel2")
            autoimp = Nothing
            Txtno.Focus()
        End If

        Str = Nothing
        rsSave = Nothing
        FoundRec = 0
        TypeMaster = Nothing
        MsgTitle = Nothing
        resp = Nothing
        check = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        ' A lock is retried for as long as the user chooses Retry. Any other error is shown and
        ' the save stops, so the form does not move on as if the row were written.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Product Conversion")
        End If
    End Sub


    ''' <summary>
    ''' Enter on Accept moves to Delete, and Enter on Delete moves to Close, stepping through the
    ''' buttons from the keyboard.
    ''' </summary>
    Private Sub btnaccept_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnaccept.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            btndelete.Focus()
        End If

    End Sub

    Private Sub btndelete_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btndelete.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) = 13 Then
            btnclose.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Buttons turn orange while focused and lime otherwise.
    ''' </summary>
    Private Sub btnclose_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.LostFocus
        On Error Resume Next

        Me.btnclose.BackColor = Color.Lime
    End Sub

    Private Sub btndelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.GotFocus
        On Error Resume Next
        Me.btndelete.BackColor = Color.Orange
    End Sub

    Private Sub btndelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.LostFocus
        On Error Resume Next
        Me.btndelete.BackColor = Color.Lime
    End Sub

    Private Sub btnaccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaccept.GotFocus
        On Error Resume Next
        Me.btnaccept.BackColor = Color.Orange
    End Sub

    Private Sub btnaccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaccept.LostFocus
        On Error Resume Next
        btnaccept.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Focus cannot leave txtlevel1 while SK_Strvalidate rejects its text; BtnClose_Click disables
    ''' AutoValidate so this does not block closing.
    ''' </summary>
    Private Sub txtlevel1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtlevel1.Validating
        On Error Resume Next
        If SK_Strvalidate(txtlevel1, txtlevel1No, "Sno", "Sname", "ProdLevel1", G_Con, "") = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the Prodlevel2 query on the trimmed Sname finds any row and True when it
    ''' finds none; SK_Deleteprodlevel2no turns False into the product details message.
    ''' </summary>
    Public Function Sk_Prodlevel2DelPermission(ByVal P_Groupname As String) As Boolean
        On Error GoTo L0

        Dim rsStock As New ADODB.Recordset
        Dim Str2 As String = ""
        Dim FoundStk As Integer

        P_Groupname = ""
        Str2 = "Select * From Prodlevel2 Where Ltrim(rtrim(Sname)) = '" & P_Groupname.Trim & "'"
        rsStock.Open(Str2, G_Con, 3)
        FoundStk = rsStock.RecordCount

        If FoundStk > 0 Then
            Sk_Prodlevel2DelPermission = False
        Else
            Sk_Prodlevel2DelPermission = True
        End If

        If Not rsStock Is Nothing Then
            rsStock.Close()
        End If
        P_Groupname = Nothing
        FoundStk = 0
        Str2 = Nothing
        rsStock = Nothing

        Exit Function
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Function

    ''' <summary>
    ''' Runs before the row write in SK_AcceptProdLevel2no: a path in txtPImagepath is copied to the
    ''' numbered file name and replaced by that bare name; otherwise a name queued in txtRemoveimage
    ''' causes the stored file to be deleted.
    ''' </summary>
    Public Sub RkCreatFolderForPrdlevelGroupImage()
        On Error GoTo L0

        Dim G As Integer = Val(Txtno.Text)
        Dim Stringcd As String
        Dim Test() As String
        Dim Failename As String
        Dim Path() As String
        Dim Fail2 As String
        Dim PathT As String
        Dim PathE As String

        ' CHECK AND CREAT DIRECTORY IF DONNOT EXIST
        If txtPImagepath.Text.Trim.Length > 0 Then

            ' The ProductPhotograph folder is created on first use; CreateDirectory also builds
            ' any missing parent folders.
            PathE = WArea & "\ProductPhotograph"
            If Not System.IO.Directory.Exists(PathE) Then
                System.IO.Directory.CreateDirectory(PathE)
            End If

            PathE = WArea & "\ProductPhotograph"
            If Not System.IO.Directory.Exists(PathE) Then
                System.IO.Directory.CreateDirectory(PathE)
            End If

            PathT = WArea & "\ProductPhotograph"


            If Not System.IO.Directory.Exists(PathT) Then

                System.IO.Directory.CreateDirectory(PathT)
            End If
            ' The extension is the text after the last dot of the path, kept in its own case; for
            ' example cat.Png gives Png.
            Test = Split(txtPImagepath.Text, ".")


            Dim extw As String = Test(UBound(Test))

            ' For Sno 7 and Png the target is imgL2000007.Png in the ProductPhotograph folder.
            Failename = WArea & "\ProductPhotograph\imgL2" & Format(G, "000000") & "." & extw

            Path = Split(txtPImagepath.Text, "\")
            Fail2 = txtPImagepath.Text
            ' When the target exists, a txtPImagepath still holding the bare stored name, as
            ' ReadProductleve2 leaves it for an unchanged picture, points at that same file, so no
            ' copy is made; any other path is copied over it.
            If System.IO.File.Exists(Failename) = True Then
                Fail2 = PathE & "\" & Fail2
                If Fail2 = Failename Then

                Else
                    Fail2 = txtPImagepath.Text
                    System.IO.File.Copy(Fail2, Failename, True)
                End If
            Else
                System.IO.File.Copy(Fail2, Failename, True)
            End If
            Dim Pathsplit() As String
            Pathsplit = Split(Failename, "\")
            Dim fello As String
            fello = Pathsplit(UBound(Pathsplit))
            ' Only the file name, for example imgL2000007.Png, is kept, and that is what the row
            ' write saves as imgpath.
            txtPImagepath.Text = fello
        Else

            ' Reached only when no picture path remains, as after REMOVE in Modify mode has copied
            ' the old name into txtRemoveimage and cleared txtPImagepath.
            If txtRemoveimage.Text.Trim.Length > 0 Then


                PathT = WArea & "\ProductPhotograph"
                Dim rsPrdlevel2 As New ADODB.Recordset

                Dim Str1 As Integer
                Dim J As Integer
                Dim StrGroup As String

                J = G
                Str1 = J
                If rsPrdlevel2.State = 1 Then rsPrdlevel2.Close()
                StrGroup = "Select imgpath from [ProdLevel2] Where Sno=" & Str1 & ""
                rsPrdlevel2.Open(StrGroup, G_Con, 3, 2)
                If Not rsPrdlevel2.EOF Then
                    If Not IsDBNull(rsPrdlevel2.Fields("imgpath").Value) Then

                        Dim destFile As String
                        ' The file to delete comes from the row as still stored, before the write
                        ' that empties imgpath.
                        destFile = PathT & "\" & rsPrdlevel2.Fields("imgpath").Value
                        If System.IO.File.Exists(destFile) Then


                            System.IO.File.Delete(destFile)

                        End If
                    End If
                End If
                Stringcd = Nothing


            End If
        End If
        Stringcd = Nothing
        G = Nothing
        PathT = Nothing
        PathE = Nothing
        Test = Nothing
        Failename = Nothing
        Path = Nothing
        Fail2 = Nothing

        Exit Sub
' Same lock-retry and log-then-continue handling as in txtlevel1_KeyPress.
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    Private Sub btnbrowser_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbrowser.GotFocus
        On Error Resume Next
        Me.btnbrowser.BackColor = Color.Orange
    End Sub

    Private Sub btnbrowser_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbrowser.LostFocus
        On Error Resume Next
        Me.btnbrowser.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' The caption carries the state: BROWSE opens the file dialog through image3_DoubleClick, and
    ''' REMOVE clears the picture.
    ''' </summary>
    Private Sub btnbrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowser.Click
        On Error GoTo L0
        Dim BW As String = ""
        Dim RW As String = ""
        BW = "BROWSE"
        RW = "REMOVE"
        If btnbrowser.Text = BW Then
            image3_DoubleClick(sender, e)
        ElseIf btnbrowser.Text = RW Then
            ' The placeholder is shown only when the file exists; otherwise image3 is emptied.
            If System.IO.File.Exists(Application.StartupPath & "\img\NOIMAGE.JPG") Then

                image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")

            Else
                image3.Image = Nothing
            End If
            ' In Modify mode the stored name is queued in txtRemoveimage so the next Accept
            ' deletes the file; in Accept mode nothing is stored yet, so clearing txtPImagepath is
            ' enough.
            If btnaccept.Text = "&Modify" Then
                If txtPImagepath.Text.Trim <> "" Then
                    txtRemoveimage.Text = txtPImagepath.Text
                End If
            End If
            btnbrowser.Text = BW
            ' An empty txtPImagepath makes the next Accept save an empty imgpath.
            txtPImagepath.Text = ""
        End If
        BW = Nothing
        RW = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next

    End Sub

    ''' <summary>
    ''' Same toggle as btnbrowser_Click, but browsing uses rKIdProdGroupBrowse, and REMOVE here
    ''' neither checks for the placeholder file nor queues the stored name for deletion.
    ''' </summary>
    Private Sub image3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles image3.DoubleClick
        On Error GoTo L0
        Dim BW As String = "BROWSE"
        Dim RW As String = "REMOVE"
        If btnbrowser.Text = BW Then

            rKIdProdGroupBrowse(image3)

        ElseIf btnbrowser.Text = RW Then
            image3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
            btnbrowser.Text = BW
            txtPImagepath.Text = ""
        End If
        BW = Nothing
        RW = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    ''' <summary>
    ''' Same dialog steps as rKIdProdL2Browse; this is the variant reached from btnbrowser and
    ''' image3.
    ''' </summary>
    Public Sub rKIdProdGroupBrowse(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        On Error GoTo L0
        Dim frmpar As Form
        frmpar = target.Parent.FindForm
        Dim BW As String = "BROWSE"
        Dim RW As String = "REMOVE"
        Dim strr As String
        Ofiledailog.InitialDirectory = WArea
        Ofiledailog.Filter = "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"

        Ofiledailog.ShowDialog()
        If Ofiledailog.FileName <> "" Then

            target.Tag = Ofiledailog.FileName
            strr = target.Tag

            target.Image = System.Drawing.Image.FromFile(Ofiledailog.FileName)
            txtPImagepath.Text = ""


            txtPImagepath.Text = strr
            If IsNothing(image3.Image) = True Then
                btnbrowser.Text = BW
            Else
                btnbrowser.Text = RW
            End If


        End If
        RW = Nothing
        BW = Nothing
        strr = Nothing
        frmpar = Nothing
        Exit Sub
L0:
        Dim st As New StackTrace(Err.GetException(), True)
        Dim ThisLineNumber As String = Microsoft.VisualBasic.Right(st.ToString(), 8)


        Dim strFunName As String = ""
        Dim stkFrame() As StackFrame = st.GetFrames()
        For Each stkFrm As StackFrame In stkFrame
            strFunName = (stkFrm.GetMethod.Name) & vbNewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") = True Then

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel2SaveErr.txt", "  LN: -" & ThisLineNumber & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & strFunName & vbNewLine, True)
        End If
        Resume Next
    End Sub

    ''' <summary>
    ''' Escape on Accept returns to the number box without saving.
    ''' </summary>
    Private Sub btnaccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnaccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Txtno.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Escape from the picture button goes to Accept once a name exists, otherwise to Close; Keyb
    ''' then receives every key.
    ''' </summary>
    Private Sub btnbrowser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnbrowser.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If Trim(Me.txtname.Text) = "" Then
                btnclose.Focus()
            Else
                btnaccept.Focus()
            End If
        End If
        Keyb(e)
    End Sub

    Private Sub txtlevel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlevel1.TextChanged

    End Sub

    ''' <summary>
    ''' FlushMem runs after the form has closed, following the GC.Collect made in FormClosing.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim jkMemCleaner As New jkMemoryCleaner
        jkMemCleaner.FlushMem()
    End Sub
End Class
