' Maintains multi-ledger groupings in an .accdb database through ADO: each serial number (Sno) has
' one parent party in table Mledger and any number of child party codes in Mledgerdetail. Entering
' or picking a serial in Text1 reloads the form through Sk_GetMledgerSno, which also sets
' Command2's caption to &Accept or &Modify. Children are staged in DataGridView1 through the
' Text3/Text4 edit boxes, and Sk_AcceptMledgerSno then replaces every stored detail row for the
' serial and inserts or updates its header. The hidden Gridindex box links grid and edit boxes: it
' holds the row index while a row is being edited and is blank when a new row should be appended.
' Most routines share one error block that appends to MLedgerSaveErr.txt and retries the failing
' statement when the error text reports a lock. Option Compare Text makes string comparisons in
' this file ignore case, so Command2.Text = "&Accept" also matches "&ACCEPT".
Option Compare Text
Imports System.Windows.Forms.Keys
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility
Imports PmsConversionNet4.SK_ModGlobal

Public Class Sk_FrmMledger
    ''' <summary>
    ''' Set to this computer's name when the form loads, passed to Sk_MultiIntNoCreatable, and shown
    ''' in the "No Reserved By" message when that call returns False.
    ''' </summary>
    Private P_Cl As String
    ''' <summary>
    ''' Returns a fresh connection built from common.File plus ".accdb"; because of On Error Resume
    ''' Next, an open failure is not raised and the returned object may be left closed.
    ''' </summary>
    Public Function asOpenDB(ByVal G_Con As ADODB.Connection) As ADODB.Connection
        On Error Resume Next
        ' State 1 is adStateOpen, so only an open connection is closed before the new one replaces
        ' it.
        If G_Con.State = 1 Then
            G_Con.Close()
        End If
        ' ADOStrcnn is shared state, so this call also changes the connection string that other
        ' code reads.
        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & common.File & ".accdb;Persist Security Info=False"

        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function
    ''' <summary>
    ''' Hands back the object it received and performs no other step.
    ''' </summary>
    Public Function asCloseDB(ByVal G_Con) As ADODB.Connection
        On Error Resume Next
        Return G_Con
    End Function
    ''' <summary>
    ''' Validates the header fields and then writes the child name and code from Text3/Text4 into
    ''' the grid, either into a new row or into the row held in Gridindex.
    ''' </summary>
    Sub SK_FillMledgerdetailGrid()
        On Error GoTo error_

        ' The checks run in order and stop at the first failure, moving focus to the box that
        ' needs input; the grid is touched only when all four pass.
        If Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            Text1.Focus()

        ElseIf Text1.Text.Trim = "0" Then
            MsgBox("Serial No Cannot Be Zero ???", MsgBoxStyle.Information)
            Text1.Focus()
        ElseIf Text2.Text.Trim = "" Then
            MsgBox("Please Enter Parent Party Name ???", MsgBoxStyle.Information)
            Text2.Focus()
        ElseIf Text3.Text.Trim = "" Then
            MsgBox("Please Enter Child Party Name ???", MsgBoxStyle.Information)
            Text3.Focus()
        Else
            Dim Recordindex As Int32
            ' A blank Gridindex means append; otherwise the row previously pulled out by
            ' Sk_RemoveMledgerdetailGridItem is overwritten. Example: with 3 rows and Gridindex
            ' blank, Rows.Add gives RowCount 4 and the data lands in row 3; with Gridindex "1" it
            ' lands in row 1.
            If Gridindex.Text = "" Then
                DataGridView1.Rows.Add()

                Recordindex = DataGridView1.RowCount - 1
            Else
                Recordindex = Val(Gridindex.Text)
            End If


            With DataGridView1
                ' Column 0 holds the child party name and column 1 its code; Sk_AcceptMledgerSno
                ' saves only column 1.
                .Item(0, Recordindex).Value = Text3.Text
                .Item(1, Recordindex).Value = Text4.Text

                Text3.Text = ""
                Text4.Text = ""
                ' Clearing Gridindex returns the form to append mode, so the next entry adds a row
                ' instead of overwriting the one just edited.
                Gridindex.Text = ""
                Text3.Focus()
                Recordindex = 0
            End With
        End If
        Exit Sub
error_:
        ' Shared error block: the last 8 characters of the stack trace text and the method name
        ' from the final frame in the loop are logged.
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()

            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        ' Lock-style errors are logged, followed by a 2-second wait, and then Resume re-runs the
        ' failing statement; there is no attempt counter, so this repeats for as long as the error
        ' recurs.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        ' Any other error is logged and execution continues after the failing statement.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Moves the current grid row into the edit boxes for correction: its values go to Text3/Text4,
    ''' its index goes to Gridindex, and its cells are blanked.
    ''' </summary>
    Sub Sk_RemoveMledgerdetailGridItem()
        On Error GoTo error_
        Dim i As Int32 = 0
        Dim CurRow As Int32 = 0
        CurRow = DataGridView1.CurrentRow.Index
        With DataGridView1
            ' A row whose name cell is already blank is ignored, so a row that has been pulled out
            ' cannot be pulled out again before it is written back.
            If IsDBNull(.Item(0, CurRow).Value) Or .Item(0, CurRow).Value = "" Then
                Exit Sub
            End If

            Gridindex.Text = ""
            ' Sk_FillMledgerdetailGrid reads this index and writes the corrected values back into
            ' the same row.
            Gridindex.Text = CurRow
            If Not IsDBNull(.Item(0, CurRow).Value) Then
                Text3.Text = .Item(0, CurRow).Value
            Else
                Text3.Text = ""
            End If
            If Not IsDBNull(.Item(1, CurRow).Value) Then
                Text4.Text = .Item(1, CurRow).Value
            Else
                Text4.Text = ""
            End If
            Text3.Focus()
            ' The cells are emptied rather than the row removed; if the user never re-adds it, the
            ' blank code gives Val 0 and Sk_AcceptMledgerSno skips that row when saving.
            For i = 0 To 1
                DataGridView1.Item(i, CurRow).Value = ""
            Next
            i = 0
            CurRow = 0
        End With
        Exit Sub
error_:
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()

            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Saves the serial: checks the header and that the grid has rows, deletes every stored detail
    ''' row for Sno, inserts one row per grid line that has a code, then inserts or updates the
    ''' Mledger header.
    ''' </summary>
    Sub Sk_AcceptMledgerSno()
        On Error GoTo error_

        If Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            Text1.Focus()

        ElseIf Text1.Text.Trim = "0" Then
            MsgBox("Serial No Cannot Be Zero ???", MsgBoxStyle.Information)
            Text1.Focus()
        ElseIf Text2.Text.Trim = "" Then
            MsgBox("Please Enter Parent Party Name ???", MsgBoxStyle.Information)
            Text2.Focus()
        ElseIf DataGridView1.RowCount = 0 Then
            MsgBox("Please Enter Multi Ledger Detail ???", MsgBoxStyle.Information)
            Text3.Focus()
        Else


            Dim RS_New As ADODB.Recordset = New ADODB.Recordset
            Dim chkRecord As Integer
            Dim strsql As String

            strsql = ""
            ' Sno is embedded through Val, so non-numeric text becomes 0 in the query.
            strsql = "Select * From Mledgerdetail Where Sno = " & Val(Text1.Text) & "" & ""
            ' Cursor type 3 (static) gives a reliable RecordCount, and lock type 2 (pessimistic)
            ' permits the deletes below.
            RS_New.Open(strsql, G_Con, 3, 2)
            chkRecord = RS_New.RecordCount
            If chkRecord > 0 Then
                ' Delete(1) removes only the current record, and MoveNext then steps forward until
                ' EOF, which clears every old detail row for this serial.
                While Not RS_New.EOF
                    RS_New.Delete(1)
                    RS_New.MoveNext()
                End While

            End If
            ' The same Recordset object is reused for every later query, so it must be closed
            ' before each new Open.
            If RS_New IsNot Nothing Then RS_New.Close()
            Dim i As Int32
            Dim m As Int32
            i = 0
            m = 0

            ' Example: for serial 5 with grid codes "12", "" and "7", rows (5,12) and (5,7) are
            ' inserted; the blank row gives Val 0 and is skipped.
            For i = 0 To DataGridView1.RowCount - 1
                m = Val(DataGridView1.Item(1, i).Value)
                If m <> 0 Then
                    strsql = "Select * From Mledgerdetail Where Sno = " & Val(Text1.Text) & ""
                    ' Each detail row opens, adds, updates and closes its own recordset on the
                    ' serial's query.
                    RS_New.Open(strsql, G_Con, 3, 2)
                    RS_New.AddNew()
                    RS_New.Fields("Sno").Value = Text1.Text

                    ' A DBNull code is stored as 0, although rows whose Val is 0 are already
                    ' filtered out above.
                    If Not IsDBNull(DataGridView1.Item(1, i).Value) Then
                        RS_New.Fields("Pcode").Value = Val(DataGridView1.Item(1, i).Value)
                    Else
                        RS_New.Fields("Pcode").Value = 0
                    End If

                    Call RS_New.Update()
                    If RS_New IsNot Nothing Then RS_New.Close()
                End If

            Next i
            ' Header step: chkRecord 0 means a new header is added with Sno and Pcode; otherwise
            ' only Pcode on the existing row is rewritten from Text5.
            strsql = "Select * From Mledger Where Sno = " & Val(Text1.Text) & ""
            RS_New.Open(strsql, G_Con, 3, 2)
            chkRecord = RS_New.RecordCount
            If chkRecord = 0 Then
                RS_New.AddNew()
            End If

            If chkRecord = 0 Then RS_New.Fields("Sno").Value = Text1.Text
            RS_New.Fields("Pcode").Value = Text5.Text
            If chkRecord = 0 Then
                Call RS_New.Update()
            Else
                RS_New.UpdateBatch(AffectEnum.adAffectCurrent)
            End If

            If chkRecord = 0 Then
                Call RS_New.Update()
            Else
                RS_New.UpdateBatch(AffectEnum.adAffectCurrent)
            End If


            If RS_New IsNot Nothing Then RS_New.Close()
            ' The log entry text and action code follow chkRecord: 1 for a new entry, 2 for an
            ' edit.
            WriteUserlog(IIf(chkRecord = 0, "Account Master Ledger Entry", "Account Master Ledger Edit"), Text1.Text.Trim, "ACCOUNTS", "", "", "", "", "", Nothing, IIf(chkRecord = 0, 1, 2), 0)

            ' The caption comes from Sk_GetMledgerSno: after a new entry the next free serial is
            ' placed in Text1 (which fires Text1_TextChanged and reloads), while after a modify
            ' focus returns to Text1.
            If Command2.Text = "&Accept" Then

                Text1.Text = SK_NewMultiIntSNo("Sno", "Mledger", G_Con, "", "")
                Text2.Focus()
            Else
                Text1.Focus()
            End If
            chkRecord = 0
            RS_New = Nothing
            strsql = Nothing
            i = 0
            m = 0
        End If

        Exit Sub
error_:
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        ' In this block lock errors let the user choose: Cancel leaves without saving, Retry waits
        ' 2 seconds and re-runs the failing statement.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        ' Any other error stops the save and is reported, so detail rows already deleted or
        ' inserted before the failure stay as they are.
        MsgBox("Multi Ledger Not Saved ???" & Chr(13) & Err.Description, MsgBoxStyle.Critical)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Removes all detail rows and then the header for the serial in Text1, logging action 3 only
    ''' when a header existed; On Error Resume Next means any failure is skipped silently.
    ''' </summary>
    Sub Sk_DeleteMledgerSno()
        On Error Resume Next

        Dim RS_New As ADODB.Recordset = New ADODB.Recordset
        Dim chkRecord As Integer
        Dim strsql As String
        Dim Str As String


        strsql = ""
        strsql = "Select * From Mledgerdetail Where Sno = " & Val(Text1.Text) & "" & ""
        RS_New.Open(strsql, G_Con, 3, 2)
        chkRecord = RS_New.RecordCount
        If chkRecord > 0 Then
            While Not RS_New.EOF
                RS_New.Delete(1)
                RS_New.MoveNext()
            End While
        End If
        If RS_New IsNot Nothing Then RS_New.Close()


        strsql = ""
        strsql = "Select * From Mledger Where Sno = " & Val(Text1.Text) & "" & ""
        RS_New.Open(strsql, G_Con, 3, 2)
        chkRecord = RS_New.RecordCount
        If chkRecord > 0 Then
            RS_New.Delete(1)

            WriteUserlog("Account Master Ledger Delete", Text1.Text.Trim, "ACCOUNTS", "", "", "", "", "", Nothing, 3, 0)
        End If
        If RS_New IsNot Nothing Then RS_New.Close()
        ' Text1 keeps the deleted serial while every other box and the grid are cleared.
        Str = Text1.Text

        Text1.Text = Str
        Text1.Text = Str
        Text1.Focus()
        chkRecord = 0
        RS_New = Nothing
        strsql = Nothing
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Loads a serial: clears grid and boxes, fills one grid row per stored child (name looked up
    ''' from Party by code), then fills the parent boxes and sets Command2's caption.
    ''' </summary>
    Sub Sk_GetMledgerSno()
        On Error GoTo error_
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()

        Dim RS_New As ADODB.Recordset = New ADODB.Recordset

        Dim strsql As String

        Dim chkrecord As Integer
        Dim CurRow As Integer
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        strsql = ""
        strsql = "Select * From Mledgerdetail Where Sno = " & Val(Text1.Text) & "" & ""
        RS_New.Open(strsql, G_Con, 3, 2)
        chkrecord = RS_New.RecordCount
        If chkrecord > 0 Then
            While Not RS_New.EOF
                ' Raising RowCount by one adds an empty row whose index is the old count.
                CurRow = DataGridView1.RowCount

                DataGridView1.RowCount = CurRow + 1

                ' The name is looked up per child through SK_CodeStr on Party; column 1 keeps the
                ' raw code that Sk_AcceptMledgerSno saves again.
                DataGridView1.Item(0, CurRow).Value = SK_CodeStr("Pname", "Pcode", RS_New.Fields("Pcode").Value, "Party", G_Con)

                DataGridView1.Item(1, CurRow).Value = RS_New.Fields("Pcode").Value

                RS_New.MoveNext()
            End While
        End If
        If RS_New IsNot Nothing Then RS_New.Close()

        strsql = ""
        strsql = "Select * From Mledger Where Sno = " & Val(Text1.Text) & "" & ""
        RS_New.Open(strsql, G_Con, 3, 2)
        chkrecord = RS_New.RecordCount
        ' Sk_AcceptMledgerSno reads this caption: "&Modify" means a header exists, and "&Accept"
        ' means saving will create one and then move to a new serial.
        If chkrecord > 0 Then

            Text2.Text = SK_CodeStr("Pname", "Pcode", RS_New.Fields("Pcode").Value, "Party", G_Con)
            Text5.Text = RS_New.Fields("Pcode").Value

            Command2.Text = "&Modify"
        Else
            Command2.Text = "&Accept"
        End If
        If RS_New IsNot Nothing Then RS_New.Close()
        RS_New = Nothing
        strsql = Nothing
        chkrecord = 0
        Exit Sub
error_:
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns the child codes of every Mledger header whose Val(Pcode) matches P_PCODE, joined
    ''' with commas; e.g. children 12 and 7 give "12,7".
    ''' </summary>
    Function Sk_ChildParty(ByVal P_PCODE) As Object
        Dim ParentL As String
        On Error GoTo error_

        Dim RS_Grid As ADODB.Recordset = New ADODB.Recordset
        Dim Str As String
        Dim chkRecord As Integer

        ' Single quotes in the code are doubled before it is placed inside the quoted literal.
        Str = "Select Mledgerdetail.Pcode As Chp From Mledger INNER JOIN Mledgerdetail On Mledger.Sno = Mledgerdetail.Sno Where Val(Mledger.Pcode) = '" & Replace(CStr(P_PCODE & ""), "'", "''") & "'"

        RS_Grid.Open(Str, G_Con, 3, 2)
        chkRecord = RS_Grid.RecordCount
        If chkRecord > 0 Then
            While Not RS_Grid.EOF

                ' ParentL starts as Nothing, which compares equal to "" here, so the first code is
                ' taken without a leading comma; with no matching rows the function returns
                ' Nothing.
                If ParentL = "" Then
                    ParentL = RS_Grid.Fields("Chp").Value

                Else
                    ParentL = ParentL & "," & RS_Grid.Fields("Chp").Value

                End If
                RS_Grid.MoveNext()


            End While
        End If
        If RS_Grid IsNot Nothing Then RS_Grid.Close()


        RS_Grid = Nothing
        Str = Nothing
        Sk_ChildParty = ParentL

        Exit Function
error_:
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        Resume Next
    End Function


    ''' <summary>
    ''' Text1 edits the serial; focus selects the whole entry and turns it lime, and LostFocus turns
    ''' it white again.
    ''' </summary>
    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = Color.Lime
    End Sub
    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        ' Each key is passed through KeyF, KeyValidate and SK_SerialNoValidate in that order;
        ' Check2 is handed to the last one.
        KeyF(e)
        KeyValidate(e)
        SK_SerialNoValidate(e, Check2)
    End Sub

    Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error GoTo error_

        ' Runs on every key release, before the F2 and reservation checks below.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "sno", "", "Mledger", G_Con, DateTime.MinValue, "", 0)


        ' F2 opens a list of saved serials with their parent names; Text2 is the control passed as
        ' the next target.
        If e.KeyCode = Keys.F2 Then
            Dim ColumnStr As String = "Sno,Party"
            Dim ColumnWidth As String = "700,3500"
            Dim ColumnVisiblity As String = "1,1"

            Dim Query As String = "Select Mledger.Sno , Party.Pname from Mledger INNER Join Party On Mledger.Pcode = Party.Pcode Order By Mledger.Sno"
            Sk_MultiColSelectionWindow(Text1, Query, G_Con, Text2, ColumnStr, ColumnWidth, ColumnVisiblity, 1, 0, Nothing, "List Of Multi Ledger", 0, 1, "", 0, Nothing, "", "", 0, "", 0)
        End If

        ' Same reservation check as Text1_Validating; on failure focus stays in Text1 and the save
        ' step below does not run.
        If Sk_MultiIntNoCreatable(Text1, "Sno", "Pcode", "Mledger", G_Con, P_Cl) = False Then
            MsgBox("Please Try Other No !!!" + Chr(13) + "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information)

            Text1.Focus()
            Exit Sub
        End If

        If Sk_SavemultiIntSno(Text1, "Sno", "Mledger", G_Con) = True Then
            ' Check2 acts as a one-shot flag: the serial is loaded once and the flag is cleared,
            ' so later key releases do not reload until it is set again.
            If Check2.Checked Then
                Sk_GetMledgerSno()

                Check2.Checked = False


            End If
        End If
        Exit Sub
error_:
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        Resume Next
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        On Error Resume Next

        Text1.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Every change to Text1, including assignments from code at load and after saving, runs the
    ''' check and save calls and reloads the form for the new serial, clearing any unsaved grid
    ''' rows.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Text1, Text6, "Sno", "Pcode", "Mledger", G_Con)
        Sk_SavemultiIntSno(Text1, "Sno", "Mledger", G_Con)
        Sk_GetMledgerSno()
    End Sub

    ''' <summary>
    ''' Sk_FrmSelection receives a fresh instance before each pick; the party list opens only when
    ''' Text2 is blank or its name fails SK_Strvalidate, and validation runs again after the pick.
    ''' </summary>
    Private Sub Text2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.DoubleClick
        On Error Resume Next


        Sk_FrmSelection = New Sk_FrmSelectionJK
        If Text2.Text.Trim = "" Or SK_Strvalidate(Text2, Text5, "Pcode", "Pname", "Party", G_Con, "") = False Then
            Dim ColumnStr As String = "P.CODE,PARTY NAME,ADDRESS1,ADDRESS2,CITY,STATE,GROUP UNDER"
            Dim ColumnWidth As String = "1000,3000,3000,3000,2000,2000,2000"
            Dim ColumnVisiblity As String = "1,1,1,1,1,1,1"
            Dim Query As String = "SELECT party.pcode, party.pname, party.address1, party.address2, party.city, party.state, groupaccount.groupname FROM party LEFT JOIN groupaccount ON party.accounttype = groupaccount.groupaccno Order By party.pname"
            Sk_MultiColSelectionWindow(Text2, Query, G_Con, Text3, ColumnStr, ColumnWidth, ColumnVisiblity, 0, 0, Nothing, "", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
            SK_Strvalidate(Text2, Text5, "Pcode", "Pname", "Party", G_Con, "")
        End If
    End Sub

    Private Sub Text2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.GotFocus
        On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = Color.Lime
        ' Load takes Text1 out of the tab order; once focus reaches Text2 or Text3 it is put back.
        If Text1.TabStop = False Then
            Text1.TabStop = True
        End If
    End Sub

    Private Sub Text2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are the lower-case letters a to z, which are turned into upper case as
        ' typed.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        ' Enter (13) opens the party list when the name is blank or unmatched, and otherwise
        ' passes the key to KeyF.
        If Asc(e.KeyChar) = 13 Then
            If Text2.Text.Trim = "" Or SK_Strvalidate(Text2, Text5, "Pcode", "Pname", "Party", G_Con, "") = False Then
                Dim ColumnStr As String = "P.CODE,PARTY NAME,ADDRESS1,ADDRESS2,CITY,STATE,GROUP UNDER"
                Dim ColumnWidth As String = "1000,3000,3000,3000,2000,2000,2000"
                Dim ColumnVisiblity As String = "1,1,1,1,1,1,1"
                Dim Query As String = "SELECT party.pcode, party.pname, party.address1, party.address2, party.city, party.state, groupaccount.groupname FROM party LEFT JOIN groupaccount ON party.accounttype = groupaccount.groupaccno Order By party.pname"
                Sk_MultiColSelectionWindow(Text2, Query, G_Con, Text3, ColumnStr, ColumnWidth, ColumnVisiblity, 0, 0, Nothing, "", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(Text2, Text5, "Pcode", "Pname", "Party", G_Con, "")
            Else
                KeyF(e)
            End If

        End If
    End Sub

    Private Sub Text2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.LostFocus
        On Error Resume Next
        ' Restores the RGB 255,255,192 background used when the box is not focused.
        Text2.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))

    End Sub


    ''' <summary>
    ''' Same picker flow as Text2 but for the child party, with Text4 as the paired code box and
    ''' Command1 as the next control.
    ''' </summary>
    Private Sub Text3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.DoubleClick
        On Error GoTo error_


        Sk_FrmSelection = New Sk_FrmSelectionJK
        If Text3.Text.Trim = "" Or SK_Strvalidate(Text3, Text4, "Pcode", "Pname", "Party", G_Con, "") = False Then
            Dim ColumnStr As String = "P.CODE,PARTY NAME,ADDRESS1,ADDRESS2,CITY,STATE,GROUP UNDER"
            Dim ColumnWidth As String = "1000,3000,3000,3000,2000,2000,2000"
            Dim ColumnVisiblity As String = "1,1,1,1,1,1,1"
            Dim Query As String = "SELECT party.pcode, party.pname, party.address1, party.address2, party.city, party.state, groupaccount.groupname FROM party LEFT JOIN groupaccount ON party.accounttype = groupaccount.groupaccno Order By party.pname"


            Sk_MultiColSelectionWindow(Text3, Query, G_Con, Command1, ColumnStr, ColumnWidth, ColumnVisiblity, 0, 0, Nothing, "", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
            SK_Strvalidate(Text3, Text4, "Pcode", "Pname", "Party", G_Con, "")

        End If
        Exit Sub
error_:
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        Resume Next
    End Sub

    Private Sub Text3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.GotFocus
        On Error Resume Next
        Text3.SelectAll()
        Text3.BackColor = Color.Lime
        If Text1.TabStop = False Then
            Text1.TabStop = True
        End If
        If Text2.TabStop = False Then
            Text2.TabStop = True
        End If
    End Sub

    Private Sub Text3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
        On Error Resume Next
        ' Ctrl+A, or F9 without Shift, moves to the grid when it has rows and the child box is
        ' blank or holds a valid name.
        If (e.Control And e.KeyCode = Keys.A) Or (Not e.Shift And e.KeyCode = Keys.F9) Then
            If DataGridView1.RowCount > 0 Then
                If Text3.Text.Trim = "" Or SK_Strvalidate(Text3, Text4, "Pcode", "Pname", "Party", G_Con, "") = True Then
                    DataGridView1.Focus()
                End If
            End If

        End If
        ' Escape with rows present moves to Command2 (save), passing through the grid when the
        ' child box is acceptable; with an empty grid it goes to Command4 (close).
        If e.KeyCode = Keys.Escape Then
            If DataGridView1.RowCount > 0 Then
                If Text3.Text.Trim = "" Or SK_Strvalidate(Text3, Text4, "Pcode", "Pname", "Party", G_Con, "") = True Then
                    DataGridView1.Focus()
                End If
                Command2.Focus()
            Else
                Command4.Focus()
            End If

        End If

        Keyb(e)
    End Sub
    ''' <summary>
    ''' Upper-cases letters and opens the party picker on Enter the same way as Text2_KeyPress, but
    ''' for the child party.
    ''' </summary>
    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        On Error GoTo error_
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        If Asc(e.KeyChar) = 13 Then
            If Text3.Text.Trim = "" Or SK_Strvalidate(Text3, Text4, "Pcode", "Pname", "Party", G_Con, "") = False Then
                Dim ColumnStr As String = "P.CODE,PARTY NAME,ADDRESS1,ADDRESS2,CITY,STATE,GROUP UNDER"
                Dim ColumnWidth As String = "1000,3000,3000,3000,2000,2000,2000"
                Dim ColumnVisiblity As String = "1,1,1,1,1,1,1"

                Dim Query As String = "SELECT party.pcode, party.pname, party.address1, party.address2, party.city, party.state, groupaccount.groupname FROM party LEFT JOIN groupaccount ON party.accounttype = groupaccount.groupaccno Order By party.pname"
                Sk_MultiColSelectionWindow(Text3, Query, G_Con, Command1, ColumnStr, ColumnWidth, ColumnVisiblity, 0, 0, Nothing, "", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(Text3, Text4, "Pcode", "Pname", "Party", G_Con, "")

            Else
                KeyF(e)
            End If

        End If
        Exit Sub
error_:
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(Err.GetException(), True)
        Dim StLNo As String = Strings.Right(st.ToString(), 8)
        Dim functionName As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            functionName = sf.GetMethod().Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\MLedgerSaveErr.txt", "  LN: -" & StLNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & functionName & vbCrLf, True)
        Resume Next
    End Sub


    Private Sub Text3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.LostFocus
        On Error Resume Next
        Text3.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))

    End Sub

    ''' <summary>
    ''' Command1 writes the child in Text3/Text4 into the grid.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        SK_FillMledgerdetailGrid()
    End Sub
    Private Sub Command1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
        On Error Resume Next
        Command1.BackColor = Color.Orange
    End Sub
    Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        If e.KeyCode = Keys.Escape Then

            Text3.Focus()
        End If
    End Sub
    Private Sub Command1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        On Error Resume Next
        Command1.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' Command2 saves; its caption, set by Sk_GetMledgerSno, decides what happens after the save.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Sk_AcceptMledgerSno()
    End Sub
    Private Sub Command2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.GotFocus
        On Error Resume Next
        Command2.BackColor = Color.Orange
    End Sub
    Private Sub Command2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.LostFocus
        On Error Resume Next
        Command2.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' Command3 asks for confirmation before deleting the serial.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error Resume Next


        Dim ans As MsgBoxResult = MsgBox("Delete  !!!" + Chr(13) + "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If ans = MsgBoxResult.Yes Then
            Sk_DeleteMledgerSno()

        End If
    End Sub
    Private Sub Command3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.GotFocus
        On Error Resume Next
        Command3.BackColor = Color.Orange
    End Sub
    Private Sub Command3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.LostFocus
        On Error Resume Next
        Command3.BackColor = Color.Lime
    End Sub
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        Dim ans As MsgBoxResult = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If ans = MsgBoxResult.Yes Then
            ' Turning off AutoValidate before Close stops the Validating handlers from cancelling
            ' and blocking the close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If

    End Sub
    Private Sub Command4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.GotFocus
        On Error Resume Next
        Command4.BackColor = Color.Orange
    End Sub
    Private Sub Command4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.LostFocus
        On Error Resume Next
        Command4.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Leaving Text1 is cancelled when the serial cannot be used here or Sk_SavemultiIntSno returns
    ''' False; on success a pending Check2 flag loads the serial once.
    ''' </summary>
    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next


        If Sk_MultiIntNoCreatable(Text1, "Sno", "Pcode", "Mledger", G_Con, P_Cl) = False Then
            MsgBox("Please Try Other No !!!" + Chr(13) + "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information)

            e.Cancel = True
            Exit Sub
        End If

        If Sk_SavemultiIntSno(Text1, "Sno", "Mledger", G_Con) = False Then
            e.Cancel = True
            Exit Sub
        Else
            If Check2.Checked Then
                Sk_GetMledgerSno()

                Check2.Checked = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus cannot leave Text2 while SK_Strvalidate rejects the name.
    ''' </summary>
    Private Sub Text2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
        On Error Resume Next
        If SK_Strvalidate(Text2, Text5, "Pcode", "Pname", "Party", G_Con, "") = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Focus cannot leave Text3 while SK_Strvalidate rejects the name.
    ''' </summary>
    Private Sub Text3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text3.Validating
        On Error Resume Next
        If SK_Strvalidate(Text3, Text4, "Pcode", "Pname", "Party", G_Con, "") = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+A or F9 returns to the child box, Escape goes to Command2, and Enter pulls the current
    ''' row out for editing instead of moving to the next row.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        On Error Resume Next
        If e.Control And e.KeyCode = Keys.A Then
            Text3.Focus()
        End If
        If e.KeyCode = Keys.Escape Then
            Command2.Focus()
        End If
        If e.KeyCode = Keys.F9 Then
            Text3.Focus()
        End If
        If e.Control And e.KeyCode = Keys.A Then
            Text3.Focus()
        End If

        If e.KeyCode = Keys.Return Then
            ' Suppressing the key stops the grid's own Enter handling, which would otherwise
            ' change the current row before it is pulled out.
            e.SuppressKeyPress = True
            Sk_RemoveMledgerdetailGridItem()

        End If

        Dim IntLen As Integer
        ' Backspace on an empty Label22 exits before anything is appended; otherwise the last
        ' character is removed and the remainder is passed through an Integer.
        If e.KeyCode = Keys.Back Then
            IntLen = Len(Label22.Text)
            If IntLen > 0 Then

            Else
                Exit Sub
            End If
            IntLen = Len(Label22.Text) - 1
            Dim PCK As Integer = Mid(Trim(Label22.Text), 1, IntLen)

            Label22.Text = Trim(CStr(PCK))

        End If
        ' Every other key, Backspace included, appends its numeric key code: A adds 65 and
        ' Backspace adds 8.
        Label22.Text = Label22.Text + UCase(CStr(e.KeyCode))
    End Sub

    ''' <summary>
    ''' Double-clicking a row pulls it out for editing, the same as Enter.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        On Error Resume Next
        Sk_RemoveMledgerdetailGridItem()
    End Sub

    Private Sub Sk_FrmMledger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R or Alt+C goes through Command4_Click, so closing still asks for confirmation; the
        ' form sees keys pressed on its controls only when KeyPreview is enabled.
        If e.Alt AndAlso e.KeyCode = Keys.R Or e.Alt And e.KeyCode = Keys.C Then


            Command4_Click(sender, EventArgs.Empty)
        End If

    End Sub

    Private Sub Sk_FrmMledger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        ' The machine name identifies this workstation in the serial reservation checks.
        P_Cl = My.Computer.Name.ToString

        ' Setting Text1 fires Text1_TextChanged, so the new serial is loaded at once, and the
        ' empty header sets the caption to "&Accept".
        Text1.Text = SK_NewMultiIntSNo("Sno", "Mledger", G_Con, "", "")
        Text1.TabStop = False
    End Sub
    Private Sub Sk_FrmMledger_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Runs the same call as Text1_TextChanged on the serial still shown before the form
        ' closes.
        SK_CheckMultiIntSno(Text1, Text6, "Sno", "Pcode", "Mledger", G_Con)
        P_Cl = Nothing
        GC.Collect()
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        ' Escape in the serial box skips straight to the child party box.
        If e.KeyCode = Keys.Escape Then
            Text3.Focus()
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Builds an upper-case type-ahead string in lblMSHSearch and searches the grid's current
    ''' column for it; e.g. typing r then a gives "RA".
    ''' </summary>
    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        On Error Resume Next

        Dim strval As String = String.Empty
        Dim intLen As Integer
        If e.KeyChar = Chr(Keys.Back) Then
            ' Replacing Backspace with Chr(0) stops the grid from handling it, and the Chr(0) test
            ' below keeps it from being appended.
            e.KeyChar = Chr(0)
            intLen = Len(lblMSHSearch.Text)
            If intLen > 0 Then

            Else
                Exit Sub
            End If
            intLen = Len(lblMSHSearch.Text) - 1
            strval = Mid(Trim(lblMSHSearch.Text), 1, intLen)

            lblMSHSearch.Text = Trim(strval)

        End If
        If e.KeyChar <> Chr(0) Then lblMSHSearch.Text = lblMSHSearch.Text + UCase(e.KeyChar)

        JKSearchInDataGrid(DataGridView1, lblMSHSearch, DataGridView1.CurrentCell.ColumnIndex)

    End Sub

    Private Sub JK_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The memory cleaner is called after the form has closed.
        Dim clsMem As jkMemoryCleaner = New jkMemoryCleaner
        clsMem.FlushMem()

    End Sub
End Class
