Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Intimation slip type routines for SK_frmISlipType, each working on the form passed in: Text1 holds
''' the number, Text6 the name, Option1/Option2/Option3 the type (Raw Material / Pack Material /
''' Finished), Text2 the start number, Text4 the prefix, Text5 the report file and Command2 the
''' Accept/Modify caption.
''' </summary>
Module SK_ModISlipType

    ''' <summary>
    ''' Saves the type after a Yes confirmation: a number not yet stored inserts a row, a stored one is
    ''' updated. The type is stored as the chosen option's caption in capitals ("RAW MATERIAL",
    ''' "PACK MATERIAL", "FINISHED"), as the slip screens read it.
    ''' </summary>
    Public Sub SK_AcceptISlipno(ByVal frm As Object)
        On Error Resume Next
        If frm.Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If Val(frm.Text1.Text) = 0 Then
            MsgBox("Serial No. Cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If frm.Text6.Text.Trim = "" Then
            MsgBox("Please Enter Name ???", MsgBoxStyle.Information)
            frm.Text6.Focus()
            Exit Sub
        End If
        Dim RType As String = ""
        If frm.Option1.Checked = True Then RType = frm.Option1.Text.ToUpper
        If frm.Option2.Checked = True Then RType = frm.Option2.Text.ToUpper
        If frm.Option3.Checked = True Then RType = frm.Option3.Text.ToUpper
        If RType = "" Then
            MsgBox("Please Select Type ???", MsgBoxStyle.Information)
            frm.Option1.Focus()
            Exit Sub
        End If

        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        If SK_DplRecord("Sno", "Sname", "ISliptype", frm.Text1.Text, frm.Text6.Text, Cn) = True Then
            MsgBox("Duplicate Name Not Allowed ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text6.Focus()
            Exit Sub
        End If

        Dim Caption As String = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&", so "&Modify" reads "Modify".
        If MsgBox(Space(4) & Mid(Caption, 2, Caption.Length) & " !!! " & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Islip Type") <> MsgBoxResult.Yes Then
            Cn.Close()
            Exit Sub
        End If

        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Select Count(*) From ISliptype Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        If CInt(Cmd.ExecuteScalar()) > 0 Then
            Cmd = New OleDbCommand("Update ISliptype Set Sname = ?, Type = ?, Startno = ?, Prefix = ?, Reportfilename = ? Where Val(Sno) = ?", Con)
        Else
            Cmd = New OleDbCommand("Insert Into ISliptype (Sname, Type, Startno, Prefix, Reportfilename, Sno) Values (?, ?, ?, ?, ?, ?)", Con)
        End If
        Cmd.Parameters.AddWithValue("?", frm.Text6.Text.Trim)
        Cmd.Parameters.AddWithValue("?", RType)
        Cmd.Parameters.AddWithValue("?", Val(frm.Text2.Text))
        Cmd.Parameters.AddWithValue("?", frm.Text4.Text.Trim)
        Cmd.Parameters.AddWithValue("?", frm.Text5.Text.Trim)
        Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
        Cmd.ExecuteNonQuery()
        Con.Close()

        If Caption = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "ISliptype", Cn, "", "")
            frm.Text6.Focus()
        Else
            frm.Text1.Focus()
        End If
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the type in Text1 after a Yes confirmation, then sets Text1 again so the form reloads
    ''' the (now empty) number.
    ''' </summary>
    Public Sub SK_DeleteISlipno(ByVal frm As Object)
        On Error Resume Next
        If MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From ISliptype Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Con.Close()

        Dim No As String = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = No
        frm.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the type whose number is in Text1. The boxes are cleared and both options unset first, so
    ''' a number with no stored row leaves them blank with the "&amp;Accept" caption.
    ''' </summary>
    Public Sub SK_GetPrevISlipno(ByVal frm As Object)
        On Error Resume Next
        frm.Text6.Text = ""
        frm.Option1.Checked = False
        frm.Option2.Checked = False
        frm.Option3.Checked = False
        frm.Text2.Text = ""
        frm.Text4.Text = ""
        frm.Text5.Text = ""
        frm.Command2.Text = "&Accept"
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Da As New OleDbDataAdapter("Select Sno, Sname, Type, Startno, Prefix, Reportfilename From ISliptype Where Val(Sno) = ?", Con)
        Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Dim Dt As New DataTable
        Da.Fill(Dt)
        If Dt.Rows.Count > 0 Then
            frm.Text6.Text = Dt.Rows(0)("Sname").ToString
            ' The option is set before the prefix, because checking an option writes its own prefix
            ' into Text4.
            If Dt.Rows(0)("Type").ToString = frm.Option1.Text Then frm.Option1.Checked = True
            If Dt.Rows(0)("Type").ToString = frm.Option2.Text Then frm.Option2.Checked = True
            If Dt.Rows(0)("Type").ToString = frm.Option3.Text Then frm.Option3.Checked = True
            frm.Text2.Text = Dt.Rows(0)("Startno").ToString
            frm.Text4.Text = Dt.Rows(0)("Prefix").ToString
            frm.Text5.Text = Dt.Rows(0)("Reportfilename").ToString
            frm.Command2.Text = "&Modify"
        End If
        Dt.Dispose()
        Con.Close()
    End Sub

End Module
