' Drives the target number field of the target entry form, plus its delete and close buttons,
' working against the Target and targetdetail tables through the shared ADODB connection G_Con.
' Every change to the number text runs the check and save helpers and then ReadTarget to reload
' the form. Escape confirms the number and moves on to the month field, and F2 opens a pick list
' of existing targets. txtno1 is passed to the check in TextChanged and read in KeyDown as a
' True/False flag. Option Compare Text makes every string comparison in this file
' case-insensitive.
Option Compare Text
Imports ADODB
Partial Public Class pmsFrmTargetEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives focus after Escape in the number field.
    ''' </summary>
    Public WithEvents Maskedtxttargetmonth As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtheadqtrNo As System.Windows.Forms.TextBox
    Public WithEvents txtmsrno As System.Windows.Forms.TextBox
    Public WithEvents txtpno As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds the text "True" or "False" as a flag. KeyDown compares it to a Boolean, runs
    ''' rkSTargetAdd when it is True, and then resets it to False.
    ''' </summary>
    Public WithEvents txtno1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Passed to SK_SerialNoValidate on each keystroke in the number field.
    ''' </summary>
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents lblMSHSearch As System.Windows.Forms.Label
    Public WithEvents TxtSalesMan As System.Windows.Forms.TextBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Moves the current cell to rows whose value in column CurCol starts with the label's text.
    ''' Option Compare Text makes the match case-insensitive. The loop stops at the first matching
    ''' row, which ends up current.
    ''' </summary>
    Public Sub JKSearchInDataGrid(ByVal DGView As DataGridView, ByVal SrchText As Label, ByVal CurCol As Integer)
        On Error Resume Next
        Dim RNo As Integer
        Dim C1 As String = ""
        Dim C2 As String = ""
        Dim C3 As String = ""
        Dim AdvOrRev As String = ""

        If Len(SrchText.Text) = 0 Then Exit Sub
        With DGView
            .Columns(CurCol).Selected = True
            ' RNo is still 0 here, so the first row's cell becomes current before the loop runs;
            ' if no row matches, it stays there.
            .CurrentCell = .Rows(RNo).Cells(CurCol)
            C1 = UCase(SrchText.Text)
            C2 = .CurrentCell.Value
            For RNo = 0 To .Rows.Count - 1
                AdvOrRev = ""
                ' Null cells keep AdvOrRev empty and are skipped by the next line, so only
                ' non-null trimmed values are compared.
                If Not IsDBNull(.Rows(RNo).Cells(CurCol).Value) Then AdvOrRev = Trim(.Rows(RNo).Cells(CurCol).Value)
                If IsDBNull(.Rows(RNo).Cells(CurCol).Value) Then Continue For
                ' Compares only as many leading characters as the search text has. For example,
                ' label "ab" and cell " Abc " give "Ab", which equals "AB" under Option Compare
                ' Text.
                C3 = Strings.Left(AdvOrRev, Len(C1))
                If C3 = C1 Then
                    .CurrentCell = .Rows(RNo).Cells(CurCol)
                    .CurrentCell.Selected = True
                    Exit For
                End If
            Next
        End With
    End Sub
    Private Sub txtno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtno.GotFocus
        On Error Resume Next
        ' Selecting the whole text lets a typed number replace the old one, and the lime
        ' background marks the field as active until LostFocus sets it back to white.
        txtno.SelectAll()
        Dim OldColour As Object = txtno.BackColor
        txtno.BackColor = Color.Lime
    End Sub
    Private Sub txtno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtno.KeyDown
        On Error Resume Next
        Dim BlockedName As String = String.Empty
        BlockedName = ""
        ' BlockedName starts as this computer's name and is shown in the message if the number
        ' cannot be created.
        BlockedName = My.Computer.Name
        If e.KeyCode = Keys.Escape Then
            If Sk_MultiIntNoCreatable(txtno, "targetno", " ", "Target", G_Con, BlockedName) = False Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & BlockedName & " ???", MsgBoxStyle.Information)
                txtno.Focus()
                Exit Sub
            Else
                If SK_SavemultiIntSno(txtno, "targetno", "Target", G_Con) = True Then
                    ' The flag is reset right after rkSTargetAdd, so repeated Escapes on the same
                    ' number add only once until the flag is set again.
                    If txtno1.Text = True Then
                        rkSTargetAdd()
                        txtno1.Text = False
                    End If
                    Maskedtxttargetmonth.Focus()
                End If
            End If
            ' Focus moves to the month field on every Escape, except after the reserved-number
            ' message.
            Maskedtxttargetmonth.Focus()
        End If
    End Sub
    Private Sub txtno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtno.KeyPress
        On Error Resume Next
        ' Each keystroke goes through three helpers in turn, and On Error Resume Next lets the
        ' later ones run even if an earlier one throws.
        KeyF(e)
        Call SK_SerialNoValidate(e, CheckBox1)
        Call KeyValidated(e)
    End Sub
    Private Sub txtno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtno.KeyUp
        On Error GoTo err_Renamed
        Dim MultiSlspString As String = String.Empty
        ' Runs on every key release, before the F2 test, passing the target number field and the
        ' target date mask with their column names.
        JK_PrevMultiIntSno(e.KeyCode, txtno, "targetno", "", "target", G_Con, MaskTargetDate.Text, "targetdate", 0)
        Cursor.Current = Cursors.Default
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            Dim HdName As String = String.Empty
            Dim HdSize As String = String.Empty
            Dim HdOrder As String = String.Empty
            Dim SrvRs As Recordset = New Recordset
            Dim QryAscDsc As String = String.Empty
            Dim ShowAscDsc As Boolean
            ' The parameter row's comboascdsc value picks the list order; a null value counts as
            ' True, which gives ascending order.
            QryAscDsc = "select parameter.comboascdsc as ASDS From parameter"
            SrvRs.Open(QryAscDsc, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            If Not IsDBNull(SrvRs.Fields("ASDS").Value) Then
                ShowAscDsc = SrvRs.Fields("ASDS").Value
            Else
                ShowAscDsc = True
            End If
            If SrvRs IsNot Nothing Then SrvRs.Close()
            If ShowAscDsc = True Then
                MultiSlspString = "Select targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,msr.msrno  " & _
                                        "FROM (Target LEFT JOIN district On target.districtno=district.districtno)  " & _
                                        " LEFT JOIN MSR On target.msrno=msr.msrno  Order By targetno"
                ' Shows the MSR name and number when partytype is 1, and otherwise the party name;
                ' pcode is filled only for partytype 2. Party rows are joined on Target.msrno =
                ' party.pcode, so msrno holds the party code for party targets.
                MultiSlspString = "Select Target.targetno, Target.targetdate, Target.targetmonth, district.districtname, " & _
                                        "IIf(target.partytype=1,msr.msrname,party.pname) As Expr1, district.districtno, " & _
                                        "IIf(target.partytype=1,msr.msrno,'') AS msrno, IIf(target.partytype=2,party.pcode,'') AS pcode, " & _
                                        "IIf(target.partytype=1,'MSR','PARTY') AS tp " & _
                                        "FROM ((Target LEFT JOIN district ON Target.districtno = district.districtno) " & _
                                        "LEFT JOIN MSR ON Target.msrno = MSR.msrno) " & _
                                        "LEFT JOIN party ON Target.msrno = party.pcode " & _
                                        "ORDER BY Target.targetno asc "
            Else
                MultiSlspString = "SELECT targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,msr.msrno  " & _
                                       "FROM (Target LEFT JOIN district ON target.districtno=district.districtno)  " & _
                                       " LEFT JOIN MSR ON target.msrno=msr.msrno  Order By targetno"

                MultiSlspString = "SELECT Target.targetno, Target.targetdate, Target.targetmonth, district.districtname, " & _
                                  "IIf(target.partytype=1,msr.msrname,party.pname) AS Expr1, district.districtno, IIf(target.partytype=1,msr.msrno,'') AS msrno, " & _
                                  "IIf(target.partytype=2,party.pcode,'') AS pcode, " & _
                                  "IIf(target.partytype=1,'MSR','PARTY') AS tp " & _
                                  "FROM ((Target LEFT JOIN district ON Target.districtno = district.districtno) " & _
                                  "LEFT JOIN MSR ON Target.msrno = MSR.msrno) " & _
                                  "LEFT JOIN party ON Target.msrno = party.pcode " & _
                                  "ORDER BY Target.targetno desc "

            End If

            ' The header, width and order lists each have nine comma-separated entries, matching
            ' the nine columns of the SELECT in the same order; adding a column needs an entry in
            ' all three.
            HdName = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,MSR/PARTY NAME,DIST NO,MSR NO,PCODE,TYPE"
            HdSize = "1250,1500,1700,2500,2500,1100,900,900,1000"
            HdOrder = "1,1,1,1,1,1,1,1,1"
            Sk_MultiColSelectionWindow(txtno, MultiSlspString, G_Con, txtno, HdName, HdSize, HdOrder, 0, 0, Nothing, "LIST OF TARGET", 1, 1, MultiSlspString, 0, Nothing, "", "", 0, "", 0)
            HdName = Nothing : HdSize = Nothing : HdOrder = Nothing
            SrvRs = Nothing
            ShowAscDsc = Nothing
            QryAscDsc = Nothing
        End If

        Exit Sub
err_Renamed:
        Dim err_trace As New System.Diagnostics.StackTrace(Err.GetException, True)
        ' Keeps only the last eight characters of the trace text as a position tag for the log
        ' entry.
        Dim TraceNo As String = Strings.Right(err_trace.ToString, 8)
        Dim Mys As System.Diagnostics.StackFrame
        Dim OutPutCode As String = ""
        ' Each pass overwrites OutPutCode, so it ends holding only the method name of the last
        ' frame.
        For Each Mys In err_trace.GetFrames()
            OutPutCode = Mys.GetMethod().Name & vbCrLf
        Next
        Call createErrorLogDir()
        ' Lock and update conflicts are logged, followed by a two-second wait, and then Resume
        ' retries the failing statement. There is no retry count, so this repeats for as long as
        ' the conflict lasts. Other errors are logged and skipped with Resume Next.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            ' The True argument appends to TargetEntrySaveErr.txt under Operation\ErrorLog in the
            ' startup folder; createErrorLogDir is called just before.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & TraceNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & OutPutCode & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & TraceNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & OutPutCode & vbCrLf, True)
        Resume Next
    End Sub
    Private Sub txtno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtno.LostFocus
        txtno.BackColor = Color.White
    End Sub
    Private Sub txtno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtno.TextChanged
        On Error GoTo err_Renamed
        ' Runs on every text change, including the clear-and-restore done after a delete. It
        ' passes txtno1 to the check, saves the number, and then loads the matching target into
        ' the form.
        SK_CheckMultiIntSno(txtno, txtno1, "targetno", "", "Target", G_Con)
        SK_SavemultiIntSno(txtno, "targetno", "Target", G_Con)
        ReadTarget()
        Exit Sub
err_Renamed:
        Dim err_trace As New System.Diagnostics.StackTrace(Err.GetException, True)
        Dim TraceNo As String = Strings.Right(err_trace.ToString, 8)
        Dim Mys As System.Diagnostics.StackFrame
        Dim OutPutCode As String = ""
        For Each Mys In err_trace.GetFrames()
            OutPutCode = Mys.GetMethod().Name & vbCrLf
        Next
        Call createErrorLogDir()
        ' Uses the same lock-retry and logging handling as the KeyUp handler.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & TraceNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & OutPutCode & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & TraceNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & OutPutCode & vbCrLf, True)
        Resume Next
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        On Error Resume Next
        Dim intstyle As MsgBoxStyle
        Dim s1 As String = String.Empty
        Dim s2 As String = String.Empty
        Dim intans As MsgBoxResult
        Dim s3 As String = String.Empty
        Dim s4 As String = String.Empty
        If txtno.Text = "" Then
            MsgBox("Please Select The Target Number")
            txtno.Focus()
        Else
            intstyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
            s1 = btndelete.Text.Trim
            ' Mid from position 2 drops the first character of the button text. For example,
            ' "&Delete" becomes "    Delete !!! ", followed by a carriage return and "Are You Sure
            ' ?".
            s2 = Space(4) & Mid(s1, 2, s1.Length) & " !!! " & Chr(13) & "Are You Sure ?"
            intans = MsgBox(s2, intstyle)
            If intans = MsgBoxResult.Yes Then
                Dim trgno As Long
                ' Val reads the leading numeric part of the text, so "12A" gives 12 and text with
                ' no leading digits gives 0.
                trgno = Val(txtno.Text)
                ' The header row is deleted before its detail rows. If the header delete fails,
                ' the detail rows are left in place.
                s3 = "delete * from target where targetno = " & trgno & ""
                ' Clearing Err first matters because On Error Resume Next leaves older errors in
                ' Err; the check below then reflects only this Execute.
                Err.Clear()
                G_Con.Execute(s3)
                If Err.Number <> 0 Then
                    MsgBox("Could Not Delete The Target !!!" & vbCr & Err.Description, MsgBoxStyle.Information)
                    Exit Sub
                End If
                s3 = "delete  * from targetdetail where targetno = " & trgno & ""
                ' Failures of this detail delete are not checked and are passed over by On Error
                ' Resume Next.
                G_Con.Execute(s3)
                btnaccept.Text = "&Accept"
                s4 = txtno.Text
                ' Clearing and then restoring the number raises TextChanged twice, so ReadTarget
                ' reloads the form for the deleted number.
                txtno.Text = ""
                txtno.Text = s4
                txtno.Focus()
            End If
        End If
        intstyle = Nothing
        s1 = Nothing
        s2 = Nothing
        intans = Nothing
        s3 = Nothing
        s4 = Nothing
    End Sub
    Private Sub btnreject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreject.Click
        On Error Resume Next
        Dim msgButtonClicked As MsgBoxResult = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If msgButtonClicked = MsgBoxResult.Yes Then
            ' Turning off AutoValidate before Close stops control validation from cancelling the
            ' close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable : Me.Close()
        End If
        msgButtonClicked = Nothing
    End Sub
End Class
