' Keeps a BMR protocol header (BMR table) and its step rows (BMRdetail table) in step with a form,
' keyed by the serial number in frm.Text1. Sk_GetBMRdetailSno loads the saved header and steps
' into the form and the grid dg, and sets the Command2 caption to "&Modify" or "&Accept".
' Sk_FillBMRdetailGrid and Sk_RemoveBMRdetailGridItem move steps between the edit boxes and the
' grid. Sk_AcceptBMRdetailSno rewrites every step row and then inserts or updates the header. Grid
' columns are 0 step name, 1 type text, 2 print position text and 3 step number, and every method
' here relies on that layout. Option Compare Text makes string = comparisons in this module
' case-insensitive, including those on grid cell values.
Option Compare Text

Imports System.Data.OleDb

Module SK_ModProtocolBMRDetail
    ''' <summary>
    ''' Puts a new serial into Text1 from SK_NewMultiIntSNo over the Sno column of BMR, using a
    ''' connection opened only for that call. Because errors are skipped, a failed open leaves Text1
    ''' as it was.
    ''' </summary>
    Public Sub SK_PrepareBMRdetailForm(ByVal frm)
        On Error Resume Next
        Dim PmsMfg As New ADODB.Connection
        PmsMfg.Open(PmsConMfg)
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "BMR", PmsMfg, "", "")
        Sk_ResizeBMRdetailgridGrid()
        PmsMfg.Close()
    End Sub
    Public Sub Sk_ResizeBMRdetailgridGrid()
    End Sub
    ''' <summary>
    ''' Expands a partial entry in the box to one of three fixed type names and returns whether the
    ''' entry was accepted. A blank entry is accepted and left blank.
    ''' </summary>
    Public Function Sk_BMRStepTypeValidate(ByRef P_Nbox As TextBox) As Boolean
        On Error Resume Next
        If P_Nbox.Text.Trim = "" Then
            Return True
        End If
        Dim str As String = "EQUIPMENTS"
        Dim VarTmp As String = "REQUISITION"
        Dim VarTmp1 As String = "MFG PROCEDURE"
        Dim VarTmp2 As String = P_Nbox.Text.Trim.ToUpper
        Dim result As Integer = 0
        Dim tempResult As New Integer
        Dim tempResult1 As New Integer
        Dim tempResult2 As New Integer
        ' Only the branch for the first letter runs, so at most one tempResult can be nonzero and
        ' the order of the result checks below does not matter. InStr finds the typed text
        ' anywhere in the candidate. For example, "req" becomes "REQ", InStr("REQUISITION", "REQ")
        ' = 1 gives result 2, and the box is rewritten to "REQUISITION". "EN" also matches, inside
        ' EQUIPMENTS at position 7.
        If Left$(VarTmp2, 1) = "E" Then
            tempResult = InStr(str, VarTmp2, CompareMethod.Text)
        End If
        If Left$(VarTmp2, 1) = "R" Then
            tempResult1 = InStr(VarTmp, VarTmp2, CompareMethod.Text)
        End If
        If Left$(VarTmp2, 1) = "M" Then
            tempResult2 = InStr(VarTmp1, VarTmp2, CompareMethod.Text)
        End If
        If tempResult > 0 Then
            result = 1
        End If
        If tempResult1 > 0 Then
            result = 2
        End If
        If tempResult2 > 0 Then
            result = 3
        End If
        Select Case result
            Case 1
                P_Nbox.Text = "EQUIPMENTS"
                Return True
            Case 2
                P_Nbox.Text = "REQUISITION"
                Return True
            Case 3
                P_Nbox.Text = "MFG PROCEDURE"
                Return True
            ' Unknown text such as "X" keeps no match and returns False, and the box keeps what
            ' the user typed.
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Works the same way as the type validator, but for the print position. "d" becomes "DEFAULT"
    ''' and "new" becomes "NEW PAGE". A blank entry returns True and stays blank, and Accept later
    ''' saves a blank position as "D".
    ''' </summary>
    Public Function Sk_BMRStepPosValidate(ByRef P_Nbox As TextBox) As Boolean
        On Error Resume Next
        If P_Nbox.Text.Trim = "" Then
            Return True
        End If
        Dim str As String = "DEFAULT"
        Dim VarTmp As String = "NEW PAGE"
        Dim VarTmp1 As String = P_Nbox.Text.Trim.ToUpper
        Dim result As Integer = 0
        Dim tempResult As New Integer
        Dim tempResult1 As New Integer
        If Left$(VarTmp1, 1) = "D" Then
            tempResult = InStr(str, VarTmp1, CompareMethod.Text)
        End If
        If Left$(VarTmp1, 1) = "N" Then
            tempResult1 = InStr(VarTmp, VarTmp1, CompareMethod.Text)
        End If
        If tempResult > 0 Then
            result = 1
        End If
        If tempResult1 > 0 Then
            result = 2
        End If
        Select Case result
            Case 1
                P_Nbox.Text = "DEFAULT"
                Return True
            Case 2
                P_Nbox.Text = "NEW PAGE"
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Checks the edit boxes in order (serial, protocol name, step) and rejects a step already in
    ''' the grid. If all pass, it appends one grid row from them and then clears them for the next
    ''' step. Nothing is written to the database here.
    ''' </summary>
    Public Sub Sk_FillBMRdetailGrid(ByVal frm)
        On Error Resume Next
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No ???", vbInformation)
            frm.Text1.Focus()
            Exit Sub
        End If
        If frm.Text1.Text = "0" Then
            MsgBox("Serial No cannot Be Zero ???", vbInformation)
            frm.Text1.Focus()
            Exit Sub
        End If
        If Ltrim(RTrim(frm.Text2.Text)) = "" Then
            MsgBox("Please Enter Protocol Name ???", vbInformation)
            frm.Text2.Focus()
            Exit Sub
        End If
        If Ltrim(RTrim(frm.Text3.Text)) = "" Then
            MsgBox("Please Enter BMR Step ???", 64)
            frm.Text3.Focus()
            Exit Sub
        End If
        If Sk_DuplicateProtocolStep(frm) = True Then
            MsgBox("Duplicate BMR Step Not Allowed ???", vbInformation)
            frm.Text3.Focus()
            Exit Sub
        End If
        ' The new row is the last one, so its index is Rows.Count - 1. Text12 goes into column 3,
        ' which Accept reads with Val as the saved step number.
        frm.dg.Rows.Add()
        Dim rowCount As Integer = frm.dg.Rows.Count - 1
        If Not IsDBNull(frm.Text3.Text) Then
            frm.dg(0, rowCount).Value = frm.Text3.Text
        End If
        If Not IsDBNull(frm.Text4.Text) Then
            frm.dg(1, rowCount).Value = frm.Text4.Text
        End If
        If Not IsDBNull(frm.Text10.Text) Then
            frm.dg(2, rowCount).Value = frm.Text10.Text
        End If
        If Not IsDBNull(frm.Text12.Text) Then
            frm.dg(3, rowCount).Value = frm.Text12.Text
        End If
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text10.Text = ""
        frm.Text12.Text = ""
        frm.Text3.Focus()
    End Sub
    ''' <summary>
    ''' Compares the trimmed, upper-cased step text in Text3 with column 0 of each grid row, and
    ''' stops at the first match.
    ''' </summary>
    Public Function Sk_DuplicateProtocolStep(ByVal frm) As Boolean
        On Error Resume Next
        Dim varCode As String
        Dim i As Integer
        Dim result As Boolean = False
        For i = 0 To frm.dg.Rows.Count - 1
            varCode = frm.dg(0, i).Value
            If varCode.Trim.ToUpper = frm.Text3.Text.Trim.ToUpper Then
                result = True
                Exit For
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Copies the current grid row back into the edit boxes and then removes it, so the step can be
    ''' edited and added again through Sk_FillBMRdetailGrid. With no current row, the error from
    ''' CurrentRow.Index is skipped and rowNo keeps -1, so nothing changes.
    ''' </summary>
    Public Sub Sk_RemoveBMRdetailGridItem(ByVal frm)
        On Error Resume Next
        Dim rowNo As Integer = -1
        rowNo = frm.dg.CurrentRow.Index
        If rowNo >= 0 Then
            frm.Text3.Text = frm.dg(0, rowNo).Value
            frm.Text4.Text = frm.dg(1, rowNo).Value
            frm.Text10.Text = frm.dg(2, rowNo).Value
            frm.Text12.Text = frm.dg(3, rowNo).Value
            frm.dg.Rows.RemoveAt(rowNo)
            frm.Text3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Saves the whole form after the user confirms. All BMRdetail rows for the serial are deleted
    ''' and rebuilt from the grid, and then the BMR header is inserted if it is missing or updated
    ''' if it exists. Errors are skipped statement by statement, so a failed command does not stop
    ''' the ones after it.
    ''' </summary>
    Public Sub Sk_AcceptBMRdetailSno(ByVal frm As Sk_FrmProtocolBMRdetail)
        On Error Resume Next
        Dim i As Integer
        Dim Stepno As Integer
        Dim strsql As String
        Dim rstitle As String
        Dim msg As String
        Dim selection As MsgBoxResult
        Dim Type As String
        Dim PrintposBMR As String
        Dim Protocolname As String
        Dim structurereport As String
        Dim prodreport As String
        Dim trantype As String
        Dim MatType As String
        Dim cntrecord As Integer
        Dim noofsteps As Integer
        Dim Comm4 As New System.Data.OleDb.OleDbCommand
        Dim ad4 As New System.Data.OleDb.OleDbDataAdapter
        Dim conn4 As New OleDbConnection
        Dim dt4 As New DataTable
        ' The OleDb connection runs every query here. The ADODB connection is only handed to
        ' SK_NewMultiIntSNo near the end. Each early exit closes both.
        conn4.ConnectionString = PmsConMfg
        conn4.Open()
        Dim PmsMfg As New ADODB.Connection
        PmsMfg.Open(PmsConMfg)
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No ???", vbInformation)
            frm.Text1.Focus()
            PmsMfg.Close()
            conn4.Close()
            Exit Sub
        End If
        If frm.Text1.Text = "0" Then
            MsgBox("Serial No cannot Be Zero ???", vbInformation)
            frm.Text1.Focus()
            PmsMfg.Close()
            conn4.Close()
            Exit Sub
        End If
        If frm.Text2.Text = "" Then
            MsgBox("Please Enter Protocol Name ???", vbInformation)
            frm.Text2.Focus()
            PmsMfg.Close()
            conn4.Close()
            Exit Sub
        End If
        rstitle = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&" of the button caption, so "&Accept" gives the
        ' prompt "    Accept !!! " followed by a line break and "Are You Sure ?".
        msg = Space(4) + Mid(rstitle, 2, rstitle.Length) + " !!! " + vbCr + "Are You Sure ?"
        selection = MsgBox(msg, vbYesNo + vbInformation, "Protocol BMR Detail ")
        If selection = vbYes Then
        Else
            PmsMfg.Close()
            conn4.Close()
            Exit Sub
        End If
        ' Val(Sno) compares serials numerically, so a stored "007" matches a typed 7. Deleting
        ' first means steps removed from the grid do not survive in the table.
        strsql = "delete * from [BMRdetail] where Val(Sno) = ?"
        Comm4 = New System.Data.OleDb.OleDbCommand(strsql, conn4)
        Comm4.Parameters.AddWithValue("?", frm.Text1.Text)
        Comm4.ExecuteNonQuery()
        For i = 0 To frm.dg.Rows.Count - 1
            ' Column 3 holds the step number, and Val turns blank or non-numeric text into 0.
            ' Column 1 text is mapped to its one-letter code, and any other text is stored as "".
            Stepno = Val(frm.dg.Item(3, i).Value.ToString)
            If frm.dg.Item(1, i).Value = "EQUIPMENTS" Then
                Type = "E"
            ElseIf frm.dg.Item(1, i).Value = "REQUISITION" Then
                Type = "R"
            ElseIf frm.dg.Item(1, i).Value = "MFG PROCEDURE" Then
                Type = "M"
            Else
                Type = ""
            End If
            ' A blank or "DEFAULT" position is stored as "D", "NEW PAGE" as "N", and anything else
            ' as "".
            If frm.dg.Item(2, i).Value = "" Then
                PrintposBMR = "D"
            ElseIf frm.dg.Item(2, i).Value = "DEFAULT" Then
                PrintposBMR = "D"
            ElseIf frm.dg.Item(2, i).Value = "NEW PAGE" Then
                PrintposBMR = "N"
            Else
                PrintposBMR = ""
            End If
            ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls must
            ' follow the column order of the statement.
            strsql = "insert into BMRdetail (Sno,Stepno,Type,PrintPos) values (?,?,?,?)"
            Comm4 = New System.Data.OleDb.OleDbCommand(strsql, conn4)
            Comm4.Parameters.AddWithValue("?", frm.Text1.Text)
            Comm4.Parameters.AddWithValue("?", Stepno)
            Comm4.Parameters.AddWithValue("?", Type)
            Comm4.Parameters.AddWithValue("?", PrintposBMR)
            Comm4.ExecuteNonQuery()
        Next
        ' The row count of this lookup decides between inserting and updating the header.
        strsql = "Select * from BMR where Val(Sno) = ?"
        ad4.SelectCommand = New System.Data.OleDb.OleDbCommand(strsql, conn4)
        ad4.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        ad4.Fill(dt4)
        cntrecord = dt4.Rows.Count()
        If IsDBNull(frm.Text2.Text.Trim) = False Then
            Protocolname = frm.Text2.Text.Trim
        Else
            Protocolname = ""
        End If
        If IsDBNull(frm.Text5.Text.Trim) = False Then
            structurereport = frm.Text5.Text.Trim
        Else
            structurereport = ""
        End If
        If IsDBNull(frm.Text11.Text.Trim) = False Then
            prodreport = frm.Text11.Text.Trim
        Else
            prodreport = ""
        End If
        ' The two groups of radio buttons are saved as one-letter codes. Sk_GetBMRdetailSno maps
        ' the same letters back to the same buttons.
        If frm.Option1.Checked = True Then
            trantype = "B"
        ElseIf frm.Option2.Checked = True Then
            trantype = "R"
        ElseIf frm.Option3.Checked = True Then
            trantype = "P"
        Else
            trantype = ""
        End If
        If frm.Option4.Checked = True Then
            MatType = "B"
        ElseIf frm.Option5.Checked = True Then
            MatType = "P"
        ElseIf frm.Option6.Checked = True Then
            MatType = "R"
        Else
            MatType = ""
        End If
        ' The step count saved in the header is the number of grid rows at save time.
        noofsteps = frm.dg.Rows.Count
        If cntrecord = 0 Then
            strsql = "insert into BMR (Sno,Protocolname,StructureReportFile,ProdReportFile,Rqtype,Rqmaterial,noofsteps) values (?,?,?,?,?,?,?)"
            Comm4 = New System.Data.OleDb.OleDbCommand(strsql, conn4)
            Comm4.Parameters.AddWithValue("?", frm.Text1.Text)
            Comm4.Parameters.AddWithValue("?", Protocolname)
            Comm4.Parameters.AddWithValue("?", structurereport)
            Comm4.Parameters.AddWithValue("?", prodreport)
            Comm4.Parameters.AddWithValue("?", trantype)
            Comm4.Parameters.AddWithValue("?", MatType)
            Comm4.Parameters.AddWithValue("?", noofsteps)
            Comm4.ExecuteNonQuery()
        Else
            ' Sno is the last placeholder here, so its parameter is added last, after the six SET
            ' values.
            strsql = "update  BMR set Protocolname = ? ,StructureReportFile = ?,  ProdReportFile = ? , Rqtype = ?, Rqmaterial = ?, noofsteps = ?  where Val(Sno) = ?"
            Comm4 = New System.Data.OleDb.OleDbCommand(strsql, conn4)
            Comm4.Parameters.AddWithValue("?", Protocolname)
            Comm4.Parameters.AddWithValue("?", structurereport)
            Comm4.Parameters.AddWithValue("?", prodreport)
            Comm4.Parameters.AddWithValue("?", trantype)
            Comm4.Parameters.AddWithValue("?", MatType)
            Comm4.Parameters.AddWithValue("?", noofsteps)
            Comm4.Parameters.AddWithValue("?", frm.Text1.Text)
            Comm4.ExecuteNonQuery()
        End If
        dt4.Dispose()
        ' The caption was set when the record was loaded. A record that was new ("&Accept") moves
        ' on to a fresh serial for the next entry, while a modified record keeps its serial.
        If frm.Command2.Text = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "BMR", PmsMfg, "", "")
            frm.Text2.Focus()
        Else
            frm.Text1.Focus()
        End If
        PmsMfg.Close()
        conn4.Close()
    End Sub
    ''' <summary>
    ''' Deletes the step rows and then the header for the serial in Text1, with no confirmation, and
    ''' then loads a new serial. The Try has no Catch, so errors reach the caller, but Finally still
    ''' closes both connections.
    ''' </summary>
    Public Sub Sk_DeleteBMRdetailSno(ByVal frm)
        Dim Comm1 As New System.Data.OleDb.OleDbCommand
        Dim ad As New System.Data.OleDb.OleDbDataAdapter
        Dim conn As New OleDbConnection
        Dim dt As New DataTable
        Dim strsql As String
        Dim match As Integer
        conn.ConnectionString = PmsConMfg
        Dim PmsMfg As New ADODB.Connection
        Try
        conn.Open()
        PmsMfg.Open(PmsConMfg)
        strsql = "delete * from [BMRdetail] where Val(Sno) = ?"
        Comm1 = New System.Data.OleDb.OleDbCommand(strsql, conn)
        Comm1.Parameters.AddWithValue("?", frm.Text1.Text)
        Comm1.ExecuteNonQuery()
        strsql = "delete * from [BMR] where Val(Sno) = ?"
        Comm1 = New System.Data.OleDb.OleDbCommand(strsql, conn)
        Comm1.Parameters.AddWithValue("?", frm.Text1.Text)
        Comm1.ExecuteNonQuery()
        match = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = match
        ' The new serial replaces whatever the lines above left in Text1.
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "BMR", PmsMfg, "", "")
        frm.Text1.Focus()
        Finally
            If PmsMfg.State = ADODB.ObjectStateEnum.adStateOpen Then PmsMfg.Close()
            conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the form and resets both radio groups to Option1 and Option4. It then loads the steps
    ''' and header saved for the serial in Text1. No error handler is set, so a failed query reaches
    ''' the caller.
    ''' </summary>
    Public Sub Sk_GetBMRdetailSno(ByVal frm)
        Dim Comm3 As New System.Data.OleDb.OleDbCommand
        Dim ad3 As New System.Data.OleDb.OleDbDataAdapter
        Dim conn3 As New OleDbConnection
        Dim dt3 As New DataTable
        Dim dt4 As New DataTable
        Dim i As Integer
        Dim strsql As String
        Dim cntrecord As Integer
        conn3.ConnectionString = PmsConMfg
        conn3.Open()
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()
        frm.Text2.Text = ""
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text5.Text = ""
        frm.Text10.Text = ""
        frm.Text11.Text = ""
        frm.Option1.Checked = True
        frm.Option4.Checked = True
        Sk_ResizeBMRdetailgridGrid()
        ' The left join takes each step's display name from BMRSteps, where BMRSteps.sno equals
        ' BMRdetail.stepno. A step with no match gets a null Sname, and ToString turns that into
        ' an empty column 0. Rows come back ordered by step number.
        strsql = "Select BMRdetail.*,BMRSteps.sname from [BMRdetail] left join BMRSteps on BMRdetail.stepno=BMRSteps.sno where Val(BMRdetail.Sno) = ? Order By Stepno"
        ad3.SelectCommand = New System.Data.OleDb.OleDbCommand(strsql, conn3)
        ad3.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        ad3.Fill(dt3)
        cntrecord = dt3.Rows.Count
        If cntrecord > 0 Then
            For i = 0 To dt3.Rows.Count - 1
                frm.dg.Rows.Add()
                If IsDBNull(dt3.Rows(i)("Sname").ToString) = False Then
                    frm.dg.Item(0, i).Value = dt3.Rows(i)("Sname").ToString
                End If
                ' A type code other than E, R or M leaves column 1 empty, so Accept would save its
                ' type as "".
                If dt3.Rows(i)("Type").ToString = "E" Then
                    frm.dg.Item(1, i).Value = "EQUIPMENTS"
                End If
                If dt3.Rows(i)("Type").ToString = "R" Then
                    frm.dg.Item(1, i).Value = "REQUISITION"
                End If
                If dt3.Rows(i)("Type").ToString = "M" Then
                    frm.dg.Item(1, i).Value = "MFG PROCEDURE"
                End If
                ' Any print position other than "N", including blank or null, is shown as
                ' "DEFAULT".
                If dt3.Rows(i)("PrintPos").ToString = "N" Then
                    frm.dg.Item(2, i).Value = "NEW PAGE"
                Else
                    frm.dg.Item(2, i).Value = "DEFAULT"
                End If
                If IsDBNull(dt3.Rows(i)("stepno")) = False Then
                    ' The step number goes into column 3, which is the value Accept writes back.
                    ' Column 0 is only the looked-up name.
                    frm.dg.Item(3, i).Value = dt3.Rows(i)("stepno").ToString
                End If
            Next
        End If
        dt3.Dispose()
        ' Only the first matching header row is read. Unknown Rqtype or Rqmaterial codes leave the
        ' defaults set above.
        strsql = "Select * from BMR where Val(Sno) = ?"
        ad3.SelectCommand = New System.Data.OleDb.OleDbCommand(strsql, conn3)
        ad3.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        ad3.Fill(dt4)
        cntrecord = dt4.Rows.Count
        If cntrecord > 0 Then
            If IsDBNull(dt4.Rows(0)("Protocolname").ToString) = False Then
                frm.Text2.Text = dt4.Rows(0)("Protocolname").ToString
            End If
            If IsDBNull(dt4.Rows(0)("StructureReportFile").ToString) = False Then
                frm.Text5.Text = dt4.Rows(0)("StructureReportFile").ToString
            End If
            If IsDBNull(dt4.Rows(0)("ProdReportFile").ToString) = False Then
                frm.Text11.Text = dt4.Rows(0)("ProdReportFile").ToString
            End If
            If dt4.Rows(0)("Rqtype").ToString = "B" Then
                frm.Option1.Checked = True
            End If
            If dt4.Rows(0)("Rqtype").ToString = "R" Then
                frm.Option2.Checked = True
            End If
            If dt4.Rows(0)("Rqtype").ToString = "P" Then
                frm.Option3.Checked = True
            End If
            If dt4.Rows(0)("Rqmaterial").ToString = "B" Then
                frm.Option4.Checked = True
            End If
            If dt4.Rows(0)("Rqmaterial").ToString = "P" Then
                frm.Option5.Checked = True
            End If
            If dt4.Rows(0)("Rqmaterial").ToString = "R" Then
                frm.Option6.Checked = True
            End If
            ' This caption is what Accept later checks to decide whether to issue a new serial
            ' after saving.
            frm.Command2.Text = "&Modify"
        Else
            frm.Command2.Text = "&Accept"
        End If
        dt4.Dispose()
        conn3.Close()
    End Sub
    ''' <summary>
    ''' Returns True when a BMR header with a different serial already uses the protocol name. A
    ''' serial whose Val is 0 or less returns False without querying. For example, a name stored
    ''' under Sno 5 returns False when checked with P_Sno 5 and True with P_Sno 6.
    ''' </summary>
    Public Function Sk_DuplicateProtocolBMRdetail(ByRef P_Sno As Object, ByRef P_Protocol As Object) As Boolean
        Dim Comm1 As New System.Data.OleDb.OleDbCommand
        Dim ad As New System.Data.OleDb.OleDbDataAdapter
        Dim conn As New OleDbConnection
        Dim dt As New DataTable
        Dim selfProtocolNo As Integer
        Dim SelfCount As Integer
        Dim strsql As String
        Dim No As Integer
        No = Val(P_Sno)
        conn.ConnectionString = PmsConMfg
        conn.Open()
        Sk_DuplicateProtocolBMRdetail = False
        If Val(No) > 0 Then
            ' Only the stored name is trimmed in SQL. The parameter is passed as given, with
            ' Nothing turned into "", so a name with surrounding spaces does not match.
            strsql = "Select * From BMR Where ltrim(rtrim(Protocolname)) = ?"
            ad.SelectCommand = New OleDbCommand(strsql, conn)
            ad.SelectCommand.Parameters.AddWithValue("?", If(P_Protocol, ""))
            ad.Fill(dt)
            SelfCount = dt.Rows.Count
            If SelfCount > 0 Then
                ' Only the first row found is compared, so the result depends on which matching
                ' header the query returns first.
                selfProtocolNo = dt.Rows(0)("Sno")
                If Val(selfProtocolNo) <> Val(P_Sno) Then
                    Sk_DuplicateProtocolBMRdetail = True
                End If
            End If
            dt.Dispose()
        End If
        conn.Close()
    End Function
End Module
