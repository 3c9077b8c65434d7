Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Equipment issue routines for SK_frmEqIssue, each working on the form passed in: Text1 holds the
''' issue number, MaskEdBox1 the date (dd/MM/yyyy), Text4 the department (its number in Text8), Text5
''' the remarks and Command2 the Accept/Modify caption. Items are entered in Text2 (equipment, its
''' number in Text7) and Text9 (quantity) and listed in dg: 0 equipment name, 1 quantity, 2 equipment
''' number; Label8 shows the item count.
''' </summary>
Module SK_ModEqIssue

    ''' <summary>
    ''' Proposes the next free issue number when the form opens.
    ''' </summary>
    Public Sub Sk_PrepareEqIssueForm(ByVal frm As Object)
        On Error Resume Next
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "Eqissue", Cn, "", "")
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Adds the equipment in Text2 with the quantity in Text9 to the grid, then clears both for the
    ''' next item. An equipment already in the grid is refused.
    ''' </summary>
    Public Sub Sk_FillEqissuegrid(ByVal frm As Object)
        On Error Resume Next
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        If frm.Text2.Text.Trim = "" Or SK_Strvalidate(frm.Text2, frm.Text7, "Sno", "Name", "Eqmaster", Cn, "") = False Then
            MsgBox("Please Enter Equipment Name ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text2.Focus()
            Exit Sub
        End If
        Cn.Close()
        If Val(frm.Text9.Text) = 0 Then
            MsgBox("Please Enter Quantity ???", MsgBoxStyle.Information)
            frm.Text9.Focus()
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To frm.dg.Rows.Count - 1
            If Val(frm.dg.Item(2, i).Value) = Val(frm.Text7.Text) Then
                MsgBox("Duplicate Equipment Not Allowed ???", MsgBoxStyle.Information)
                frm.Text2.Focus()
                Exit Sub
            End If
        Next
        frm.dg.Rows.Add(frm.Text2.Text.Trim, Val(frm.Text9.Text), Val(frm.Text7.Text))
        frm.Label8.Text = frm.dg.Rows.Count
        frm.Text2.Text = ""
        frm.Text7.Text = ""
        frm.Text9.Text = ""
        frm.Text2.Focus()
    End Sub

    ''' <summary>
    ''' Takes the current grid row back into the entry boxes and removes it from the grid, so the item
    ''' can be changed and added again.
    ''' </summary>
    Public Sub Sk_RemoveEqissueGridItem(ByVal frm As Object)
        On Error Resume Next
        Dim r As Integer = frm.dg.CurrentRow.Index
        If r >= 0 Then
            frm.Text2.Text = frm.dg.Item(0, r).Value.ToString
            frm.Text9.Text = frm.dg.Item(1, r).Value.ToString
            frm.Text7.Text = frm.dg.Item(2, r).Value.ToString
            frm.dg.Rows.RemoveAt(r)
            frm.Label8.Text = frm.dg.Rows.Count
            frm.Text2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves the issue after a Yes confirmation. The item rows of the number are deleted and written
    ''' again from the grid; the header row is inserted or updated. After a new issue Text1 moves on to
    ''' the next free number.
    ''' </summary>
    Public Sub SK_AcceptEqissueno(ByVal frm As Object)
        On Error Resume Next
        If frm.Text1.Text.Trim = "" Then
            MsgBox("Please Enter Issue No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If Val(frm.Text1.Text) = 0 Then
            MsgBox("Issue No. Cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        Dim IDate As Date = Sk_EqIssueDate(frm.MaskEdBox1.Text)
        If IDate = Date.MinValue Then
            MsgBox("Please Enter Valid Issue Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
            Exit Sub
        End If
        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        If frm.Text4.Text.Trim = "" Or SK_Strvalidate(frm.Text4, frm.Text8, "Sno", "Sname", "Department", Cn, "") = False Then
            MsgBox("Please Enter Department ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text4.Focus()
            Exit Sub
        End If
        If frm.dg.Rows.Count = 0 Then
            MsgBox("Please Enter Equipment Detail ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Caption As String = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&", so "&Modify" reads "Modify".
        If MsgBox(Space(4) & Mid(Caption, 2, Caption.Length) & " !!! " & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Equipment Issue") <> MsgBoxResult.Yes Then
            Cn.Close()
            Exit Sub
        End If

        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From Eqissuedetail Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Dim i As Integer
        For i = 0 To frm.dg.Rows.Count - 1
            Cmd = New OleDbCommand("Insert Into Eqissuedetail (Sno, Slno, Equipment, Qty) Values (?, ?, ?, ?)", Con)
            Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
            Cmd.Parameters.AddWithValue("?", i + 1)
            Cmd.Parameters.AddWithValue("?", Val(frm.dg.Item(2, i).Value))
            Cmd.Parameters.AddWithValue("?", Val(frm.dg.Item(1, i).Value))
            Cmd.ExecuteNonQuery()
        Next

        Cmd = New OleDbCommand("Select Count(*) From Eqissue Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        If CInt(Cmd.ExecuteScalar()) > 0 Then
            Cmd = New OleDbCommand("Update Eqissue Set Sdate = ?, Department = ?, noofitems = ?, Remarks = ? Where Val(Sno) = ?", Con)
        Else
            Cmd = New OleDbCommand("Insert Into Eqissue (Sdate, Department, noofitems, Remarks, Sno) Values (?, ?, ?, ?, ?)", Con)
        End If
        Cmd.Parameters.AddWithValue("?", IDate)
        Cmd.Parameters.AddWithValue("?", Val(frm.Text8.Text))
        Cmd.Parameters.AddWithValue("?", frm.dg.Rows.Count)
        Cmd.Parameters.AddWithValue("?", frm.Text5.Text.Trim)
        Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
        Cmd.ExecuteNonQuery()
        Con.Close()

        If Caption = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "Eqissue", Cn, "", "")
            frm.Text4.Focus()
        Else
            frm.Text1.Focus()
        End If
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the issue in Text1 and its items (the form has asked for confirmation), then sets Text1
    ''' again so the form reloads the (now empty) number.
    ''' </summary>
    Public Sub SK_DeleteEqissueno(ByVal frm As Object)
        On Error Resume Next
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From Eqissuedetail Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Cmd = New OleDbCommand("Delete From Eqissue Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Con.Close()

        Dim No As String = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = No
        frm.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the issue whose number is in Text1 with its items. The boxes and the grid are cleared
    ''' first, so a number with no stored issue leaves them blank with the "&amp;Accept" caption; the
    ''' date is then left as it is.
    ''' </summary>
    Public Sub SK_GetPrevEqissueno(ByVal frm As Object)
        On Error Resume Next
        frm.Text4.Text = ""
        frm.Text8.Text = ""
        frm.Text2.Text = ""
        frm.Text7.Text = ""
        frm.Text9.Text = ""
        frm.Text5.Text = ""
        frm.dg.Rows.Clear()
        frm.Label8.Text = "0"
        frm.Command2.Text = "&Accept"
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Da As New OleDbDataAdapter("Select Eqissue.*, Department.Sname From Eqissue Left Join Department On Eqissue.Department = Department.Sno Where Val(Eqissue.Sno) = ?", Con)
        Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Dim Dt As New DataTable
        Da.Fill(Dt)
        If Dt.Rows.Count > 0 Then
            If Not IsDBNull(Dt.Rows(0)("Sdate")) Then frm.MaskEdBox1.Text = Format(Dt.Rows(0)("Sdate"), "dd/MM/yyyy")
            frm.Text4.Text = Dt.Rows(0)("Sname").ToString
            frm.Text8.Text = Dt.Rows(0)("Department").ToString
            frm.Text5.Text = Dt.Rows(0)("Remarks").ToString
            frm.Command2.Text = "&Modify"

            Dim Dd As New DataTable
            Da = New OleDbDataAdapter("Select Eqissuedetail.Equipment, Eqissuedetail.Qty, Eqmaster.Name From Eqissuedetail Left Join Eqmaster On Eqissuedetail.Equipment = Eqmaster.Sno Where Val(Eqissuedetail.Sno) = ? Order By Eqissuedetail.Slno", Con)
            Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
            Da.Fill(Dd)
            Dim i As Integer
            For i = 0 To Dd.Rows.Count - 1
                frm.dg.Rows.Add(Dd.Rows(i)("Name").ToString, Dd.Rows(i)("Qty").ToString, Dd.Rows(i)("Equipment").ToString)
            Next
            frm.Label8.Text = frm.dg.Rows.Count
            Dd.Dispose()
        End If
        Dt.Dispose()
        Con.Close()
    End Sub

    ''' <summary>
    ''' The date in a dd/MM/yyyy box, or Date.MinValue when the box holds no valid date.
    ''' </summary>
    Private Function Sk_EqIssueDate(ByVal P_Text As String) As Date
        Dim Parts As String() = P_Text.Trim.Split("/"c)
        If Parts.Length <> 3 Then Return Date.MinValue
        Try
            Return New Date(CInt(Val(Parts(2))), CInt(Val(Parts(1))), CInt(Val(Parts(0))))
        Catch
            Return Date.MinValue
        End Try
    End Function

End Module
