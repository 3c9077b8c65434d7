Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Product analysis master routines for SK_frmProdAnalysismaster, each working on the form passed in:
''' Text1 holds the number, Text2 the analysis name, the boxes Check1 (Raw Material), Check2
''' (Finished), Check3 (Pack Material), Check7 (D.M. Water) and Check4 (For Other) what it is required
''' for, Command2 the Accept/Modify caption and dg the list of analyses.
''' </summary>
Module SK_ModProdAnalysis

    ''' <summary>
    ''' Saves the analysis after a Yes confirmation: a number not yet stored inserts a row, a stored one
    ''' is updated. An analysis is active on the pack and water result screens when it is marked for
    ''' them; a new one takes its number as its position on those screens.
    ''' </summary>
    Public Sub SK_AcceptProdAnalysisno(ByVal frm As Object)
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
            MsgBox("Please Enter Analysis Name ???", MsgBoxStyle.Information)
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Cn As New ADODB.Connection
        Cn.Open(PmsConMfg)
        If SK_DplRecord("Sno", "Sname", "ProdAnalysismaster", frm.Text1.Text, frm.Text2.Text, Cn) = True Then
            MsgBox("Duplicate Name Not Allowed ???", MsgBoxStyle.Information)
            Cn.Close()
            frm.Text2.Focus()
            Exit Sub
        End If

        Dim Caption As String = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&", so "&Modify" reads "Modify".
        If MsgBox(Space(4) & Mid(Caption, 2, Caption.Length) & " !!! " & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Prod Analysis Master") <> MsgBoxResult.Yes Then
            Cn.Close()
            Exit Sub
        End If

        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Select Count(*) From ProdAnalysismaster Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Dim IsNew As Boolean = (CInt(Cmd.ExecuteScalar()) = 0)
        If Not IsNew Then
            Cmd = New OleDbCommand("Update ProdAnalysismaster Set Sname = ?, ForRaw = ?, ForFineshed = ?, ForPack = ?, ForDMWater = ?, forother = ?, ActivePack = ?, ActiveWater = ? Where Val(Sno) = ?", Con)
        Else
            Cmd = New OleDbCommand("Insert Into ProdAnalysismaster (Sname, ForRaw, ForFineshed, ForPack, ForDMWater, forother, ActivePack, ActiveWater, Sno, PackPos, WaterPos) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", Con)
        End If
        Cmd.Parameters.AddWithValue("?", frm.Text2.Text.Trim)
        Cmd.Parameters.AddWithValue("?", frm.Check1.Checked)
        Cmd.Parameters.AddWithValue("?", frm.Check2.Checked)
        Cmd.Parameters.AddWithValue("?", frm.Check3.Checked)
        Cmd.Parameters.AddWithValue("?", frm.Check7.Checked)
        Cmd.Parameters.AddWithValue("?", frm.Check4.Checked)
        Cmd.Parameters.AddWithValue("?", frm.Check3.Checked)
        Cmd.Parameters.AddWithValue("?", frm.Check7.Checked)
        Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
        If IsNew Then
            Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
            Cmd.Parameters.AddWithValue("?", Val(frm.Text1.Text))
        End If
        Cmd.ExecuteNonQuery()
        Con.Close()

        If Caption = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "ProdAnalysismaster", Cn, "", "")
            frm.Text2.Focus()
        Else
            frm.Text1.Focus()
        End If
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the analysis in Text1 after a Yes confirmation, then sets Text1 again so the form
    ''' reloads the (now empty) number.
    ''' </summary>
    Public Sub SK_DeleteProdAnalysisno(ByVal frm As Object)
        On Error Resume Next
        If MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Cmd As New OleDbCommand("Delete From ProdAnalysismaster Where Val(Sno) = ?", Con)
        Cmd.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Cmd.ExecuteNonQuery()
        Con.Close()

        Dim No As String = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = No
        frm.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the analysis whose number is in Text1. The name and the five boxes are cleared first, so a
    ''' number with no stored row leaves them blank with the "&amp;Accept" caption.
    ''' </summary>
    Public Sub SK_GetPrevProdAnalysisno(ByVal frm As Object)
        On Error Resume Next
        frm.Text2.Text = ""
        frm.Check1.Checked = False
        frm.Check2.Checked = False
        frm.Check3.Checked = False
        frm.Check7.Checked = False
        frm.Check4.Checked = False
        frm.Command2.Text = "&Accept"
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Da As New OleDbDataAdapter("Select * From ProdAnalysismaster Where Val(Sno) = ?", Con)
        Da.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        Dim Dt As New DataTable
        Da.Fill(Dt)
        If Dt.Rows.Count > 0 Then
            frm.Text2.Text = Dt.Rows(0)("Sname").ToString
            frm.Check1.Checked = Sk_AnalysisFlag(Dt.Rows(0)("ForRaw"))
            frm.Check2.Checked = Sk_AnalysisFlag(Dt.Rows(0)("ForFineshed"))
            frm.Check3.Checked = Sk_AnalysisFlag(Dt.Rows(0)("ForPack"))
            frm.Check7.Checked = Sk_AnalysisFlag(Dt.Rows(0)("ForDMWater"))
            frm.Check4.Checked = Sk_AnalysisFlag(Dt.Rows(0)("forother"))
            frm.Command2.Text = "&Modify"
        End If
        Dt.Dispose()
        Con.Close()
    End Sub

    ''' <summary>
    ''' Fills dg with every analysis (number, name, what it is required for) and shows it. The required
    ''' for column names each marked use, joined by ", ".
    ''' </summary>
    Public Sub Sk_ProdAnalysisGrid(ByVal frm As Object)
        On Error Resume Next
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()
        Dim Con As New OleDbConnection(PmsConMfg)
        Con.Open()
        Dim Da As New OleDbDataAdapter("Select * From ProdAnalysismaster Order By Sno", Con)
        Dim Dt As New DataTable
        Da.Fill(Dt)
        Dim i As Integer
        For i = 0 To Dt.Rows.Count - 1
            Dim ReqFor As String = ""
            If Sk_AnalysisFlag(Dt.Rows(i)("ForRaw")) Then ReqFor = ReqFor & ", Raw Material"
            If Sk_AnalysisFlag(Dt.Rows(i)("ForFineshed")) Then ReqFor = ReqFor & ", Finished"
            If Sk_AnalysisFlag(Dt.Rows(i)("ForPack")) Then ReqFor = ReqFor & ", Pack Material"
            If Sk_AnalysisFlag(Dt.Rows(i)("ForDMWater")) Then ReqFor = ReqFor & ", D.M. Water"
            If Sk_AnalysisFlag(Dt.Rows(i)("forother")) Then ReqFor = ReqFor & ", Other Materials"
            If ReqFor <> "" Then ReqFor = ReqFor.Substring(2)
            frm.dg.Rows.Add(Dt.Rows(i)("Sno").ToString, Dt.Rows(i)("Sname").ToString, ReqFor)
        Next
        Dt.Dispose()
        Con.Close()
        frm.dg.Visible = True
        frm.dg.BringToFront()
    End Sub

    ''' <summary>
    ''' A yes/no column as read back: Null counts as No.
    ''' </summary>
    Private Function Sk_AnalysisFlag(ByVal P_Value As Object) As Boolean
        If IsDBNull(P_Value) OrElse P_Value Is Nothing Then Return False
        Return CBool(P_Value)
    End Function

End Module
