''' <summary>
''' Holds the data operations for the diagnosis-done master form (DiagDoneMaster: Sno, Sname, on
''' G_Con). Every routine reads its input straight from the form's text boxes.
''' </summary>
Module DM_ModDiagDone
    ''' <summary>
    ''' Fills Text2 with the stored name for the Sno in Text1, or blanks it when there is none. If
    ''' Text1 and Text3 differ apart from case and outer spaces, it only returns focus to Text1.
    ''' </summary>
    Public Sub GetDiagDone(ByVal frm As Dm_FrmDiagDoneMaster)
        On Error GoTo LastLevelCls
        Dim rs As New ADODB.Recordset
        With frm
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            .Text2.Text = ""
            rs.Open(DiagDoneCommand("SELECT Sno, Sname from DiagDoneMaster WHERE Sno = ?", .Text1.Text), , ADODB.CursorTypeEnum.adOpenStatic)
            If rs.RecordCount > 0 Then
                .Text2.Text = rs.Fields("Sname").Value & ""
            End If
            rs.Close()
        End With
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "GetDiagDone")
    End Sub
    ''' <summary>
    ''' Saves the entry. It inserts a row when no row has this Sno and otherwise updates the name.
    ''' It exits without saving when Text1 differs from Text3 or either box is empty. After a new
    ''' entry Text1 moves on to the next free number.
    ''' </summary>
    Public Sub AcceptDiagDoneMaster(ByVal frm As Dm_FrmDiagDoneMaster)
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
            rs.Open(DiagDoneCommand("SELECT Sno, Sname from DiagDoneMaster WHERE Sno = ?", .Text1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            cnt = rs.RecordCount
            If cnt = 0 Then
                rs.AddNew()
                rs.Fields("Sno").Value = Val(.Text1.Text)
            End If
            ' Names are stored in upper case, so "fever" is saved as FEVER.
            rs.Fields("Sname").Value = UCase(Trim(.Text2.Text))
            rs.Update()
            rs.Close()
            ShowDiagDoneInGrid(frm)
            If cnt = 0 Then
                .Text1.Text = SK_NewMultiIntSNo("Sno", "DiagDoneMaster", G_Con, "", "")
                .Text2.Focus()
            End If
        End With
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "AcceptDiagDoneMaster")
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every row, ordered by Sno: column 0 the number (read back into Text1
    ''' by the grid search), column 1 the name; row 0 is the header.
    ''' </summary>
    Public Sub ShowDiagDoneInGrid(ByVal frm As Dm_FrmDiagDoneMaster)
        On Error GoTo LastLevelCls
        Dim rs2 As New ADODB.Recordset
        Dim k As Integer
        rs2.Open("SELECT Sno, Sname FROM DiagDoneMaster order by Sno", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        With frm.MSHFlexGrid3
            .Clear()
            .Rows = 1
            .set_ColWidth(0, 900)
            .set_ColWidth(1, Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsX(.Width) - 1300)
            .set_ColAlignment(1, 1)
            .set_TextMatrix(0, 0, "No.")
            .set_TextMatrix(0, 1, "Name")
            k = 1
            Do While Not rs2.EOF
                .Rows = .Rows + 1
                .set_TextMatrix(k, 0, rs2.Fields("Sno").Value & "")
                .set_TextMatrix(k, 1, rs2.Fields("Sname").Value & "")
                rs2.MoveNext()
                k = k + 1
            Loop
        End With
        rs2.Close()
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "ShowDiagDoneInGrid")
    End Sub

    ''' <summary>
    ''' Deletes the row for the current Sno after the same check as saving (the form has asked
    ''' already), then refreshes the grid and the name box.
    ''' </summary>
    Public Sub DeleteDiagDone(ByVal frm As Dm_FrmDiagDoneMaster)
        On Error GoTo LastLevelCls
        Dim rs As New ADODB.Recordset
        With frm
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            If Val(.Text1.Text) = 0 Then Exit Sub
            rs.Open(DiagDoneCommand("SELECT Sno, Sname from DiagDoneMaster WHERE Sno = ?", .Text1.Text), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            If rs.RecordCount > 0 Then
                rs.Delete()
            End If
            rs.Close()
            ShowDiagDoneInGrid(frm)
            GetDiagDone(frm)
        End With
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "DeleteDiagDone")
    End Sub

    ''' <summary>
    ''' A command on G_Con for P_Sql, its one ? bound to the number in P_Sno.
    ''' </summary>
    Private Function DiagDoneCommand(ByVal P_Sql As String, ByVal P_Sno As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = G_Con
        cmd.CommandText = P_Sql
        cmd.Parameters.Append(cmd.CreateParameter("Sno", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, Val(P_Sno)))
        Return cmd
    End Function
End Module
