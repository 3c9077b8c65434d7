' Maintains the BMRSteps table of batch manufacturing record steps through a late-bound form:
' Text1 holds the serial, Text2 the name, Command2 is the accept button and dgF2 the list grid.
' Each routine opens its own connection from PmsConMfg and closes it before returning.
' GetBMRStepsno loads a step and sets Command2's caption to Accept or Modify. AcceptBMRStepsno
' reads that caption for its prompt and its follow-up, and rejects names that DuplicateBMRSteps
' reports. DeleteBMRStepsno removes a step only when Sk_BMRStepnoDelPermission finds no BMRdetail
' row using it. Option Compare Text makes the module's VB string comparisons, such as the caption
' check, case-insensitive.
Option Compare Text

Module SK_ModStepmaster


    ''' <summary>
    ''' Inserts a new step or renames an existing one, matched by the serial in Text1.
    ''' </summary>
    Public Sub AcceptBMRStepsno(ByVal FRM)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        Dim cnt As String
        Dim SqlStr As String = String.Empty

        ' Checks run in order: empty serial, serial "0", empty name, then duplicate name. Each
        ' failure puts focus back on the offending box and saves nothing. The zero check compares
        ' text, so only the exact entry "0" is rejected here.
        If FRM.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Exclamation)
            FRM.Text1.Focus()
            Exit Sub
        End If
        If FRM.Text1.Text = "0" Then
            MsgBox("Serial No. Cannot be Zero ???", MsgBoxStyle.Exclamation)
            FRM.Text1.Focus()
            Exit Sub
        End If
        If FRM.Text2.Text = "" Then
            MsgBox("Please Enter Name ???", MsgBoxStyle.Exclamation)
            FRM.Text2.Focus()
            Exit Sub
        End If
        If DuplicateBMRSteps(FRM) = True Then
            MsgBox("Duplicate Name Not Allowed ???", MsgBoxStyle.Exclamation)
            FRM.Text2.Focus()
            Exit Sub
        End If
        Dim msgvar As MsgBoxResult
        Dim msgstring As String
        ' Mid from position 2 drops the leading & access-key marker, so a caption of "&Modify" is
        ' shown as "Modify !!!" after four spaces.
        Dim c As String = FRM.Command2.Text.Trim()
        msgstring = Space(4) & Mid(c, 2, c.Length) & " !!! " & vbCr & "Are You Sure ?"
        msgvar = MsgBox(msgstring, MsgBoxStyle.Information + MsgBoxStyle.YesNo, " Batch Manufacturing Record(Steps)")
        If msgvar <> vbYes Then
            Exit Sub
        End If

        rs = New ADODB.Recordset
        Dim cn5 As New ADODB.Connection
        cn5.Open(PmsConMfg)
        ' Val(Sno) compares the stored serial numerically, so a stored "03" is found when 3 is
        ' entered.
        SqlStr = "Select Sno , Sname from BMRSteps Where Val(Sno) = ?"
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn5
        cmd.CommandText = SqlStr
        cmd.Parameters.Append(cmd.CreateParameter("Sno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, LTrim(RTrim(FRM.Text1.Text))))
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        cnt = rs.RecordCount

        ' With no match, a new row is added and given the entered serial. With a match, the row
        ' keeps its Sno and only its name is overwritten.
        If Val(cnt) = 0 Then
            rs.AddNew()
        End If


        If Val(cnt) = 0 Then
            rs.Fields(0).Value = LTrim(RTrim(FRM.Text1.Text))
        End If

        If LTrim(RTrim(FRM.Text2.Text)) <> "" Then
            rs.Fields(1).Value = LTrim(RTrim(FRM.Text2.Text))
        End If

        ' New rows are committed with Update, and existing rows with UpdateBatch limited to the
        ' current record.
        If Val(cnt) = 0 Then
            rs.Update()
        Else
            rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If Val(cnt) = 0 Then
            rs.Update()
        Else
            rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        rs.Close()

        ' After a new entry, Text1 is preloaded with the next serial, which SK_NewMultiIntSNo
        ' computes on cn5, so the connection is closed only after this branch.
        If FRM.Command2.text = "&Accept" Then
            FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "BMRSteps", cn5, "", "")
            FRM.Text2.Focus()
        Else
            FRM.Text1.Focus()
        End If
        cn5.Close()

    End Sub

    ''' <summary>
    ''' Returns True only when the entered name already belongs to a row whose serial differs from
    ''' Text1. Keeping a step's own name is therefore allowed. Example: "Mixing" stored under 4
    ''' gives False for 4 and True for 5. Only the first matching row is compared.
    ''' </summary>
    Function DuplicateBMRSteps(ByVal FRM) As Boolean
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        Dim cnt As Integer, NewUnit As Integer
        Dim SqlStr As String = String.Empty
        DuplicateBMRSteps = False
        rs = New ADODB.Recordset
        Dim cn5 As New ADODB.Connection
        cn5.Open(PmsConMfg)
        SqlStr = "Select Sno , Sname from BMRSteps Where Sname = ?"
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn5
        cmd.CommandText = SqlStr
        cmd.Parameters.Append(cmd.CreateParameter("Sname", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, LTrim(RTrim(FRM.Text2.Text))))

        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        NewUnit = rs.RecordCount
        If NewUnit > 0 Then
            cnt = rs.Fields(0).Value
            If Val(cnt) <> Val(FRM.Text1.Text) Then
                DuplicateBMRSteps = True
            End If
        End If
        rs.Close()
        cn5.Close()

    End Function

    ''' <summary>
    ''' Deletion goes ahead only if Sk_BMRStepnoDelPermission allows it and the user answers Yes.
    ''' </summary>
    Public Sub DeleteBMRStepsno(ByVal FRM)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        Dim cnt As Integer
        Dim msg As String


        If Sk_BMRStepnoDelPermission(FRM.Text1.Text) = True Then
            msg = MsgBox("Delete  !!!" & vbCr & "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            ' 6 is the Yes result of MsgBox.
            If Val(msg) = 6 Then

                rs = New ADODB.Recordset
                Dim cn5 As New ADODB.Connection
                cn5.Open(PmsConMfg)
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = cn5
                cmd.CommandText = "Select Sno , Sname from BMRSteps Where Val(Sno) = ?"
                cmd.Parameters.Append(cmd.CreateParameter("Sno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, LTrim(RTrim(FRM.Text1.Text))))
                rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                cnt = rs.RecordCount
                If cnt > 0 Then
                    rs.Delete()
                End If
                rs.Close()
                cn5.Close()


                ' Clearing and restoring Text1 makes its text change twice, so any handlers bound
                ' to that change run again for the deleted serial.
                cnt = FRM.Text1.Text
                FRM.Text1.Text = ""
                FRM.Text1.Text = cnt
                FRM.Text1.Focus()

            End If
        Else
            MsgBox("Please First Delete Protocol BMR Detail Using This Step ???", MsgBoxStyle.Information)
        End If


    End Sub

    ''' <summary>
    ''' Resets the name and caption first, so a serial with no row, or a row with an empty name,
    ''' leaves the form in Accept mode.
    ''' </summary>
    Public Sub GetBMRStepsno(ByVal FRM)
        On Error Resume Next
        FRM.Text2.Text = ""
        FRM.Check1.text = 0
        FRM.Command2.text = "&Accept"
        Dim rs As New ADODB.Recordset
        Dim cnt As Integer
        Dim cn5 As New ADODB.Connection
        cn5.Open(PmsConMfg)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn5
        cmd.CommandText = "Select [Sno] , [Sname] from BMRSteps Where Val([Sno]) = ?"
        cmd.Parameters.Append(cmd.CreateParameter("Sno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, LTrim(RTrim(FRM.Text1.Text))))
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic)
        cnt = rs.RecordCount()

        If cnt > 0 Then
            If rs.Fields(1).Value <> "" Then
                FRM.Text2.Text = rs.Fields(1).Value
                ' The Modify caption later makes AcceptBMRStepsno keep focus on the serial instead
                ' of generating a new one.
                FRM.Command2.text = "&Modify"
            Else
                FRM.Command2.text = "&Accept"
            End If
        End If
        rs.Close()
        cn5.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds dgF2 with one row per BMRSteps record, in recordset order.
    ''' </summary>
    Public Sub ShowBMRStepsnogrid(ByVal FRM)
        On Error Resume Next
        FRM.dgF2.DataSource = Nothing
        FRM.dgF2.Rows.Clear()

        Dim r As Integer = 0
        Dim rs As New ADODB.Recordset
        Dim cn5 As New ADODB.Connection

        cn5.Open(PmsConMfg)
        Dim SqlStr As String = String.Empty
        SqlStr = "Select Sno , Sname from BMRSteps"
        rs.Open(SqlStr, cn5, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        r = rs.RecordCount
        If r > 0 Then
            While (Not rs.EOF)
                FRM.dgF2.Rows.Add()
                ' The row index is taken from the grid count after each Add, so every record fills
                ' the row just added.
                r = FRM.dgF2.RowCount - 1
                ' A null serial is shown as 0 and a null name as an empty string.
                If Not IsDBNull(rs.Fields("Sno").Value) Then
                    FRM.dgF2(0, r).Value = rs.Fields("Sno").Value
                Else
                    FRM.dgF2(0, r).Value = 0
                End If

                If Not IsDBNull(rs.Fields("Sname").Value) Then
                    FRM.dgF2(1, r).Value = rs.Fields("Sname").Value
                Else
                    FRM.dgF2(1, r).Value = ""
                End If

                rs.MoveNext()
                If rs.EOF Then Exit While
                r = 0
            End While
        End If
        If Not rs Is Nothing Then
            rs.Close()
        End If
        cn5.Close()
    End Sub
    ''' <summary>
    ''' Starts as True and turns False when BMRdetail has at least one row whose numeric Stepno
    ''' equals P_Sno.
    ''' </summary>
    Public Function Sk_BMRStepnoDelPermission(ByRef P_Sno) As Boolean
        On Error Resume Next
        Sk_BMRStepnoDelPermission = True
        Dim con44 As New OleDb.OleDbConnection(PmsConMfg)
        Dim cmd As OleDb.OleDbCommand
        Dim rs As Integer
        con44.Open()
        Dim strSql As String
        strSql = "Select COUNT(*) From BMRdetail Where Val(Stepno) = ?"

        cmd = New OleDb.OleDbCommand(strSql, con44)
        ' OleDb binds parameters by position to the ?, so the "@Stepno" name is only a label.
        cmd.Parameters.AddWithValue("@Stepno", CStr(P_Sno))
        rs = cmd.ExecuteScalar()

        If rs > 0 Then
            Sk_BMRStepnoDelPermission = False
        End If
        cmd.Dispose()
        con44.Close()

    End Function

End Module
