Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Production Charges master routines for SK_frmProdChargeMaster, each working on the form passed
''' in: Text1 holds the number, Text2 the name and Command2 the Accept/Modify caption.
''' </summary>
Module SK_ModProdCharge

    ''' <summary>
    ''' Saves the record after a Yes confirmation: a number not yet stored inserts a row, a stored one
    ''' is updated. After a new entry Text1 moves on to the next free number.
    ''' </summary>
    Public Sub SK_AcceptProdChargeno(ByVal frm As Object)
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
        If frm.Text2.Text.Trim = "" Then
            MsgBox("Please Enter Name ???", MsgBoxStyle.Information)
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        ' True when the name already belongs to another number.
        If SK_DplRecord("Sno", "Sname", "ProdCharge", frm.Text1.Text, frm.Text2.Text, Cn) = True Then
            MsgBox("Duplicate Name Not Allowed ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Caption As String = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&", so "&Modify" reads "Modify".
        If MsgBox(Space(4) & Mid(Caption, 2, Caption.Length) & " !!! " & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Production Charges") <> MsgBoxResult.Yes Then
            Cn.Close()
            Exit Sub
        End If

        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Select Count(*) From ProdCharge Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        If CInt(Cmd.ExecuteScalar()) > 0 Then
            Cmd = New OleDbCommand("Update ProdCharge Set Sname = ? Where Val(Sno) = ?", Con)
            Cmd.Parameters.AddWithValue("?", frm.Text2.Text.Trim)
            Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Else
            Cmd = New OleDbCommand("Insert Into ProdCharge (Sno, Sname) Values (?, ?)", Con)
            Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
            Cmd.Parameters.AddWithValue("?", frm.Text2.Text.Trim)
        End If
        Cmd.ExecuteNonQuery()
        Con.Close()

        If Caption = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "ProdCharge", Cn, "", "")
            frm.Text2.Focus()
        Else
            frm.Text1.Focus()
        End If
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the record in Text1 (the form has asked for confirmation), then sets Text1 again so
    ''' the form reloads the (now empty) number.
    ''' </summary>
    Public Sub SK_DeleteProdChargeno(ByVal frm As Object)
        On Error Resume Next
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From ProdCharge Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Con.Close()

        Dim No As String = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = No
        frm.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the record whose number is in Text1. The boxes are cleared first, so a number with no
    ''' stored row leaves them blank with the "&amp;Accept" caption.
    ''' </summary>
    Public Sub SK_GetPrevProdChargeno(ByVal frm As Object)
        On Error Resume Next
        frm.Text2.Text = ""
        frm.Command2.Text = "&Accept"
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Da As New OleDbDataAdapter("Select Sno, Sname From ProdCharge Where Val(Sno) = ?", Con)
        Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Dim Dt As New DataTable
        Da.Fill(Dt)
        If Dt.Rows.Count > 0 Then
            frm.Text2.Text = Dt.Rows(0)("Sname").ToString
            frm.Command2.Text = "&Modify"
        End If
        Dt.Dispose()
        Con.Close()
    End Sub

End Module
