Option Compare Text

''' <summary>
''' Master-screen routines for CompContraInd (Sno, Sname) on the main connection G_Con, each
''' working on the form passed in: Text1 holds the serial number, Text2 the name, Command2 the
''' Accept/Modify caption and MSHFlexGrid3 the list of entries.
''' </summary>
Module SK_ModCompContraInd

    ''' <summary>
    ''' Saves the entry. A new serial number inserts a row; an existing one only gets its name
    ''' replaced. After a new entry Text1 moves on to the next free number, which loads a blank
    ''' entry through Text1_TextChanged.
    ''' </summary>
    Public Sub AcceptCompContraIndno(ByVal FRM As SK_FrmCompContraInd)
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
        If DuplicateCompContraInd(FRM) = True Then
            MsgBox("Duplicate Name Not Allowed ???", MsgBoxStyle.Exclamation)
            FRM.Text2.Focus()
            Exit Sub
        End If

        Err.Clear()
        rs.Open(CompContraIndCommand("Select Sno , Sname from CompContraInd Where Sno = ?", ADODB.DataTypeEnum.adInteger, Val(FRM.Text1.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        cnt = rs.RecordCount
        If cnt = 0 Then
            rs.AddNew()
            rs.Fields("Sno").Value = Val(FRM.Text1.Text)
        End If
        rs.Fields("Sname").Value = Trim(FRM.Text2.Text)
        rs.Update()
        If Err.Number <> 0 Then
            MsgBox("Not Saved !!!" & Chr(13) & Err.Description, MsgBoxStyle.Critical)
            rs.CancelUpdate()
            rs.Close()
            Exit Sub
        End If
        rs.Close()

        Call ShowCompContraIndnogrid(FRM)
        If cnt = 0 Then
            FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "CompContraInd", G_Con, "", "")
            FRM.Text2.Focus()
        Else
            FRM.Text1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' True only when the name already belongs to a different serial number, so re-saving an
    ''' entry under its own name passes.
    ''' </summary>
    Function DuplicateCompContraInd(ByVal FRM As SK_FrmCompContraInd) As Boolean
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        DuplicateCompContraInd = False
        rs.Open(CompContraIndCommand("Select Sno , Sname from CompContraInd Where Sname = ?", ADODB.DataTypeEnum.adVarWChar, Trim(FRM.Text2.Text)), , ADODB.CursorTypeEnum.adOpenStatic)
        If rs.RecordCount > 0 Then
            If Val(rs.Fields("Sno").Value) <> Val(FRM.Text1.Text) Then
                DuplicateCompContraInd = True
            End If
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Deletes the entry of the serial number in Text1 (the form has asked already), then
    ''' refreshes the list and the boxes.
    ''' </summary>
    Public Sub DeleteCompContraIndno(ByVal FRM As SK_FrmCompContraInd)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        rs.Open(CompContraIndCommand("Select Sno , Sname from CompContraInd Where Sno = ?", ADODB.DataTypeEnum.adInteger, Val(FRM.Text1.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        If rs.RecordCount > 0 Then
            rs.Delete()
        End If
        rs.Close()
        Call ShowCompContraIndnogrid(FRM)
        Call GetCompContraIndno(FRM)
        FRM.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the name for the serial number in Text1. The caption switches to "&amp;Modify" only
    ''' when an entry is found.
    ''' </summary>
    Public Sub GetCompContraIndno(ByVal FRM As SK_FrmCompContraInd)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        FRM.Text2.Text = ""
        FRM.Command2.Text = "&Accept"
        rs.Open(CompContraIndCommand("Select Sno , Sname from CompContraInd Where Sno = ?", ADODB.DataTypeEnum.adInteger, Val(FRM.Text1.Text)), , ADODB.CursorTypeEnum.adOpenStatic)
        If rs.RecordCount > 0 Then
            FRM.Text2.Text = rs.Fields("Sname").Value & ""
            FRM.Command2.Text = "&Modify"
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Fills MSHFlexGrid3 with every entry, ordered by Sno: column 0 the number (read back into
    ''' Text1 by the grid search), column 1 the name; row 0 is the header.
    ''' </summary>
    Public Sub ShowCompContraIndnogrid(ByVal FRM As SK_FrmCompContraInd)
        On Error Resume Next
        Dim rs As New ADODB.Recordset
        Dim k As Integer
        rs.Open("Select Sno , Sname from CompContraInd Order By Sno", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        With FRM.MSHFlexGrid3
            .Clear()
            .Rows = 1
            .set_ColWidth(0, 900)
            .set_ColWidth(1, Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsX(.Width) - 1300)
            .set_ColAlignment(1, 1)
            .set_TextMatrix(0, 0, "No.")
            .set_TextMatrix(0, 1, "Name")
            k = 1
            Do While Not rs.EOF
                .Rows = .Rows + 1
                .set_TextMatrix(k, 0, rs.Fields("Sno").Value & "")
                .set_TextMatrix(k, 1, rs.Fields("Sname").Value & "")
                rs.MoveNext()
                k = k + 1
            Loop
        End With
        rs.Close()
    End Sub

    ''' <summary>
    ''' A command on G_Con for P_Sql, its one ? bound to P_Value.
    ''' </summary>
    Private Function CompContraIndCommand(ByVal P_Sql As String, ByVal P_Type As ADODB.DataTypeEnum, ByVal P_Value As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = G_Con
        cmd.CommandText = P_Sql
        cmd.Parameters.Append(cmd.CreateParameter("P1", P_Type, ADODB.ParameterDirectionEnum.adParamInput, 255, P_Value))
        Return cmd
    End Function

End Module
