Option Compare Text

''' <summary>
''' Master-screen routines for BMRProcedure (Sno, Sname) in the manufacturing database
''' (PmsConMfg), each working on the form passed in: Text1 holds the serial number, Text2 the
''' procedure name and Command2 the Accept/Modify caption.
''' </summary>
Module SK_ModBMRProcedure

    ''' <summary>
    ''' Saves the procedure. A new serial number inserts a row; an existing one only gets its name
    ''' replaced. After a new entry Text1 moves on to the next free number, which loads a blank
    ''' entry through Text1_TextChanged.
    ''' </summary>
    Public Sub AcceptBMRProcedureno(ByVal FRM As SK_FrmBMRProcedure)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        Dim cnt As Integer

        If Trim(FRM.Text1.Text) = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Exclamation)
            FRM.Text1.Focus()
            Exit Sub
        End If
        If Val(FRM.Text1.Text) = 0 Then
            MsgBox("Serial No. Cannot be Zero ???", MsgBoxStyle.Exclamation)
            FRM.Text1.Focus()
            Exit Sub
        End If
        If Trim(FRM.Text2.Text) = "" Then
            MsgBox("Please Enter Name ???", MsgBoxStyle.Exclamation)
            FRM.Text2.Focus()
            Exit Sub
        End If

        Dim cn5 As New ADODB.Connection
        cn5.Open(PmsConMfg)
        If DuplicateBMRProcedure(FRM, cn5) = True Then
            MsgBox("Duplicate Name Not Allowed ???", MsgBoxStyle.Exclamation)
            cn5.Close()
            FRM.Text2.Focus()
            Exit Sub
        End If

        rs.Open(BMRProcedureCommand(cn5, "Select Sno , Sname from BMRProcedure Where Sno = ?", ADODB.DataTypeEnum.adInteger, Val(FRM.Text1.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        cnt = rs.RecordCount
        If cnt = 0 Then
            rs.AddNew()
            rs.Fields("Sno").Value = Val(FRM.Text1.Text)
        End If
        rs.Fields("Sname").Value = Trim(FRM.Text2.Text)
        rs.Update()
        rs.Close()

        ' The new number is taken on cn5, so this runs before cn5.Close.
        If cnt = 0 Then
            FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "BMRProcedure", cn5, "", "")
            FRM.Text2.Focus()
        Else
            FRM.Text1.Focus()
        End If
        cn5.Close()
    End Sub

    ''' <summary>
    ''' True only when the name already belongs to a different serial number, so re-saving a
    ''' procedure under its own name passes.
    ''' </summary>
    Function DuplicateBMRProcedure(ByVal FRM As SK_FrmBMRProcedure, ByVal cn5 As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        DuplicateBMRProcedure = False
        rs.Open(BMRProcedureCommand(cn5, "Select Sno , Sname from BMRProcedure Where Sname = ?", ADODB.DataTypeEnum.adVarWChar, Trim(FRM.Text2.Text)), , ADODB.CursorTypeEnum.adOpenStatic)
        If rs.RecordCount > 0 Then
            If Val(rs.Fields("Sno").Value) <> Val(FRM.Text1.Text) Then
                DuplicateBMRProcedure = True
            End If
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Deletes the procedure of the serial number in Text1 after a Yes confirmation (the form's
    ''' Delete button does not ask), then reloads the boxes.
    ''' </summary>
    Public Sub DeleteBMRProcedureno(ByVal FRM As SK_FrmBMRProcedure)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        If MsgBox("Delete  !!!" & vbCr & "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim cn5 As New ADODB.Connection
        cn5.Open(PmsConMfg)
        rs.Open(BMRProcedureCommand(cn5, "Select Sno , Sname from BMRProcedure Where Sno = ?", ADODB.DataTypeEnum.adInteger, Val(FRM.Text1.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        If rs.RecordCount > 0 Then
            rs.Delete()
        End If
        rs.Close()
        cn5.Close()
        Call GetBMRProcedureno(FRM)
        FRM.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the name for the serial number in Text1. The caption switches to "&amp;Modify" only
    ''' when a procedure is found.
    ''' </summary>
    Public Sub GetBMRProcedureno(ByVal FRM As SK_FrmBMRProcedure)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        FRM.Text2.Text = ""
        FRM.Command2.Text = "&Accept"
        Dim cn5 As New ADODB.Connection
        cn5.Open(PmsConMfg)
        rs.Open(BMRProcedureCommand(cn5, "Select Sno , Sname from BMRProcedure Where Sno = ?", ADODB.DataTypeEnum.adInteger, Val(FRM.Text1.Text)), , ADODB.CursorTypeEnum.adOpenStatic)
        If rs.RecordCount > 0 Then
            FRM.Text2.Text = rs.Fields("Sname").Value & ""
            FRM.Command2.Text = "&Modify"
        End If
        rs.Close()
        cn5.Close()
    End Sub

    ''' <summary>
    ''' A command on P_Cn for P_Sql, its one ? bound to P_Value.
    ''' </summary>
    Private Function BMRProcedureCommand(ByVal P_Cn As ADODB.Connection, ByVal P_Sql As String, ByVal P_Type As ADODB.DataTypeEnum, ByVal P_Value As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = P_Cn
        cmd.CommandText = P_Sql
        cmd.Parameters.Append(cmd.CreateParameter("P1", P_Type, ADODB.ParameterDirectionEnum.adParamInput, 255, P_Value))
        Return cmd
    End Function

End Module
