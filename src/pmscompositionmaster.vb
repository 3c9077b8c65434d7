' Maintains the rows of the [Comp] table, each keyed by an integer Compno and holding a Compname
' and a CompChno that points at CompChemical.Sno. Load puts a new number in txtSno and fills the
' grid. Every change to txtSno's text runs SK_GetPrevCompno, which either loads the stored row,
' sets the main button to "&Modify" and enables Delete, or clears the fields, sets "&Accept" and
' disables Delete. SK_AcceptCompno and SK_DeleteCompno write through ADODB recordsets on the
' shared G_Con connection, write to the user log, and then rebuild the grid with Sk_CompGrid.
' Textbox1 carries the chemical Sno that is saved into CompChno. Nearly every handler starts with
' On Error Resume Next, so a failing statement is skipped and the next one still runs.
Option Compare Text
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class pmscompositionmaster
    ''' <summary>
    ''' Untyped and shared by txtSno and txtcopositionname: GotFocus stores the box's colour here
    ''' and LostFocus puts it back. One slot is enough only because one box loses focus before the
    ''' other gains it.
    ''' </summary>
    Dim BkColor
    ''' <summary>
    ''' Lets the resize in Load run only once, even if Load is raised again.
    ''' </summary>
    Dim AllowResize As Boolean = True

    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        Dim X As MsgBoxResult
        X = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo)
        If X = vbYes Then
            ' Turns off auto-validation before closing, so txtSno_Validating cannot cancel focus
            ' changes and keep the form open.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        X = Nothing
    End Sub

    Private Sub txtSno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.GotFocus
        On Error Resume Next
        txtSno.SelectAll()
        BkColor = txtSno.BackColor
        txtSno.BackColor = Color.Lime
    End Sub

    Private Sub txtSno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyDown
        On Error Resume Next
        Dim pcname As String = My.Computer.Name
        If e.KeyCode = Keys.Escape Then

            ' Here the name column is passed as " ", while txtSno_Validating passes "Compname".
            ' The machine name is passed to the helper and also shown in the refusal message.
            If Sk_MultiIntNoCreatable(txtSno, "Compno", " ", "[Comp]", G_Con, pcname) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & pcname & " ???", vbInformation)
                txtSno.Focus()
            Else
                If SK_SavemultiIntSno(txtSno, "Compno", "[Comp]", G_Con) = True Then
                    ' CheckBox1 acts as a one-shot flag: when it is set, the row is reloaded once
                    ' and the flag is cleared.
                    If Me.CheckBox1.Checked = True Then
                        SK_GetPrevCompno()
                        Me.CheckBox1.Checked = False
                    End If
                    Me.BtnAccept.Focus()
                End If
            End If
            ' This runs after either branch above, so a blank name sends focus to Reject even when
            ' focus was just moved to Accept.
            If txtcopositionname.Text = "" Then
                Me.BtnReject.Focus()
            End If
        End If
        pcname = Nothing
    End Sub

    Private Sub txtSno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSno.KeyPress
        On Error Resume Next
        ' All three helpers get the same event args in this order, so each one sees any change to
        ' e.KeyChar made by the one before it.
        KeyF(e)
        SK_SerialNoValidate(e, Me.CheckBox1)
        KeyValidate(e)
    End Sub

    Private Sub txtSno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyUp
        On Error Resume Next
        ' Every key release goes to JK_PrevMultiIntSno. F2 then jumps to the first grid cell. On
        ' an empty grid dg.Item(0, 0) fails and the error is skipped, so the grid still gets
        ' focus.
        JK_PrevMultiIntSno(e.KeyCode, txtSno, "Compno", "", "[Comp]", G_Con, Date.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            dg.CurrentCell = dg.Item(0, 0)
            dg.Focus()
        End If


    End Sub

    Private Sub txtSno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.LostFocus
        On Error Resume Next
        txtSno.BackColor = BkColor
    End Sub

    Private Sub txtSno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.TextChanged
        On Error Resume Next
        ' Raised by typing and also by code that sets txtSno.Text (Load, Accept, Delete, grid
        ' pick). Each keystroke reloads, so typing "12" looks up 1 and then 12.
        SK_CheckMultiStrSno(txtSno, txt4, "Compno", "Compname", "[Comp]", G_Con)
        SK_SavemultiIntSno(txtSno, "Compno", "[Comp]", G_Con)
        SK_GetPrevCompno()

    End Sub

    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        SK_AcceptCompno()

    End Sub

    Private Sub pmscompositionmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' Passes Textbox1 and a " " name column here, where TextChanged passes txt4 and
        ' "Compname".
        SK_CheckMultiStrSno(txtSno, Textbox1, "Compno", " ", "[Comp]", G_Con)
        GC.Collect()
    End Sub

    Private Sub pmscompositionmaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        If e.Alt = True Then
            If e.KeyCode = Keys.R Then

            End If
        End If
    End Sub

    Private Sub pmsvehiclemaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If AllowResize = True Then

            ' Called with False and two zeros on the first Load only; AllowResize is cleared just
            ' after.
            ResizeSelectionFormjk(Me, False, 0, 0)


            'now set the value of variable to false
            AllowResize = False
        End If
        ' Setting the text raises TextChanged, so the fields are cleared for the new number before
        ' the grid is filled.
        txtSno.Text = SK_NewMultiIntSNo("Compno", "[Comp]", G_Con, "", "")
        ' Takes the number box out of the tab order at first; txtcopositionname_Enter puts it
        ' back.
        txtSno.TabStop = False

        ' Clicking Reject therefore does not run txtSno_Validating, which could otherwise block
        ' leaving a rejected number.
        BtnReject.CausesValidation = False
        Sk_CompGrid()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        SK_DeleteCompno()

    End Sub

    Private Sub txtcopositionname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcopositionname.Enter
        On Error Resume Next
        If txtSno.TabStop = False Then
            txtSno.TabStop = True
        End If
    End Sub

    Private Sub txtcopositionname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcopositionname.GotFocus
        On Error Resume Next
        txtcopositionname.SelectAll()
        BkColor = txtcopositionname.BackColor
        txtcopositionname.BackColor = Color.Lime

    End Sub

    Private Sub txtcopositionname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcopositionname.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.F2 Then
            dg.CurrentCell = dg.Item(0, 0)
            dg.Focus()
        End If

        ' Keyb runs for every key, including F2. Keys.Next is Page Down, which moves to Accept
        ' when a name is present and to Reject when it is blank.
        Keyb(e)
        If e.KeyCode = Keys.Next Then

            If txtcopositionname.Text.Trim() = "" Then
                Me.BtnReject.Focus()
            Else

                Me.BtnAccept.Focus()
            End If
        End If

    End Sub

    Private Sub txtcopositionname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcopositionname.KeyPress
        On Error Resume Next
        ' Only a to z are upper-cased, so 'b' becomes 'B' while digits and punctuation pass
        ' through unchanged before KeyF.
        If Asc(e.KeyChar) >= Asc("a") And Asc(e.KeyChar) <= Asc("z") Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)
    End Sub

    Private Sub txtcopositionname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcopositionname.LostFocus
        On Error Resume Next
        txtcopositionname.BackColor = BkColor
    End Sub

    Private Sub txtSno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSno.Validating
        On Error Resume Next
        Dim PcName As String = ""
        PcName = My.Computer.Name
        ' Cancelling keeps focus in txtSno in two cases: the number is refused, or the save helper
        ' returns False.
        If Sk_MultiIntNoCreatable(txtSno, "Compno", "Compname", "[Comp]", G_Con, PcName) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & PcName & " ???", vbInformation)
            e.Cancel = True

        ElseIf SK_SavemultiIntSno(txtSno, "Compno", "[Comp]", G_Con) = False Then
            e.Cancel = True
        Else
            If Me.CheckBox1.Checked = True Then
                SK_GetPrevCompno()
                Me.CheckBox1.Checked = False
            End If
        End If
        PcName = Nothing

    End Sub
    Private Sub BtnAccept_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        BtnAccept.BackColor = Color.Red
    End Sub
    Private Sub BtnDelete_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = Color.Red
    End Sub
    Private Sub BtnReject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = Color.Red
    End Sub


    Private Sub BtnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Me.txtSno.Focus()
        End If
    End Sub


    Private Sub BtnAccept_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        BtnAccept.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Me.txtSno.Focus()
        End If
    End Sub


    Private Sub BtnDelete_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Me.txtSno.Focus()
        End If
    End Sub


    Private Sub BtnReject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub
    Public Sub SK_AcceptCompno()
        On Error Resume Next
        Dim TypeCounter As Integer
        Dim TypeXX As MsgBoxStyle
        Dim CaptionYY As String
        Dim MsgYY As String
        Dim AnswerKK As Integer
        Dim strQuery As String = ""
        ' The checks run in this order and stop at the first failure: blank number, the literal
        ' text "0", blank name, more than 50 characters, and duplicate.
        If txtSno.Text = "" Then
            MsgBox("Please Enter Serial No. !!!", vbInformation)
            txtSno.Focus()
        ElseIf txtSno.Text = "0" Then
            MsgBox("Comp No. Cannot Be Zero ???", vbInformation)
            txtSno.Focus()
        ElseIf txtcopositionname.Text.Trim() = "" Then
            MsgBox("Please Enter Comp Name !!!", vbInformation)
            txtcopositionname.Focus()

        ElseIf txtcopositionname.Text.Length > 50 Then
            MsgBox("Comp Name Cannot Be More Than 50 Characters ???", vbInformation)
            txtcopositionname.Focus()

        ElseIf SK_DplRecord("Compno", "Compname", "[Comp]", txtSno.Text, txtcopositionname.Text, G_Con) = True Then
            MsgBox("Duplicate Comp Name Not Allowed ???", vbInformation)
            txtcopositionname.Focus()
        Else
            ' Asked before anything is written, so No leaves the row and the screen as they were.
            ' Mid from position 2 drops the access-key ampersand: "&Accept" gives "Accept".
            TypeXX = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            CaptionYY = BtnAccept.Text.Trim()
            MsgYY = Space(4) & Mid(CaptionYY, 2, CaptionYY.Length) & " !!! " & vbCr & "Are You Sure ?"
            AnswerKK = MsgBox(MsgYY, TypeXX)
            If AnswerKK = MsgBoxResult.No Then Exit Sub

            Dim Rs As New Recordset
            ' Val reads the leading number, so "12a" looks up 12. A RecordCount of 0 means the
            ' number is new.
            strQuery = "Select * from [Comp] where Compno = " & Val(txtSno.Text) & ""
            Rs.Open(strQuery, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            TypeCounter = Rs.RecordCount

            ' A new number gets AddNew and its Compno from the text. An existing row keeps its
            ' Compno, and only Compname and CompChno are overwritten.
            If TypeCounter = 0 Then Rs.AddNew()
            If TypeCounter = 0 Then Rs.Fields("Compno").Value = txtSno.Text
            If txtcopositionname.Text.Trim() <> "" Then
                Rs.Fields("Compname").Value = txtcopositionname.Text.Trim()
            End If
            ' Val of a blank Textbox1 is 0, so a composition with no chemical is stored with
            ' CompChno 0.
            Rs.Fields("CompChno").Value = Val(Textbox1.Text)


            ' New rows are committed with Update; existing rows are committed with UpdateBatch on
            ' the current record only.
            If TypeCounter = 0 Then Rs.Update()
            If TypeCounter <> 0 Then Rs.UpdateBatch(AffectEnum.adAffectCurrent)

            If TypeCounter = 0 Then Rs.Update()
            If TypeCounter <> 0 Then Rs.UpdateBatch(AffectEnum.adAffectCurrent)


            If Not Rs Is Nothing Then Rs.Close()
            ' The log code is 1 for a new row and 2 for an edit, with the matching text.
            ' SK_DeleteCompno logs code 3.
            WriteUserlog_Thread(IIf(TypeCounter = 0, "Composition Entry", "Composition Edit"), txtSno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(TypeCounter = 0, 1, 2), 0)
            Sk_CompGrid()
            ' The caption was set by SK_GetPrevCompno. "&Accept" (a new row) moves on to a fresh
            ' number, whose TextChanged clears the fields. "&Modify" returns focus to the number.
            If BtnAccept.Text = "&Accept" Then
                txtSno.Text = SK_NewMultiIntSNo("Compno", "[Comp]", G_Con, "", "")
                txtcopositionname.Focus()
            Else
                If BtnAccept.Text = "&Modify" Then
                    txtSno.Focus()
                End If
            End If
            Rs = Nothing
        End If
        TypeCounter = Nothing
        TypeXX = Nothing
        CaptionYY = Nothing
        MsgYY = Nothing
        AnswerKK = Nothing
        strQuery = Nothing
    End Sub


    Public Sub SK_DeleteCompno()
        On Error Resume Next
        Dim X As MsgBoxResult
        Dim TypeCounter As Integer
        Dim cntrlText As String
        Dim strQuery As String = ""




        ' Deletion is offered only when no Prodcompdetail row refers to this number; otherwise the
        ' else branch shows a message.
        If Sk_CompositionDelPermission(txtSno.Text) = True Then

            X = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo)
            If X = vbYes Then
                Dim Rs As New Recordset

                strQuery = "Select * from [Comp] where compno = " & Val(txtSno.Text) & ""
                Rs.Open(strQuery, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
                TypeCounter = Rs.RecordCount
                If TypeCounter > 0 Then
                    ' Deletes only the single row found for the number, and logs only when a row
                    ' existed.
                    Rs.Delete(AffectEnum.adAffectCurrent)
                    WriteUserlog("Composition Delete", txtSno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
                End If
                If Not Rs Is Nothing Then Rs.Close()

                Sk_CompGrid()
                ' Blanking the text and then restoring it raises TextChanged twice. The second
                ' reload finds no row, so the fields clear, the caption reverts to "&Accept" and
                ' Delete is disabled.
                cntrlText = txtSno.Text
                txtSno.Text = ""
                txtSno.Text = cntrlText
                txtSno.Focus()
                Rs = Nothing
            End If
        Else
            MsgBox("Please First Delete All Product Composition Detail Using That Composition ???", vbInformation)
            txtcopositionname.Focus()
        End If
        X = Nothing
        TypeCounter = Nothing
        cntrlText = Nothing
        strQuery = Nothing


    End Sub
    Public Sub SK_GetPrevCompno()
        On Error Resume Next
        Dim TypeCounter As Integer
        Dim strQuery As String = ""
        ' The three fields are cleared first, so a number that is not stored leaves them blank.
        txtcopositionname.Text = ""
        TxtChemiclname.Text = ""
        Textbox1.Text = ""

        Dim Rs As New Recordset
        strQuery = "Select * from [Comp] where compno = " & Val(txtSno.Text) & ""
        Rs.Open(strQuery, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        TypeCounter = Rs.RecordCount
        If TypeCounter > 0 Then


            ' A stored row makes the form an edit: Delete is enabled and the main button reads
            ' "&Modify", which SK_AcceptCompno checks after saving.
            BtnDelete.Enabled = True
            BtnAccept.Text = "&Modify"

            ' Both a null and an empty Compname show as an empty name box.
            If Not IsDBNull(Rs.Fields("Compname").Value) Then
                If Rs.Fields("Compname").Value <> "" Then
                    txtcopositionname.Text = Rs.Fields("Compname").Value
                Else
                    txtcopositionname.Text = ""
                End If
            Else
                txtcopositionname.Text = ""
            End If


            If Not IsDBNull(Rs.Fields("CompChno").Value) Then

                Textbox1.Text = Rs.Fields("CompChno").Value

            Else
                Textbox1.Text = ""
            End If


            ' The chemical name is looked up only for a positive CompChno, so 0 or null leaves it
            ' blank.
            If Val(Textbox1.Text) > 0 Then
                TxtChemiclname.Text = SK_CodeStr("Chemicalname", "Sno", Rs.Fields("CompChno").Value, "CompChemical", G_Con)
            End If
        Else
            BtnDelete.Enabled = False
            BtnAccept.Text = "&Accept"

        End If
        If Not Rs Is Nothing Then Rs.Close()
        TypeCounter = Nothing
        strQuery = Nothing
        Rs = Nothing
    End Sub
    Sub Sk_CompGrid()
        On Error Resume Next
        ' The binding is dropped before Rows.Clear, because DataGridView does not allow clearing
        ' rows while it is data-bound.
        dg.DataSource = Nothing
        dg.Rows.Clear()
        Dim Typecounter As Integer = 0
        Dim StrQuery As String = String.Empty
        Dim Rs As New Recordset
        ' The LEFT JOIN keeps compositions whose CompChno matches no chemical; their Chemicalname
        ' comes back null and is shown as "".
        StrQuery = "Select Comp.Compno,Comp.Compname,CompChemical.Chemicalname" & _
                   " from [Comp] LEFT JOIN Compchemical On [Comp].CompChno = CompChemical.Sno"
        Rs.Open(StrQuery, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        Typecounter = Rs.RecordCount

        If Typecounter > 0 Then
            While Not Rs.EOF
                dg.Rows.Add()
                ' Index of the row just added. Columns 0, 1 and 2 hold number, name and chemical,
                ' and rKEditCompNameRecordGrid reads them back in that order.
                Dim CNT As Integer = dg.RowCount - 1
                If IsDBNull(Rs.Fields("Compno").Value) = False Then
                    dg.Item(0, CNT).Value = Rs.Fields("Compno").Value
                Else
                    dg.Item(0, CNT).Value = 0
                End If
                If IsDBNull(Rs.Fields("Compname").Value) = False Then
                    dg.Item(1, CNT).Value = Rs.Fields("Compname").Value
                Else
                    dg.Item(1, CNT).Value = ""
                End If
                If IsDBNull(Rs.Fields("Chemicalname").Value) = False Then
                    dg.Item(2, CNT).Value = Rs.Fields("Chemicalname").Value
                Else
                    dg.Item(2, CNT).Value = ""
                End If
                Rs.MoveNext()
                If Rs.EOF Then Exit While
                CNT = 0
            End While
        End If
        If Not Rs Is Nothing Then Rs.Close()
        Typecounter = Nothing
        StrQuery = Nothing
        Rs = Nothing
    End Sub
    ''' <summary>
    ''' Returns False when any Prodcompdetail row has this Compno and True otherwise. It has no
    ''' error handler, so a failure reaches the caller.
    ''' </summary>
    Function Sk_CompositionDelPermission(ByVal P_Compno) As Boolean

        Dim Rs32 As New ADODB.Recordset
        Dim Rsstr32 As String = ""
        Dim rcunt32 As Integer

        ' Val(Compno) is compared with the quoted text, and quotes in the number are doubled so
        ' they stay inside the literal.
        Rsstr32 = "Select * From Prodcompdetail Where VAl(Compno) = '" & Replace(CStr(P_Compno), "'", "''") & "'"


        Rs32.Open(Rsstr32, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        rcunt32 = Rs32.RecordCount
        If rcunt32 > 0 Then
            Sk_CompositionDelPermission = False
        Else
            Sk_CompositionDelPermission = True
        End If


        If Not Rs32 Is Nothing Then Rs32.Close()
        rcunt32 = Nothing
        Rs32 = Nothing
        Rsstr32 = Nothing
    End Function
    ''' <summary>
    ''' Copies the current grid row into the form; rows whose number is 0 (including nulls shown as
    ''' 0) are ignored.
    ''' </summary>
    Sub rKEditCompNameRecordGrid()
        On Error Resume Next
        Dim ind As Integer = 0
        ind = dg.CurrentRow.Index
        If Val(dg.Item(0, ind).Value) = 0 Then Exit Sub
        If IsDBNull(dg.Item(0, ind).Value) = False Then
            ' Setting the number raises TextChanged, which reloads the row from the database and
            ' sets Textbox1. The next lines then overwrite name and chemical with the grid's
            ' values.
            txtSno.Text = Val(dg.Item(0, ind).Value)
        End If
        If IsDBNull(dg.Item(1, ind).Value) = False Then
            txtcopositionname.Text = dg.Item(1, ind).Value
        End If
        If IsDBNull(dg.Item(2, ind).Value) = False Then
            TxtChemiclname.Text = dg.Item(2, ind).Value
        End If
        TxtChemiclname.Focus()
        ind = 0
    End Sub
    Private Sub dg_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg.CellMouseDoubleClick
        On Error Resume Next
        rKEditCompNameRecordGrid()
    End Sub


    Private Sub dg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling from moving the current row
            ' before it is read.
            e.SuppressKeyPress = True
            rKEditCompNameRecordGrid()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim X As MsgBoxResult
        X = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo)
        If X = vbYes Then
            ' Same close path as BtnReject_Click: validation is disabled first so Validating
            ' cannot keep the form open.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        X = Nothing
    End Sub
    Private Sub Btnchemical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnchemical.Click
        Dim Frm As New Main()
        Frm.G_conJK = G_Con
        Frm.Mytable328JK = Mytable328
        ' The chemical list form is created here, opened through SK_MasterForm, and disposed once
        ' that call returns.
        Dim ChemFrm As New SK_FrmCompChemical
        SK_MasterForm(Btnchemical, ChemFrm, 1)
        ChemFrm.Dispose()
    End Sub
    Private Sub TxtChemiclname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtChemiclname.Validating
        ' This check has no error handler. Textbox1 is passed so the matching chemical Sno can be
        ' set there, and it is saved as CompChno.
        If Not SK_Strvalidate(TxtChemiclname, Textbox1, "Sno", "Chemicalname", "CompChemical", G_Con, "") Then e.Cancel = True
    End Sub

    Private Sub TxtChemiclname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChemiclname.Leave
        On Error Resume Next
        ' Leave restores a fixed colour rather than a saved one, unlike the two boxes that use
        ' BkColor.
        TxtChemiclname.BackColor = ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub TxtChemiclname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtChemiclname.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii >= Asc("a") And KeyAscii <= Asc("z") Then
            KeyAscii = Asc(UCase(Chr(KeyAscii)))
        End If
        ' Enter with a blank or unmatched name opens the sorted list of all chemical names and
        ' then validates the choice. A valid name goes on to KeyF.
        If KeyAscii = 13 Then
            If TxtChemiclname.Text.ToString.Trim = "" Or SK_Strvalidate(TxtChemiclname, Textbox1, "Sno", "Chemicalname", "CompChemical", G_Con, "") = False Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Dim Qrystr As String = "Select Chemicalname As B From CompChemical Order By Chemicalname"
                Sk_Selectionwindow(TxtChemiclname, Qrystr, "COMP CHEMICALS LIST", G_Con, BtnAccept, Nothing, Nothing)
                SK_Strvalidate(TxtChemiclname, Textbox1, "Sno", "Chemicalname", "CompChemical", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        ' The possibly upper-cased character is written back; a character code of 0 is marked
        ' handled.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    Private Sub TxtChemiclname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtChemiclname.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub TxtChemiclname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChemiclname.Enter 'ChemicalName
        Dim TxtStr As String = String.Empty
        TxtChemiclname.BackColor = Color.Lime
        If TxtStr <> "" Then TxtChemiclname.Text = TxtStr
        TxtStr = ""
    End Sub
    Private Sub TxtChemiclname_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChemiclname.DoubleClick
        ' Double-click opens the same chemical list as Enter in KeyPress, with a fresh
        ' Sk_FrmSelectionJK, and validates the result.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim Qrystr As String = "Select Chemicalname As B From CompChemical Order By Chemicalname"
        Sk_Selectionwindow(TxtChemiclname, Qrystr, "COMP CHEMICALS LIST", G_Con, BtnAccept, Nothing, Nothing)
        SK_Strvalidate(TxtChemiclname, Textbox1, "Sno", "Chemicalname", "CompChemical", G_Con, "")
    End Sub
    Private Sub TxtChemiclname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtChemiclname.TextChanged
        ' Clearing the chemical name also clears txtno.
        If TxtChemiclname.Text.Trim() = "" Then
            txtno.Text = ""
        End If
    End Sub
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim myclean As New jkMemoryCleaner
        myclean.FlushMem()
    End Sub
End Class
