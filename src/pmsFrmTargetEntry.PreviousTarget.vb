' Validates product or group lines before they go into the dgproduct grid, looks up earlier
' targets, and confirms the save-and-print of the target being entered. btnok_Click runs a fixed
' chain of checks: the first one that fails shows a message and moves focus, and
' rKParticulardetailAddinGrid runs only when every check passes. txtprevno offers three lookups
' (double-click, Enter and F2). Each one reads the sort flag from the parameter table and builds a
' target list query whose join and partytype depend on ChkPartyWise. Most handlers use On Error
' Resume Next, so a failing statement is skipped and the rest of the handler still runs.
Option Compare Text
Imports ADODB
Partial Public Class pmsFrmTargetEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first failing branch of each If chain fires. With ChkPartyWise unchecked, a product
    ''' number and particulars are required. With it checked, the product checks are skipped and a
    ''' group or particular is required instead.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        On Error Resume Next
        ' Both product-number failures send focus to txtparticulars, not txtpno.
        If txtpno.Text.Trim = "" And ChkPartyWise.Checked = False Then
            MsgBox("Please Enter The product Name !!!", MsgBoxStyle.Information)
            txtparticulars.Focus()
            Exit Sub
        ElseIf txtpno.Text = "0" And ChkPartyWise.Checked = False Then
            MsgBox("Product Name Can Not Be Blank !!!", MsgBoxStyle.Information)
            txtparticulars.Focus()
            Exit Sub
        ElseIf txtparticulars.Text = "" And ChkPartyWise.Checked = False Then
            MsgBox("Please Select The Product Name !!!", MsgBoxStyle.Information)
            txtparticulars.Focus()
            Exit Sub
        ElseIf Txtgroup.Text = "" And txtparticulars.Text.Trim = "" And ChkPartyWise.Checked = True Then
            MsgBox("Please Select Group Name/Particular !!!", MsgBoxStyle.Information)
            Txtgroup.Focus()
            Exit Sub
        ElseIf txtparticulars.Text.Trim <> "" And rkCheckDupPno1Product() = True Then
            MsgBox("Duplicate Product Name Not Allowed !!!", MsgBoxStyle.Information)
            txtparticulars.Focus()
            Exit Sub
        ElseIf Txtgroup.Text.Trim <> "" And jkCheckDupgroup() = True Then
            MsgBox("Duplicate Group Name Not Allowed !!!", MsgBoxStyle.Information)
            Txtgroup.Focus()
            Exit Sub
        ElseIf txtparticulars.Text.Trim <> "" And RKDuplicateProdroductNo1(txtpno, txtno, "pno", "targetdetails", G_Con) = True And ChkPartyWise.Checked = False Then
            MsgBox("Duplicate Product Name Not Allowed Because Used in Any Target No !!!", MsgBoxStyle.Information)
            txtparticulars.Focus()
            Exit Sub

        End If
        ' Quantity is compared as text, so "0" is rejected but "0.00" passes. Rate goes through
        ' Val, so blank, "abc" and "0" all give 0 and are rejected.
        If txtquantity.Text.Trim = "" Then
            MsgBox("Quanitty Is Required!", 64)
            txtquantity.Focus()
            Exit Sub
        ElseIf txtquantity.Text = "0" Then
            MsgBox("Quantity Must Not Be Zero!", 64)
            txtquantity.Focus()
            Exit Sub
        ElseIf Val(txtrate.Text.Trim) = 0 Then
            MsgBox("Rate Is Required!", 64)
            txtrate.Focus()
            Exit Sub
        Else
            rKParticulardetailAddinGrid()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the trimmed particulars text equals the trimmed value in column 1 of any
    ''' grid row, and stops at the first match.
    ''' </summary>
    Function rkCheckDupPno1Product() As Boolean
        On Error Resume Next
        rkCheckDupPno1Product = False
        Dim pComp As String = String.Empty
        pComp = Trim(txtparticulars.Text)

        Dim pCompetitor1 As String = ""
        Dim i As Integer
        ' On an empty grid the loop body never runs and the result stays False.
        For i = 0 To dgproduct.Rows.Count - 1 Step 1
            If IsDBNull(dgproduct.Item(1, i).Value) = False Then
                pCompetitor1 = Trim(dgproduct.Item(1, i).Value)
            End If
            ' Option Compare Text makes this comparison ignore case, so "abc" in the box matches
            ' "ABC" in the grid.
            If pCompetitor1 = pComp Then
                rkCheckDupPno1Product = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns True when some grid row has both column 0 equal to the trimmed group text and column
    ''' 1 equal to the trimmed particulars text.
    ''' </summary>
    Function jkCheckDupgroup() As Boolean
        On Error Resume Next
        jkCheckDupgroup = False
        Dim pComp As String = String.Empty
        pComp = Trim(Txtgroup.Text)
        Dim pComu As String = String.Empty
        pComu = Trim(txtparticulars.Text)

        Dim pCompetitor As String = ""
        Dim pCompetitor1 As String = ""
        Dim i As Integer
        For i = 0 To dgproduct.Rows.Count - 1 Step 1
            ' Both values are reset on each row, so a blank cell compares as an empty string
            ' rather than keeping the previous row's value.
            pCompetitor1 = ""
            pCompetitor = ""
            If dgproduct.Item(0, i).Value.ToString <> "" Then
                pCompetitor = Trim(dgproduct.Item(0, i).Value)
            End If
            If dgproduct.Item(1, i).Value.ToString <> "" Then
                pCompetitor1 = Trim(dgproduct.Item(1, i).Value)
            End If

            ' Example: group "G1" with particular "P1" matches a row holding G1/P1 but not one
            ' holding G1/P2. Case is ignored under Option Compare Text.
            If pCompetitor = pComp And pCompetitor1 = pComu Then
                jkCheckDupgroup = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Looks up rows in Tblname whose F_Intfield equals the product number. It reports a duplicate
    ''' only when the row found belongs to a different serial number than P_Sno.
    ''' </summary>
    Function RKDuplicateProdroductNo1(ByVal P_Startprodno As TextBox, ByVal P_Sno As TextBox, ByVal F_Intfield As String, ByVal Tblname As String, ByVal conS As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim lprodno, Msrlen As Integer
        Dim SSQL As String = String.Empty
        SSQL = ""
        Dim Rec_News As New ADODB.Recordset
        RKDuplicateProdroductNo1 = False
        ' The table's val() is applied to the field, and single quotes in the typed number are
        ' doubled so they cannot end the SQL string literal.
        SSQL = "Select * from " & Tblname & " where val(" & F_Intfield & ")='" & P_Startprodno.Text.Replace("'", "''") & "' "
        Rec_News.Open(SSQL, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        ' A static cursor is opened, so RecordCount gives the real number of matching rows.
        Msrlen = Rec_News.RecordCount
        If Msrlen > 0 Then
            ' Only the first returned row is examined, and its first column is taken as the owning
            ' serial number.
            lprodno = CType(Rec_News.Fields(0).Value, Integer)
            ' Example: product 12 is found in a row whose first field is 5. With txtno "7" this
            ' gives True (used elsewhere); with txtno "5" it gives False (the current entry).
            If Val(lprodno) <> Val(P_Sno.Text) Then
                RKDuplicateProdroductNo1 = True
            End If
        End If
        If Rec_News IsNot Nothing Then Rec_News.Close()
        lprodno = 0
        Msrlen = 0
        SSQL = Nothing
    End Function
    Private Sub btnok_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Enter
        On Error Resume Next
        btnok.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Clears txtprevno, picks a sort order and list query, opens the selection window filled into
    ''' txtprevno, then loads the chosen target through ReadTargetprev.
    ''' </summary>
    Private Sub txtprevno_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprevno.DoubleClick
        On Error Resume Next
        Dim tstrsql As String = String.Empty
        Cursor.Current = Cursors.Default
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim SK_Strfname As String = String.Empty
        Dim SK_Strfwidth As String = String.Empty
        Dim sk_stralign As String = String.Empty
        Dim rssresult4071 As New recordset
        txtprevno.Text = ""
        Dim rsresult4071 As Boolean
        Dim strquery4071 As String = ""
        ' Only the first row of the parameter table is read; its comboascdsc value decides
        ' ascending or descending order.
        strquery4071 = "select parameter.comboascdsc as ASDS From parameter"

        rssresult4071.open(strquery4071, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        ' A Null flag is treated as True, which gives ascending order.
        If IsDBNull(rssresult4071.Fields("ASDS").Value) = False Then
            rsresult4071 = rssresult4071.Fields("ASDS").Value
        Else
            rsresult4071 = True
        End If
        If rssresult4071 IsNot Nothing Then rssresult4071.Close()
        If rsresult4071 = True Then
            If ChkPartyWise.Checked = True Then
                ' Party-wise targets are those with partytype 2. The party name is found by
                ' matching target.msrno to party.pcode, so msrno holds a party code for these
                ' rows.
                tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,party.pname,district.districtno,party.pcode  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) left join party on target.msrno=party.pcode where target.partytype=2  Order By targetno asc "
                SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,PARTY NAME,DISTNO,PCODE"
                SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                sk_stralign = "1,1,1,1,1,1,1"
            Else
                ' Targets by MSR (partytype 1) show the MSR name and target.msrno in the last
                ' column.
                tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,target.msrno  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) where target.partytype=1  Order By targetno asc "
                SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,MSR NAME,DISTNO,MSRNO"
                SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                sk_stralign = "1,1,1,1,1,1,1"
            End If
        Else
            ' When the flag is False, the same two queries are used ordered by targetno
            ' descending.
            If ChkPartyWise.Checked = True Then
                tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,party.pname,district.districtno,party.pcode  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) left join party on target.msrno=party.pcode where target.partytype=2  Order By targetno desc "
                SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,PARTY NAME,DISTNO,PCODE"
                SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                sk_stralign = "1,1,1,1,1,1,1"
            Else
                tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,target.msrno  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) where target.partytype=1  Order By targetno desc "
                SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,MSR NAME,DISTNO,MSRNO"
                SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                sk_stralign = "1,1,1,1,1,1,1"
            End If
        End If
        ' ReadTargetprev runs right after the window returns, so it works from whatever txtprevno
        ' now holds.
        Sk_ModSelection.Sk_MultiColSelectionWindow(txtprevno, tstrsql, G_Con, txtprevno, SK_Strfname, SK_Strfwidth, sk_stralign, 0, 0, Nothing, "LIST OF target", 1, 1, tstrsql, 0, Nothing, "", "", 0, "", 0)
        ReadTargetprev()
        SK_Strfname = Nothing
        SK_Strfwidth = Nothing
        sk_stralign = Nothing
        rssresult4071 = Nothing
        rsresult4071 = Nothing
        strquery4071 = Nothing
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry lets a new number replace the old one as soon as the user
    ''' types.
    ''' </summary>
    Private Sub txtprevno_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprevno.GotFocus
        On Error Resume Next

        txtprevno.SelectAll()
        txtprevno.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' On Escape, the serial number in txtno is checked and saved, then focus moves toward the
    ''' accept or reject button. Every key is also passed on to Keyb.
    ''' </summary>
    Private Sub txtprevno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtprevno.KeyDown
        On Error Resume Next
        Dim MysystemName As String = String.Empty
        MysystemName = ""
        ' The machine name is passed to the number check and also shown in the refusal message.
        MysystemName = My.Computer.Name()
        If e.KeyCode = Keys.Escape Then
            If Sk_MultiIntNoCreatable(txtno, "targetno", " ", "Target", G_Con, MysystemName) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & MysystemName & " ???", MsgBoxStyle.Information)
                txtno.Focus()
            ElseIf SK_SavemultiIntSno(txtno, "targetno", "Target", G_Con) = True Then
                If CBool(txtno1.Text) = True Then
                    rkSTargetAdd()
                    txtno1.Text = False
                End If
                btnaccept.Focus()
            End If
            ' A blank MSR name sends focus to the reject button, overriding the earlier move to
            ' the accept button.
            If txtmsrname.Text = "" Then
                btnreject.Focus()
            End If
        End If
        Keyb(e)
    End Sub

    ''' <summary>
    ''' Enter opens the previous-target list, validates the chosen number and loads it. Other keys
    ''' go to KeyF. KeyValidate sees every key first.
    ''' </summary>
    Private Sub txtprevno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprevno.KeyPress
        On Error Resume Next
        Dim tstrsql As String = String.Empty
        KeyValidate(e)
        Cursor.Current = Cursors.Default
        ' Asc of the Enter character is 13, the value of Keys.Return.
        If Asc(e.KeyChar) = Keys.Return Then
            txtprevno.Text = ""
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            Dim SK_Strfname As String = String.Empty
            Dim SK_Strfwidth As String = String.Empty
            Dim sk_stralign As String = String.Empty
            Dim rssresult4071 As New recordset
            Dim rsresult4071 As Boolean
            Dim strquery4071 As String = String.Empty
            strquery4071 = "select parameter.comboascdsc as ASDS From parameter"

            rssresult4071.open(strquery4071, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            If IsDBNull(rssresult4071.Fields("ASDS").Value) = False Then
                rsresult4071 = rssresult4071.Fields("ASDS").Value
            Else
                rsresult4071 = True
            End If
            If rssresult4071 IsNot Nothing Then rssresult4071.Close()
            If rsresult4071 = True Then
                If ChkPartyWise.Checked = True Then
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,party.pname,district.districtno,party.pcode  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) left join party on target.msrno=party.pcode where target.partytype=2  Order By targetno asc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,PARTY NAME,DISTNO,PCODE"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                Else
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,target.msrno  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) where target.partytype=1  Order By targetno asc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,MSR NAME,DISTNO,MSRNO"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                End If
            Else
                If ChkPartyWise.Checked = True Then
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,party.pname,district.districtno,party.pcode  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) left join party on target.msrno=party.pcode where target.partytype=2  Order By targetno desc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,PARTY NAME,DISTNO,PCODE"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                Else
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,target.msrno  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) where target.partytype=1  Order By targetno desc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,MSR NAME,DISTNO,MSRNO"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                End If
            End If
            ' The fourth argument is Txtgroup in party-wise mode and txtparticulars otherwise, the
            ' same control that gets focus at the end of this branch.
            If ChkPartyWise.Checked = True Then
                Sk_ModSelection.Sk_MultiColSelectionWindow(txtprevno, tstrsql, G_Con, Txtgroup, SK_Strfname, SK_Strfwidth, sk_stralign, 0, 0, Nothing, "LIST OF PREVIOUS TARGET", 1, 1, tstrsql, 0, Nothing, "", "", 0, "", 0)
            Else
                Sk_ModSelection.Sk_MultiColSelectionWindow(txtprevno, tstrsql, G_Con, txtparticulars, SK_Strfname, SK_Strfwidth, sk_stralign, 0, 0, Nothing, "LIST OF PREVIOUS TARGET", 1, 1, tstrsql, 0, Nothing, "", "", 0, "", 0)
            End If
            ' The chosen number is validated against Target's targetno and msrno before
            ' ReadTargetprev loads it.
            Sk_Strvalidate(txtprevno, txtprevno, "targetno", "msrno", "Target", G_Con, "")
            ReadTargetprev()
            SK_Strfname = Nothing
            SK_Strfwidth = Nothing
            sk_stralign = Nothing
            rssresult4071 = Nothing
            If ChkPartyWise.Checked = True Then
                Txtgroup.Focus()
            Else
                txtparticulars.Focus()
            End If
        Else
            KeyF(e)
        End If
    End Sub

    ''' <summary>
    ''' This handler has no On Error Resume Next, unlike its neighbours, so an error here is not
    ''' suppressed.
    ''' </summary>
    Private Sub txtmsrname_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmsrname.LostFocus
        txtmsrname.SelectAll()
        txtmsrname.BackColor = Color.LemonChiffon

    End Sub

    ''' <summary>
    ''' JK_PrevMultiIntSno receives every released key code. Only F2 opens the previous-target list.
    ''' </summary>
    Private Sub txtprevno_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtprevno.KeyUp
        On Error Resume Next
        Dim tstrsql As String = String.Empty
        JK_PrevMultiIntSno(e.KeyCode, txtno, "targetno", "", "taget", G_Con, Nothing, "", 0)
        Cursor.Current = Cursors.Default
        ' F2 fills txtprevno from the same list but, unlike double-click and Enter, does not call
        ' ReadTargetprev.
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            Dim SK_Strfname As String = String.Empty
            Dim SK_Strfwidth As String = String.Empty
            Dim sk_stralign As String = String.Empty
            Dim rssresult4071 As New recordset
            Dim rsresult4071 As Boolean
            Dim strquery4071 As String = String.Empty
            strquery4071 = "select parameter.comboascdsc as ASDS From parameter"

            rssresult4071.open(strquery4071, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            If IsDBNull(rssresult4071.Fields("ASDS").Value) = False Then
                rsresult4071 = rssresult4071.Fields("ASDS").Value
            Else
                rsresult4071 = True
            End If
            rssresult4071.Close()
            If rsresult4071 = True Then
                If ChkPartyWise.Checked = True Then
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,party.pname,district.districtno,party.pcode  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) left join party on target.msrno=party.pcode where target.partytype=2  Order By targetno asc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,PARTY NAME,DISTNO,PCODE"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                Else
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,target.msrno  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) where target.partytype=1  Order By targetno asc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,MSR NAME,DISTNO,MSRNO"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                End If
            Else
                If ChkPartyWise.Checked = True Then
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,party.pname,district.districtno,party.pcode  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) left join party on target.msrno=party.pcode where target.partytype=2  Order By targetno desc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,PARTY NAME,DISTNO,PCODE"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                Else
                    tstrsql = "SELECT targetno,targetdate,targetmonth,district.districtname,msr.msrname,district.districtno,target.msrno  FROM ((Target LEFT JOIN district ON target.districtno=district.districtno)   LEFT JOIN MSR ON target.msrno=msr.msrno) where target.partytype=1  Order By targetno desc "
                    SK_Strfname = "TARGET NO,TARGET DATE,TARGET MONTH,DISTRIC NAME,MSR NAME,DISTNO,MSRNO"
                    SK_Strfwidth = "1200,1500,1700,2500,3000,800,800"
                    sk_stralign = "1,1,1,1,1,1,1"
                End If
            End If
            Sk_ModSelection.Sk_MultiColSelectionWindow(txtprevno, tstrsql, G_Con, txtprevno, SK_Strfname, SK_Strfwidth, sk_stralign, 0, 0, Nothing, "LIST OF PREVIOUS TARGET", 1, 1, tstrsql, 0, Nothing, "", "", 0, "", 0)
            SK_Strfname = Nothing
            SK_Strfwidth = Nothing
            sk_stralign = Nothing
            rssresult4071 = Nothing
            strquery4071 = Nothing
        End If
    End Sub

    Private Sub txtprevno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprevno.LostFocus
        On Error Resume Next
        txtprevno.BackColor = Color.LemonChiffon
    End Sub

    ''' <summary>
    ''' Checks the header fields and the item count, asks for confirmation using the button's own
    ''' caption, and saves through rkSTargetAdd on Yes.
    ''' </summary>
    Private Sub btnacceptprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnacceptprint.Click
        On Error Resume Next
        Dim RKAns As MsgBoxStyle
        Dim RKMsg As String = String.Empty
        Dim rkActionType As String = String.Empty
        If txtno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            txtno.Focus()
            Exit Sub
        ElseIf txtno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtno.Focus()
            Exit Sub
        ElseIf Replace(Maskedtxttargetmonth.Text.Trim, " ", "", 1, -1, vbTextCompare) = "/" Then
            MsgBox("Target Month Is Required!", 64)
            Maskedtxttargetmonth.Focus()
            Exit Sub
        ElseIf Replace(MaskTargetDate.Text.Trim, " ", "", 1, -1, vbTextCompare) = "//" Then
            MsgBox("Target Date Is Required!", 64)
            MaskTargetDate.Focus()
            Exit Sub
        ElseIf txtheadqtr.Text.Trim = "" Then
            MsgBox("HeadQtr Is Required!", 64)
            txtheadqtr.Focus()
            Exit Sub
        ElseIf txtmsrname.Text.Trim = "" Then
            MsgBox("MSR Name Is Required!", 64)
            txtmsrname.Focus()
            Exit Sub
        ElseIf Label13.Text = 0 Then
            MsgBox("No Item Selected !!! " & Chr(13) & Chr(10) & "Please Select the Product !!!", MsgBoxStyle.OkOnly)
            txtparticulars.Focus()
            Exit Sub
        Else
            RKAns = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            rkActionType = btnacceptprint.Text.Trim
            ' Example: the caption "&Modify Print" becomes " & Modify Print !!!" followed by a
            ' line break and "Are You Sure ?".
            RKMsg = btnacceptprint.Text.Replace("&", " & ") & " !!! " & Chr(13) & Chr(10) & "Are You Sure ?"
            Dim BtnResult As MsgBoxResult = MsgBox(RKMsg, RKAns, "Target Print")
            If BtnResult = MsgBoxResult.Yes Then
                rkSTargetAdd()
            End If
            ' For the Modify Print caption, ReadTarget reloads the target whether the user
            ' answered Yes or No.
            If btnacceptprint.Text = "&Modify Print" Then
                ReadTarget()
            End If
            RKAns = MsgBoxStyle.OkOnly
            RKMsg = Nothing
            rkActionType = Nothing
            BtnResult = Nothing
        End If
    End Sub

    Private Sub dgproduct_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgproduct.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Enter applies the current grid row through rKProductdetailAddUp and recalculates with
    ''' pmsCalcTarget. F9 returns to particulars and Escape moves to the accept button.
    ''' </summary>
    Private Sub dgproduct_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgproduct.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Return Then
            ' SuppressKeyPress stops the grid's own Enter handling, which would move to the next
            ' row.
            e.SuppressKeyPress = True
            rKProductdetailAddUp()
            pmsCalcTarget()
        End If
        If e.KeyCode = Keys.F9 Then
            txtparticulars.Focus()
        End If
        If e.KeyCode = Keys.Escape Then
            btnaccept.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A mouse double-click does the same as Enter in the grid: rKProductdetailAddUp, then
    ''' pmsCalcTarget.
    ''' </summary>
    Private Sub dgproduct_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgproduct.MouseDoubleClick
        On Error Resume Next
        rKProductdetailAddUp()
        pmsCalcTarget()
    End Sub

    Private Sub txtprevno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprevno.TextChanged

    End Sub

    ''' <summary>
    ''' Each button turns red while it has focus and lime when focus leaves.
    ''' </summary>
    Private Sub btnacceptprint_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnacceptprint.GotFocus
        On Error Resume Next
        btnacceptprint.BackColor = Color.Red
    End Sub

    Private Sub btndelete_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.GotFocus
        On Error Resume Next
        btndelete.BackColor = Color.Red
    End Sub

    Private Sub btnreject_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreject.GotFocus
        On Error Resume Next
        btnreject.BackColor = Color.Red
    End Sub

    Private Sub btnreject_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreject.LostFocus
        On Error Resume Next
        btnreject.BackColor = Color.Lime
    End Sub

    Private Sub btndelete_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.LostFocus
        On Error Resume Next
        btndelete.BackColor = Color.Lime
    End Sub

    Private Sub btnacceptprint_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnacceptprint.LostFocus
        On Error Resume Next
        btnacceptprint.BackColor = Color.Lime
    End Sub

    Private Sub btnok_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.GotFocus
        On Error Resume Next
        btnok.BackColor = Color.Red
    End Sub

    Private Sub btnok_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnok.KeyDown

    End Sub

    Private Sub btnok_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.LostFocus
        On Error Resume Next
        btnok.BackColor = Color.Lime
    End Sub

    Private Sub txtparticulars_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtparticulars.LostFocus
        On Error Resume Next
        txtparticulars.BackColor = Color.LemonChiffon
    End Sub


    ''' <summary>
    ''' Setting e.Cancel keeps focus in the date box until the text is accepted.
    ''' </summary>
    Private Sub MaskTargetDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskTargetDate.Validating
        On Error Resume Next

        Dim IsValid As Boolean
        ' Text that is not yet a date is first passed to Sk_Fulldate, and then checked by
        ' Sk_IsNullMskDate.
        If Not IsDate(MaskTargetDate.Text) Then

            Sk_Fulldate(MaskTargetDate)
            If Sk_IsNullMskDate(MaskTargetDate, 0) = False Then
                e.Cancel = True
            End If
            ' Focus to the month box is requested after the check; if e.Cancel was set, the date
            ' box keeps focus.
            Maskedtxttargetmonth.Focus()

        Else
            ' A text that already parses as a date is checked by Sk_MskDateValidate, which decides
            ' whether validation is cancelled.
            IsValid = Sk_MskDateValidate(MaskTargetDate, 0)
            If IsValid = False Then
                e.Cancel = True
            End If
            ' After a valid date passes Sk_MskDateValidate, the typed date is rewritten in
            ' dd/MM/yyyy form.
            MaskTargetDate.Text = Format(CDate(MaskTargetDate.Text), "dd/MM/yyyy")


        End If
    End Sub
  End Class
