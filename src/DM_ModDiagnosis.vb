''' <summary>
''' Holds the data operations for the diagnosis master form (DiagMaster: Sno, Sname, on
''' G_Con). Every routine reads its input straight from the form's text boxes.
''' </summary>
Module DM_ModDiagnosis
    ''' <summary>
    ''' Fills Text2 with the stored name for the Sno in Text1, or blanks it when there is none. If
    ''' Text1 and Text3 differ apart from case and outer spaces, it only returns focus to Text1.
    ''' </summary>
    Public Sub GetDiagnosis(ByVal frm As Dm_FrmDiagnosisMaster)
        On Error GoTo LastLevelCls
        Dim rs As New ADODB.Recordset
        With frm
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            .Text2.Text = ""
            rs.Open(DiagnosisCommand("SELECT Sno, Sname from DiagMaster WHERE Sno = ?", .Text1.Text), , ADODB.CursorTypeEnum.adOpenStatic)
            If rs.RecordCount > 0 Then
                .Text2.Text = rs.Fields("Sname").Value & ""
            End If
            rs.Close()
        End With
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "GetDiagnosis")
    End Sub
    ''' <summary>
    ''' Saves the entry. It inserts a row when no row has this Sno and otherwise updates the name.
    ''' It exits without saving when Text1 differs from Text3 or either box is empty. After a new
    ''' entry Text1 moves on to the next free number.
    ''' </summary>
    Public Sub AcceptDiagnosisMaster(ByVal frm As Dm_FrmDiagnosisMaster)
        On Error GoTo LastLevelCls
        Dim rs As New ADODB.Recordset
        Dim cnt As Integer
        With frm
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            If Val(.Text1.Text) = 0 Then Exit Sub
            If Trim(.Text2.Text) = "" Then Exit Sub
            rs.Open(DiagnosisCommand("SELECT Sno, Sname from DiagMaster WHERE Sno = ?", .Text1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            cnt = rs.RecordCount
            If cnt = 0 Then
                rs.AddNew()
                rs.Fields("Sno").Value = Val(.Text1.Text)
            End If
            ' Names are stored in upper case, so "fever" is saved as FEVER.
            rs.Fields("Sname").Value = UCase(Trim(.Text2.Text))
            rs.Update()
            rs.Close()
            ShowDiagnosisInGrid(frm)
            If cnt = 0 Then
                .Text1.Text = SK_NewMultiIntSNo("Sno", "DiagMaster", G_Con, "", "")
                .Text2.Focus()
            End If
        End With
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "AcceptDiagnosisMaster")
    End Sub

    ''' <summary>
    ''' Rebuilds the dg list from every row, ordered by Sno: column 0 the number (read back into
    ''' Text1 when a row is picked), column 1 the name.
    ''' </summary>
    Public Sub ShowDiagnosisInGrid(ByVal frm As Dm_FrmDiagnosisMaster)
        On Error GoTo LastLevelCls
        Dim rs2 As New ADODB.Recordset
        rs2.Open("SELECT Sno, Sname FROM DiagMaster order by Sno", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        frm.dg.Rows.Clear()
        Do While Not rs2.EOF
            frm.dg.Rows.Add(rs2.Fields("Sno").Value & "", rs2.Fields("Sname").Value & "")
            rs2.MoveNext()
        Loop
        rs2.Close()
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "ShowDiagnosisInGrid")
    End Sub

    ''' <summary>
    ''' Deletes the row for the current Sno after the same check as saving (the form has asked
    ''' already), then refreshes the grid and the name box.
    ''' </summary>
    Public Sub DeleteDiagnosis(ByVal frm As Dm_FrmDiagnosisMaster)
        On Error GoTo LastLevelCls
        Dim rs As New ADODB.Recordset
        With frm
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            If Val(.Text1.Text) = 0 Then Exit Sub
            rs.Open(DiagnosisCommand("SELECT Sno, Sname from DiagMaster WHERE Sno = ?", .Text1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            If rs.RecordCount > 0 Then
                rs.Delete()
            End If
            rs.Close()
            ShowDiagnosisInGrid(frm)
            GetDiagnosis(frm)
        End With
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "DeleteDiagnosis")
    End Sub

    ''' <summary>
    ''' A command on G_Con for P_Sql, its one ? bound to the number in P_Sno.
    ''' </summary>
    Private Function DiagnosisCommand(ByVal P_Sql As String, ByVal P_Sno As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = G_Con
        cmd.CommandText = P_Sql
        cmd.Parameters.Append(cmd.CreateParameter("Sno", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, Val(P_Sno)))
        Return cmd
    End Function
End Module
