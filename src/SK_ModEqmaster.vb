Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Equipment master routines for SK_frmEqmaster, each working on the form passed in: Text1 holds the
''' number, Text2 the equipment name, Text4 the description and Command2 the Accept/Modify caption.
''' </summary>
Module SK_ModEqmaster

    ''' <summary>
    ''' Saves the equipment after a Yes confirmation: a number not yet stored inserts a row, a stored one
    ''' is updated. After a new entry Text1 moves on to the next free number.
    ''' </summary>
    Public Sub SK_AcceptEqno(ByVal frm As Object)
        On Error Resume Next
        If frm.Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If Val(frm.Text1.Text) = 0 Then
            MsgBox("Equipment No. Cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If frm.Text2.Text.Trim = "" Then
            MsgBox("Please Enter Equipment Name ???", MsgBoxStyle.Information)
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        ' True when the name already belongs to another number.
        If SK_DplRecord("Sno", "Name", "Eqmaster", frm.Text1.Text, frm.Text2.Text, Cn) = True Then
            MsgBox("Duplicate Equipment Name Not Allowed ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Caption As String = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&", so "&Modify" reads "Modify".
        If MsgBox(Space(4) & Mid(Caption, 2, Caption.Length) & " !!! " & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Equipment Master") <> MsgBoxResult.Yes Then
            Cn.Close()
            Exit Sub
        End If

        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Select Count(*) From Eqmaster Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        If CInt(Cmd.ExecuteScalar()) > 0 Then
            Cmd = New OleDbCommand("Update Eqmaster Set Name = ?, Description = ? Where Val(Sno) = ?", Con)
            Cmd.Parameters.AddWithValue("?", frm.Text2.Text.Trim)
            Cmd.Parameters.AddWithValue("?", frm.Text4.Text.Trim)
            Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Else
            Cmd = New OleDbCommand("Insert Into Eqmaster (Sno, Name, Description) Values (?, ?, ?)", Con)
            Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
            Cmd.Parameters.AddWithValue("?", frm.Text2.Text.Trim)
            Cmd.Parameters.AddWithValue("?", frm.Text4.Text.Trim)
        End If
        Cmd.ExecuteNonQuery()
        Con.Close()

        If Caption = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "Eqmaster", Cn, "", "")
            frm.Text2.Focus()
        Else
            frm.Text1.Focus()
        End If
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the equipment in Text1 after a Yes confirmation, then sets Text1 again so the form
    ''' reloads the (now empty) number.
    ''' </summary>
    Public Sub SK_DeleteEqno(ByVal frm As Object)
        On Error Resume Next
        If MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From Eqmaster Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Con.Close()

        Dim No As String = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = No
        frm.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the equipment whose number is in Text1. The boxes are cleared first, so a number with no
    ''' stored row leaves them blank with the "&amp;Accept" caption.
    ''' </summary>
    Public Sub SK_GetPrevEqno(ByVal frm As Object)
        On Error Resume Next
        frm.Text2.Text = ""
        frm.Text4.Text = ""
        frm.Command2.Text = "&Accept"
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Da As New OleDbDataAdapter("Select Sno, Name, Description From Eqmaster Where Val(Sno) = ?", Con)
        Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Dim Dt As New DataTable
        Da.Fill(Dt)
        If Dt.Rows.Count > 0 Then
            frm.Text2.Text = Dt.Rows(0)("Name").ToString
            frm.Text4.Text = Dt.Rows(0)("Description").ToString
            frm.Command2.Text = "&Modify"
        End If
        Dt.Dispose()
        Con.Close()
    End Sub

End Module
