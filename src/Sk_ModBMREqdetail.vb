Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Equipment detail (batch manufacturing record) routines for Sk_FrmBMREqdetail, each working on the
''' form passed in: Text1 holds the serial number, Text2 the protocol name, Text5 the remarks and
''' Text37, Text36, Text35, Text34, Text28, Text29, Text30, Text31, Text32 the remarks 1 to 9, Command2
''' the Accept/Modify caption. Items are entered in Text3 (sl. no.) and Text4 (equipment, its number in
''' Text8) and listed in dg: 0 sl. no., 1 equipment name, 2 equipment number.
''' </summary>
Module Sk_ModBMREqdetail

    ''' <summary>
    ''' Proposes the next free serial number when the form opens.
    ''' </summary>
    Public Sub SK_PrepareBMREqdetailForm(ByVal frm As Object)
        On Error Resume Next
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "BMREq", Cn, "", "")
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Adds the sl. no. in Text3 and the equipment in Text4 to the grid, then clears both for the next
    ''' item. An equipment already in the grid is refused.
    ''' </summary>
    Public Sub Sk_FillBMREqdetailGrid(ByVal frm As Object)
        On Error Resume Next
        If Val(frm.Text3.Text) = 0 Then
            MsgBox("Please Enter Sl. No. ???", MsgBoxStyle.Information)
            frm.Text3.Focus()
            Exit Sub
        End If
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        If frm.Text4.Text.Trim = "" Or SK_Strvalidate(frm.Text4, frm.Text8, "Sno", "name", "Eqmaster", Cn, "") = False Then
            MsgBox("Please Enter Equipment ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text4.Focus()
            Exit Sub
        End If
        Cn.Close()
        Dim i As Integer
        For i = 0 To frm.dg.Rows.Count - 1
            If Val(frm.dg.Item(2, i).Value) = Val(frm.Text8.Text) Then
                MsgBox("Duplicate Equipment Not Allowed ???", MsgBoxStyle.Information)
                frm.Text4.Focus()
                Exit Sub
            End If
        Next
        frm.dg.Rows.Add(Val(frm.Text3.Text), frm.Text4.Text.Trim, Val(frm.Text8.Text))
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text8.Text = ""
        frm.Text3.Focus()
    End Sub

    ''' <summary>
    ''' Takes the current grid row back into the entry boxes and removes it from the grid, so the item
    ''' can be changed and added again.
    ''' </summary>
    Public Sub Sk_RemoveBMREqdetailGridItem(ByVal frm As Object)
        On Error Resume Next
        Dim r As Integer = frm.dg.CurrentRow.Index
        If r >= 0 Then
            frm.Text3.Text = frm.dg.Item(0, r).Value.ToString
            frm.Text4.Text = frm.dg.Item(1, r).Value.ToString
            frm.Text8.Text = frm.dg.Item(2, r).Value.ToString
            frm.dg.Rows.RemoveAt(r)
            frm.Text3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves the equipment detail after a Yes confirmation. A protocol has one equipment detail, so a
    ''' protocol already saved under another number is refused. The item rows of the number are deleted
    ''' and written again from the grid; the header row is inserted or updated. After a new entry Text1
    ''' moves on to the next free number.
    ''' </summary>
    Public Sub Sk_AcceptBMREqdetailSno(ByVal frm As Object)
        On Error Resume Next
        If frm.Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If Val(frm.Text1.Text) = 0 Then
            MsgBox("Serial No cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If frm.Text2.Text.Trim = "" Then
            MsgBox("Please Enter Protocol Name ???", MsgBoxStyle.Information)
            frm.Text2.Focus()
            Exit Sub
        End If
        If frm.dg.Rows.Count = 0 Then
            MsgBox("Please Enter Equipments Detail ???", MsgBoxStyle.Information)
            frm.Text3.Focus()
            Exit Sub
        End If
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        If SK_DplRecord("Sno", "ProtocolName", "BMREq", frm.Text1.Text, frm.Text2.Text, Cn) = True Then
            MsgBox("Equipment Detail Of This Protocol Already Exists ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Caption As String = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&", so "&Modify" reads "Modify".
        If MsgBox(Space(4) & Mid(Caption, 2, Caption.Length) & " !!! " & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Equipment Detail") <> MsgBoxResult.Yes Then
            Cn.Close()
            Exit Sub
        End If

        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From BMREqdetail Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Dim i As Integer
        For i = 0 To frm.dg.Rows.Count - 1
            Cmd = New OleDbCommand("Insert Into BMREqdetail (Sno, Slno, Equipment) Values (?, ?, ?)", Con)
            Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
            Cmd.Parameters.AddWithValue("?", Val(frm.dg.Item(0, i).Value))
            Cmd.Parameters.AddWithValue("?", Val(frm.dg.Item(2, i).Value))
            Cmd.ExecuteNonQuery()
        Next

        Cmd = New OleDbCommand("Select Count(*) From BMREq Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        If CInt(Cmd.ExecuteScalar()) > 0 Then
            Cmd = New OleDbCommand("Update BMREq Set ProtocolName = ?, nitems = ?, Remarks = ?, Remarks1 = ?, Remarks2 = ?, Remarks3 = ?, Remarks4 = ?, Remarks5 = ?, Remarks6 = ?, Remarks7 = ?, Remarks8 = ?, Remarks9 = ? Where Val(Sno) = ?", Con)
        Else
            Cmd = New OleDbCommand("Insert Into BMREq (ProtocolName, nitems, Remarks, Remarks1, Remarks2, Remarks3, Remarks4, Remarks5, Remarks6, Remarks7, Remarks8, Remarks9, Sno) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", Con)
        End If
        Cmd.Parameters.AddWithValue("?", frm.Text2.Text.Trim)
        Cmd.Parameters.AddWithValue("?", frm.dg.Rows.Count)
        Cmd.Parameters.AddWithValue("?", frm.Text5.Text.Trim)
        For Each Box As Object In Sk_BMREqRemarkBoxes(frm)
            Cmd.Parameters.AddWithValue("?", Box.Text.Trim)
        Next
        Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
        Cmd.ExecuteNonQuery()
        Con.Close()

        If Caption = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "BMREq", Cn, "", "")
            frm.Text2.Focus()
        Else
            frm.Text1.Focus()
        End If
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the equipment detail in Text1 and its items (the form has asked for confirmation), then
    ''' sets Text1 again so the form reloads the (now empty) number.
    ''' </summary>
    Public Sub Sk_DeleteBMREqdetailSno(ByVal frm As Object)
        On Error Resume Next
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From BMREqdetail Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Cmd = New OleDbCommand("Delete From BMREq Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Con.Close()

        Dim No As String = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = No
        frm.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the equipment detail whose number is in Text1 with its items in sl. no. order. The boxes
    ''' and the grid are cleared first, so a number with nothing stored leaves them blank with the
    ''' "&amp;Accept" caption.
    ''' </summary>
    Public Sub Sk_GetBMREqdetailSno(ByVal frm As Object)
        On Error Resume Next
        frm.Text2.Text = ""
        frm.Text7.Text = ""
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text8.Text = ""
        frm.Text5.Text = ""
        For Each Box As Object In Sk_BMREqRemarkBoxes(frm)
            Box.Text = ""
        Next
        frm.dg.Rows.Clear()
        frm.Command2.Text = "&Accept"
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Da As New OleDbDataAdapter("Select * From BMREq Where Val(Sno) = ?", Con)
        Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Dim Dt As New DataTable
        Da.Fill(Dt)
        If Dt.Rows.Count > 0 Then
            frm.Text2.Text = Dt.Rows(0)("ProtocolName").ToString
            frm.Text5.Text = Dt.Rows(0)("Remarks").ToString
            Dim n As Integer = 1
            For Each Box As Object In Sk_BMREqRemarkBoxes(frm)
                Box.Text = Dt.Rows(0)("Remarks" & n).ToString
                n = n + 1
            Next
            frm.Command2.Text = "&Modify"

            Dim Dd As New DataTable
            Da = New OleDbDataAdapter("Select BMREqdetail.Slno, BMREqdetail.Equipment, Eqmaster.Name From BMREqdetail Left Join Eqmaster On BMREqdetail.Equipment = Eqmaster.Sno Where Val(BMREqdetail.Sno) = ? Order By BMREqdetail.Slno", Con)
            Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
            Da.Fill(Dd)
            Dim i As Integer
            For i = 0 To Dd.Rows.Count - 1
                frm.dg.Rows.Add(Dd.Rows(i)("Slno").ToString, Dd.Rows(i)("Name").ToString, Dd.Rows(i)("Equipment").ToString)
            Next
            Dd.Dispose()
        End If
        Dt.Dispose()
        Con.Close()
    End Sub

    ''' <summary>
    ''' The remarks 1 to 9 boxes in order (Text37 is at the top of the frame, Text32 at the bottom).
    ''' </summary>
    Private Function Sk_BMREqRemarkBoxes(ByVal frm As Object) As Object()
        Return New Object() {frm.Text37, frm.Text36, frm.Text35, frm.Text34, frm.Text28, frm.Text29, frm.Text30, frm.Text31, frm.Text32}
    End Function

End Module
