' Edits a named godown structure, which is a set of godown number and name pairs stored as rows of
' the godownstructure table under one STRUCTURENAME. Each change to the structure name reloads the
' grid from the database and switches the Accept button caption between "&Accept" and "&Modify"
' according to whether rows already exist. Godowns are picked into txtGodownName and txtGodownno,
' then appended to dgGodown after duplicate checks. A grid row can be pulled back into those boxes
' for editing, and its index is parked in txtcindexgodown until it is written back. Accept
' replaces all stored rows of the structure with the non-zero grid rows, while txtnoofitems tracks
' how many rows are filled.
Option Compare Text
Imports ADODB
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Public Class PmsGodownStructure
    ''' <summary>
    ''' Holds the background colour of whichever text box last got focus, so that its LostFocus
    ''' handler can restore it; both text boxes share this one field, which relies on each GotFocus
    ''' being followed by the matching LostFocus.
    ''' </summary>
    Dim BkColor
#Region "Godown Name "
    Private Sub txtGodownName_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGodownName.DoubleClick
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim Head, ColWid, WindCaption, SqlStr As String
        Head = "GODOWN NO, GODOWN NAME"
        ColWid = "1000,3000"
        WindCaption = "1,1"
        SqlStr = "SELECT godown.GodownNo, godown.GodownName FROM godown ORDER BY godown.GodownName"
        ' Opens the multi-column pick list over every godown ordered by name, using the same query
        ' and captions as the Enter-key path in KeyPress.
        Sk_MultiColSelectionWindow(txtGodownName, SqlStr, G_Con, BtnGodown, Head, ColWid, WindCaption, 1, 0,
        Nothing, "LIST OF GODOWN", 0, 1, SqlStr, 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtGodownName, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "")
        Head = Nothing
        ColWid = Nothing
        WindCaption = Nothing
        SqlStr = Nothing
    End Sub
    Private Sub txtGodownName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGodownName.GotFocus
        On Error Resume Next
        txtGodownName.SelectAll()
        BkColor = txtGodownName.BackColor
        txtGodownName.BackColor = Color.Lime
    End Sub
    Private Sub txtGodownName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtGodownName.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape leaves the name box for Accept when at least one row is counted, otherwise
            ' for Close; BtnAccept_KeyDown and btnClose_KeyDown send Escape back here.
            If Val(txtnoofitems.Text) > 0 Then
                BtnAccept.Focus()
            Else
                btnClose.Focus()
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            If Val(txtnoofitems.Text) > 0 Then
                ' F9 jumps to the first grid cell, but only when rows are counted, so an empty
                ' grid never receives a cell reference at index 0.
                dgGodown.CurrentCell = dgGodown.Item(0, 0)
                dgGodown.Focus()
            End If
        End If
        Keyb(e)
    End Sub
    Private Sub txtGodownName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtGodownName.KeyPress
        On Error Resume Next
        ' Only ASCII a–z (97–122) is upper-cased; for example "g" (103) becomes "G", while digits
        ' and other characters pass through unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Dim SqlStr, Head, ColWid, WindCaption As String
        SqlStr = ""
        ' On Enter (13), an empty or unmatched name opens the pick list instead of moving on; only
        ' a name that validates is passed to KeyF.
        If Asc(e.KeyChar) = 13 Then
            If txtGodownName.Text.Trim = "" Or SK_Strvalidate(txtGodownName, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "") = False Then

                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
                Head = "GODOWN NO, GODOWN NAME"
                ColWid = "1000,3000"
                WindCaption = "1,1"
                SqlStr = "SELECT godown.GodownNo, godown.GodownName FROM godown ORDER BY godown.GodownName"
                Sk_MultiColSelectionWindow(txtGodownName, SqlStr, G_Con, BtnGodown, Head, ColWid, WindCaption, 1, 0,
                Nothing, "LIST OF GODOWN", 0, 1, SqlStr, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtGodownName, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        SqlStr = Nothing
        Head = Nothing
        ColWid = Nothing
        WindCaption = Nothing
    End Sub
    Private Sub txtGodownName_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtGodownName.LostFocus
        On Error Resume Next
        txtGodownName.BackColor = BkColor
    End Sub
    Private Sub txtGodownName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtGodownName.TextChanged
        On Error Resume Next
        ' Clearing the name also clears the number, so a blank name cannot leave behind a stale
        ' number that rKGodowndetailAddinGrid would write to the grid.
        If txtGodownName.Text.Trim = "" Then txtGodownno.Text = ""
    End Sub
    Private Sub txtGodownName_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtGodownName.Validating
        On Error Resume Next
        ' Cancelling keeps focus in the box while the name fails validation; btnClose_Click
        ' disables AutoValidate before closing so that this check cannot hold the form open.
        If SK_Strvalidate(txtGodownName, txtGodownno, "GodownNo", "GodownName", "godown", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub
    ' Mode '1 For Accept, 2 For Modify And 3 For Delete '
#End Region

#Region "Add In Grid Start "
    ''' <summary>
    ''' Writes the current number and name into the grid, either as a new row or back into the row
    ''' that rKGodowndetailAddUp emptied. Example: with 3 rows, pulling out row 1 sets
    ''' txtcindexgodown to "1" and the count to 2, and adding then fills row 1 again and restores
    ''' the count to 3.
    ''' </summary>
    Public Sub rKGodowndetailAddinGrid()
        On Error Resume Next
        ' The count counts up for each add, matching the count-down in rKGodowndetailAddUp.
        txtnoofitems.Text = Val(txtnoofitems.Text) + 1
        Dim CI As Integer
        ' An empty index means nothing is pulled out, so a fresh row is appended and CI points at
        ' the last row.
        If txtcindexgodown.Text = "" Then
            dgGodown.Rows.Add()
            CI = dgGodown.RowCount - 1
        Else
            CI = Val(txtcindexgodown.Text)
        End If
        ' Val turns an empty or non-numeric number into 0, and rows with 0 are ignored both by
        ' rKGodowndetailAddUp and by the save in RkAddStructureName.
        dgGodown.Item(0, CI).Value = Val(txtGodownno.Text)
        dgGodown.Item(1, CI).Value = txtGodownName.Text.Trim
        ' Clearing the index ends the edit, so the next add appends a new row instead of
        ' overwriting this one.
        txtcindexgodown.Text = ""
        txtGodownno.Text = ""
        txtGodownName.Text = ""
        txtGodownName.Focus()
        CI = Nothing
    End Sub
    Private Sub dgGodown_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgGodown.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling, so CurrentRow is still the
            ' row the user pressed Enter on when it is pulled out.
            e.SuppressKeyPress = True
            rKGodowndetailAddUp()
        End If
        If e.KeyCode = Keys.F9 Then
            txtGodownName.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Moves the current grid row into the text boxes for editing. It stores the row index in
    ''' txtcindexgodown and blanks the cells rather than removing the row, so that the stored index
    ''' stays valid until rKGodowndetailAddinGrid writes the row back.
    ''' </summary>
    Public Sub rKGodowndetailAddUp()
        On Error Resume Next
        Dim I As Integer = 0
        Dim k As Integer = 0

        k = dgGodown.CurrentRow.Index
        ' Rows whose number is 0 or blank are skipped, and this includes a row already blanked by
        ' an earlier pull-out.
        If Val(dgGodown.Item(0, k).Value) = 0 Then Exit Sub
        ' Only one row can be out at a time; Ok must write it back first.
        If txtcindexgodown.Text <> "" Then Exit Sub
        ' The count drops for the row taken out. If that row is never re-added, its blank cells
        ' give Val 0, so the save skips it.
        txtnoofitems.Text = Val(txtnoofitems.Text) - 1
        txtcindexgodown.Text = ""
        txtcindexgodown.Text = k
        If Not IsDBNull(dgGodown.Item(0, k).Value) Then
            txtGodownno.Text = Val(dgGodown.Item(0, k).Value)
        End If
        If Not IsDBNull(dgGodown.Item(0, k).Value) Then
            txtGodownName.Text = dgGodown.Item(1, k).Value

        End If

        ' Both cells become "" so the placeholder row reads as 0 and cannot be pulled out a second
        ' time.
        For I = 0 To 1
            dgGodown.Item(I, k).Value = ""
        Next I
        txtGodownName.Focus()
        I = 0
        k = 0
    End Sub
    Private Sub BtnGodown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGodown.Click
        On Error Resume Next
        Dim sqlstr As String = ""
        ' A structure name must be present before any godown is added, because the cross-structure
        ' check below compares against it.
        If txtSturctureName.Text.Trim = "" Then
            MsgBox("Please Enter The Godown Structure Name !!!", MsgBoxStyle.Information)
            txtSturctureName.Focus()

        Else
            ' First rejects a name that is already in this grid, and only after that checks the
            ' names stored for other structures.
            If rkCheckDupGodownName() = True Then
                MsgBox("Duplicate Godown Name Not Allowed !!!", MsgBoxStyle.Information)
                txtGodownName.Focus()
            Else

                If RKDuplicateGodownName(txtGodownName, txtSturctureName, "GodownName", "godownstructure", G_Con) = True Then
                    sqlstr = "Duplicate Godown Name Not Allowed Because Used in Any Structure Name !!!"
                    ' The warning defaults to No. Answering Yes adds the godown anyway, while No
                    ' returns to the name box without adding it.
                    If MsgBox(sqlstr, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Duplicate Godown Found") = MsgBoxResult.No Then
                        txtGodownName.Focus()
                        Exit Sub
                    End If
                End If

                rKGodowndetailAddinGrid()
            End If
            sqlstr = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Queries Tblname for rows whose F_Intfield equals the text of P_Startprodno, with single
    ''' quotes doubled. It returns True only when a match exists and the first column of the first
    ''' matching record, trimmed, differs from the trimmed text of P_Sno. Only that first match is
    ''' compared, and False is returned when nothing matches.
    ''' </summary>
    Public Function RKDuplicateGodownName(ByVal P_Startprodno As System.Windows.Forms.TextBox, ByVal P_Sno As System.Windows.Forms.TextBox, ByVal F_Intfield As String, ByVal Tblname As String, ByVal conS As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim Sqlstr, srno As String
        Dim SqlRec As New ADODB.Recordset
        Dim Rcount As Integer
        RKDuplicateGodownName = False
        Sqlstr = ""
        Sqlstr = "Select * from " & Tblname & " where " & F_Intfield & "='" & Replace(P_Startprodno.Text, "'", "''") & "' "
        ' A static cursor is opened so that RecordCount returns the real number of matching
        ' records.
        SqlRec.Open(Sqlstr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        Rcount = SqlRec.RecordCount
        If Rcount > 0 Then
            srno = SqlRec.Fields(0).Value
            If srno.Trim <> P_Sno.Text.Trim Then RKDuplicateGodownName = True
        End If
        If Not SqlRec Is Nothing Then SqlRec.Close()
        srno = Nothing
        Rcount = 0
        Sqlstr = Nothing
        SqlRec = Nothing
    End Function
    ''' <summary>
    ''' Returns True when the typed godown name equals any name in grid column 1. Because the file
    ''' uses Option Compare Text, the comparison ignores case, so "Store" matches "STORE". An empty
    ''' typed name also matches a blanked placeholder row, whose name cell is "".
    ''' </summary>
    Public Function rkCheckDupGodownName() As Boolean
        On Error Resume Next
        rkCheckDupGodownName = False
        Dim GridGodName As String = txtGodownName.Text.Trim
        Dim J As Integer
        Dim DupGodName As String = ""
        For J = 0 To dgGodown.Rows.Count - 1
            If Not IsDBNull(dgGodown.Item(1, J).Value) Then DupGodName = dgGodown.Item(1, J).Value.ToString.Trim
            ' Scanning stops at the first match, because one match is enough to reject the name.
            If DupGodName = GridGodName Then rkCheckDupGodownName = True : Exit For
        Next
        GridGodName = Nothing
        DupGodName = Nothing
        J = 0
    End Function

    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        If txtSturctureName.Text.Trim = "" Then
            MsgBox("Please Enter The Godown Structure Name !!!", MsgBoxStyle.Information)
            txtSturctureName.Focus()
        Else
            Dim Msgboxstyle1 As MsgBoxStyle
            Msgboxstyle1 = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            Dim M1 As String
            Dim M2 As String
            Dim MsgA As MsgBoxResult

            M1 = BtnAccept.Text.Trim
            ' Mid starting at position 2 drops the "&" mnemonic from the caption. For example,
            ' "&Modify" gives "    Modify !!! " followed by a carriage return and "Are You Sure
            ' ?".
            M2 = Space(4) & Mid(M1, 2, M1.Length) & " !!! " & vbCr & "Are You Sure ?"
            MsgA = MsgBox(M2, Msgboxstyle1)
            If MsgA = MsgBoxResult.Yes Then
                RkAddStructureName()
            End If
            Msgboxstyle1 = Nothing
            M1 = Nothing
            M2 = Nothing
            MsgA = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Saves the grid by deleting every stored row of the structure and then inserting one row for
    ''' each grid row whose number is not 0.
    ''' </summary>
    Public Sub RkAddStructureName()
        On Error Resume Next
        Dim SqlRecSTR As New Recordset
        Dim Sqlstr As String
        Dim Rcount As Integer = 0
        Sqlstr = ""
        Dim I As Integer = 0
        Dim StructureName As String = ""
        StructureName = txtSturctureName.Text.Trim
        Sqlstr = "Select * from godownstructure where STRUCTURENAME = '" & Replace(StructureName, "'", "''") & "'"
        SqlRecSTR.Open(Sqlstr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        ' Whether the structure existed must be counted before the delete, because afterwards the
        ' count would always be 0; the log entry uses it to record 1 for a new entry or 2 for an
        ' edit.
        Rcount = SqlRecSTR.RecordCount
        If Not SqlRecSTR Is Nothing Then SqlRecSTR.Close()
        P_MasterStr = txtSturctureName.Text.Trim
        Sqlstr = "delete * from godownstructure where STRUCTURENAME='" & Replace(StructureName, "'", "''") & "' "
        G_Con.Execute(Sqlstr)
        For I = 0 To dgGodown.Rows.Count - 1
            ' Rows with number 0 are not saved. This drops blanked placeholders and any row whose
            ' number was empty.
            If Not Val(dgGodown.Item(0, I).Value) = 0 Then
                Sqlstr = "Insert Into godownstructure(STRUCTURENAME,GodownNo,GODOWNNAME)values('" & Replace(StructureName, "'", "''") & "'," & Val(dgGodown.Item(0, I).Value) & ",'" & Replace(dgGodown.Item(1, I).Value.ToString.Trim, "'", "''") & "')"
                G_Con.Execute(Sqlstr)
            End If
        Next I
        WriteUserlog_Thread(IIf(Rcount = 0, "Godown Structure Entry", "Godown Structure Edit"), StructureName, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(Rcount = 0, 1, 2), 0)
        ' After a new entry, clearing the structure name raises TextChanged, which reloads the
        ' grid for an empty name; in Modify mode the name and the grid are left as they are.
        If BtnAccept.Text = "&Accept" Then
            txtSturctureName.Text = ""
            txtGodownName.Text = ""
            txtGodownno.Text = ""
            txtSturctureName.Focus()
        Else
            txtSturctureName.Focus()
        End If
        SqlRecSTR = Nothing
        Sqlstr = Nothing
        Rcount = 0
        I = 0
        StructureName = Nothing
    End Sub
    ''' <summary>
    ''' Resets the grid and the godown fields, then loads every stored row of the structure
    ''' currently typed. The first query only decides the Accept caption and copies back the stored
    ''' name, and the second query fills the grid.
    ''' </summary>
    Public Sub rkGodownStructurEditRead()
        On Error Resume Next
        dgGodown.DataSource = Nothing
        dgGodown.Rows.Clear()
        Dim InputName As String = ""
        txtGodownName.Text = ""
        txtGodownno.Text = ""
        txtnoofitems.Text = ""
        txtcindexgodown.Text = ""
        Dim SqlRec As New Recordset
        Dim Sqlstr As String
        Dim Rcount As Integer = 0
        Dim j As Integer = 0
        Sqlstr = ""
        InputName = txtSturctureName.Text.Trim
        Sqlstr = "Select * from godownstructure where STRUCTURENAME = '" & Replace(InputName, "'", "''") & "'"
        SqlRec.Open(Sqlstr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        Rcount = SqlRec.RecordCount
        If Rcount > 0 Then
            If Not IsDBNull(SqlRec.Fields("STRUCTURENAME").Value) Then
                txtSturctureName.Text = SqlRec.Fields("STRUCTURENAME").Value
            Else
                txtSturctureName.Text = ""
            End If
            ' An existing structure switches the button to "&Modify". RkAddStructureName and
            ' BtnDelete_Click both compare against or reset this caption.
            BtnAccept.Text = "&Modify"
        Else
            BtnAccept.Text = "&Accept"
        End If
        If Not SqlRec Is Nothing Then SqlRec.Close()
        Sqlstr = "Select * from godownstructure where STRUCTURENAME = '" & Replace(InputName, "'", "''") & "'"
        SqlRec.Open(Sqlstr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        Rcount = SqlRec.RecordCount
        Dim GODOWNCounter As Integer
        If Rcount > 0 Then
            Do While Not SqlRec.EOF
                ' Option Compare Text makes this match ignore case, the same way the duplicate
                ' check does.
                If SqlRec.Fields("STRUCTURENAME").Value = InputName Then
                    dgGodown.Rows.Add()
                    GODOWNCounter = dgGodown.RowCount - 1
                    ' A null number is stored as 0 and a null name as "", so missing values behave
                    ' like blanked rows elsewhere in the form.
                    If Not IsDBNull(SqlRec.Fields("GodownNo").Value) Then
                        dgGodown.Item(0, GODOWNCounter).Value = SqlRec.Fields("GodownNo").Value
                    Else
                        dgGodown.Item(0, GODOWNCounter).Value = 0
                    End If
                    If Not IsDBNull(SqlRec.Fields("GODOWNNAME").Value) Then
                        dgGodown.Item(1, GODOWNCounter).Value = SqlRec.Fields("GODOWNNAME").Value
                    Else
                        dgGodown.Item(1, GODOWNCounter).Value = ""
                    End If


                    SqlRec.MoveNext()
                    If SqlRec.EOF Then Exit Do
                End If
            Loop
        End If
        If Not SqlRec Is Nothing Then SqlRec.Close()
        j = dgGodown.Rows.Count
        ' The count is set to the number of grid rows, so that later adds and pull-outs count from
        ' the loaded state.
        txtnoofitems.Text = Val(j)
        SqlRec = Nothing
        Sqlstr = Nothing
        Rcount = 0
        j = 0
        GODOWNCounter = 0
        InputName = Nothing
    End Sub
    Private Sub txtSturctureName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSturctureName.GotFocus
        On Error Resume Next
        txtSturctureName.SelectAll()
        BkColor = txtSturctureName.BackColor
        txtSturctureName.BackColor = Color.Lime
    End Sub
    Private Sub txtSturctureName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSturctureName.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)
    End Sub
    Private Sub txtSturctureName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSturctureName.KeyUp
        On Error Resume Next
        If e.KeyCode = Keys.F2 Then
            Sk_FrmSelection = New Sk_FrmSelectionJK
            Dim sqlstr As String = "Select distinct STRUCTURENAME As B From godownstructure Order By STRUCTURENAME"
            ' F2 lists the distinct structure names already stored; choosing one changes the text
            ' and therefore reloads the grid through TextChanged.
            Sk_Selectionwindow(txtSturctureName, sqlstr, "TAX NAME LIST", G_Con, txtGodownName, Nothing, Nothing)
            SK_Strvalidate(txtSturctureName, txtSturctureName, "STRUCTURENAME", "STRUCTURENAME", "godownstructure", G_Con, "")
            sqlstr = Nothing
        End If
    End Sub
    Private Sub txtSturctureName_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtSturctureName.LostFocus
        On Error Resume Next
        txtSturctureName.BackColor = BkColor
    End Sub
    Private Sub txtSturctureName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSturctureName.TextChanged
        On Error Resume Next
        ' Every change to the text, including each keystroke, queries the database again and
        ' rebuilds the grid.
        rkGodownStructurEditRead()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        Dim Msgboxstyle1 As MsgBoxStyle
        Dim M1 As String
        Dim M2 As String
        Dim Msg2 As String
        Dim MsgA As MsgBoxResult
        Dim Sqlstr2 As String
        Dim Sqlstr As String = ""
        Msgboxstyle1 = MsgBoxStyle.YesNo + MsgBoxStyle.Question
        M1 = BtnDelete.Text.Trim
        M2 = Space(4) & Mid(M1, 2, M1.Length) & " !!! " & vbCr & "Are You Sure ?"
        MsgA = MsgBox(M2, Msgboxstyle1)
        If MsgA = MsgBoxResult.Yes Then
            Sqlstr = txtSturctureName.Text.Trim
            ' Removes every stored row of the structure in one statement, using the same quote
            ' doubling as the save.
            Sqlstr2 = "delete  * from godownstructure where  STRUCTURENAME='" & Replace(Sqlstr, "'", "''") & "'"
            G_Con.Execute(Sqlstr2)
            WriteUserlog_Thread("Godown Structure Delete", Sqlstr, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
            BtnAccept.Text = "&Accept"
            M2 = txtSturctureName.Text
            ' Clearing the name and then restoring it raises TextChanged twice, because assigning
            ' identical text raises no event. The second reload finds no rows, so the grid empties
            ' and the caption stays "&Accept".
            txtSturctureName.Text = ""
            txtSturctureName.Text = M2
            txtSturctureName.Focus()
        End If

        Msgboxstyle1 = Nothing
        M1 = Nothing
        M2 = Nothing
        Msg2 = Nothing
        MsgA = Nothing
        Sqlstr2 = Nothing
        Sqlstr = Nothing
    End Sub

  
    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        Me.Close()
    End Sub

#Region "Enter Leave"
    Private Sub BtnGodown_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGodown.Enter
        On Error Resume Next
        ' The focused button turns red, and its Leave handler sets the resting colour again.
        BtnGodown.BackColor = Color.Red
    End Sub
    Private Sub BtnGodown_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGodown.Leave
        On Error Resume Next
        BtnGodown.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnAccept_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        BtnAccept.BackColor = Color.Red
    End Sub
    Private Sub BtnAccept_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        BtnAccept.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnDelete_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = Color.Red
    End Sub
    Private Sub BtnDelete_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnReject_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = Color.Red
    End Sub
    Private Sub BtnReject_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub
#End Region

    Private Sub dgGodown_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgGodown.MouseDoubleClick
        On Error Resume Next
        rKGodowndetailAddUp()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error Resume Next
        Dim MsgA As MsgBoxResult
        MsgA = MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If MsgA = MsgBoxResult.Yes Then
            ' Turning off AutoValidate lets the form close even while txtGodownName would cancel
            ' its own Validating.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        MsgA = Nothing
    End Sub
    Private Sub btnClose_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Enter
        On Error Resume Next
        btnClose.BackColor = Color.Red
    End Sub
    Private Sub btnClose_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Leave
        On Error Resume Next
        btnClose.BackColor = Color.Lime
    End Sub

    Private Sub BtnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape returns from Accept to the name box, which reverses the Escape jump made in
            ' txtGodownName_KeyDown.
            txtGodownName.Focus()
        End If
    End Sub
    Private Sub btnClose_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnClose.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            txtGodownName.Focus()
        End If
    End Sub
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim objDel As New jkMemoryCleaner
        objDel.FlushMem()
    End Sub
    ''' <summary>
    ''' Limits the call to ResizeSelectionFormjk to the first Load of this form instance.
    ''' </summary>
    Dim AllowResize As Boolean = True
    Private Sub PmsGodownStructure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        If AllowResize = True Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If
    End Sub

End Class
