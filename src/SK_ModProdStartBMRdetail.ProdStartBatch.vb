' Looks up a single ProdStart row by the numeric value of its Sno and copies its batch number,
' protocol name, batch size and five dates onto a late-bound form. The form's controls are cleared
' first, so when no row matches they stay blank. The three resize subs at the end have empty
' bodies.
Imports System.Data.OleDb

Partial Module SK_ModProdStartBMRdetail

    Public Function Sk_GetBMRProdnodetail(ByVal frm As Object, ByRef P_Prodno As Object)

        Dim oCmd As New OleDb.OleDbCommand
        Dim oDa As New OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim oDs As New DataTable
        Dim qry As String
        Dim N As Integer
        oCon.ConnectionString = common.PmsConMfg
        oCon.Open()
        frm.Text15.Text = ""
        frm.Text16.Text = ""
        frm.Text6.Text = ""
        ' Each masked box has its mask removed, its text cleared, then its mask restored. Boxes 3
        ' to 5 take day/month/year and boxes 6 and 7 only month/year.
        frm.MaskedBox3.Mask = ""
        frm.MaskedBox3.Text = ""
        frm.MaskedBox3.Mask = "##/##/####"
        frm.MaskedBox4.Mask = ""
        frm.MaskedBox4.Text = ""
        frm.MaskedBox4.Mask = "##/##/####"
        frm.MaskedBox5.Mask = ""
        frm.MaskedBox5.Text = ""
        frm.MaskedBox5.Mask = "##/##/####"
        frm.MaskedBox6.Mask = ""
        frm.MaskedBox6.Text = ""
        frm.MaskedBox6.Mask = "##/####"
        frm.MaskedBox7.Mask = ""
        frm.MaskedBox7.Text = ""
        frm.MaskedBox7.Mask = "##/####"
        ' Val(Sno) compares the numeric value of the stored text, so a Sno of "007" matches a
        ' P_Prodno of 7.
        qry = "Select * From ProdStart Where Val(Sno) = ?"
        oDa.SelectCommand = New OleDbCommand(qry, oCon)
        oDa.SelectCommand.Parameters.AddWithValue("?", P_Prodno & "")
        oDa.Fill(oDs)
        N = oDs.Rows.Count
        ' Only the first row is read if several rows share the same numeric Sno.
        If N > 0 Then

            If IsDBNull(oDs.Rows(0)("Batchno")) = False Then
                frm.Text15.Text = oDs.Rows(0)("Batchno").ToString
            Else
                frm.Text15.Text = ""
            End If

            If IsDBNull(oDs.Rows(0)("Protocolname")) = False Then
                frm.Text6.Text = oDs.Rows(0)("Protocolname").ToString
            Else
                frm.Text6.Text = ""
            End If


            If IsDBNull(oDs.Rows(0)("BatchSize")) = False Then
                frm.Text16.Text = oDs.Rows(0)("BatchSize").ToString
            Else
                frm.Text16.Text = ""
            End If

            If IsDBNull(oDs.Rows(0)("Sdate")) = False Then
                ' Dates are reformatted to fit the masks: a Sdate on day 5 of month 3 shows as
                ' 05/03/yyyy. MfgDate and expDate below drop the day and show as 03/yyyy.
                frm.MaskedBox3.Text = Format(CDate(oDs.Rows(0)("Sdate")), "dd/MM/yyyy").ToString
            Else
                frm.MaskedBox3.Text = ""
            End If

            If IsDBNull(oDs.Rows(0)("CommDate")) = False Then
                frm.MaskedBox4.Text = Format(CDate(oDs.Rows(0)("CommDate")), "dd/MM/yyyy").ToString
            Else
                frm.MaskedBox4.Text = ""
            End If

            If IsDBNull(oDs.Rows(0)("CompleteDate")) = False Then
                frm.MaskedBox5.Text = Format(CDate(oDs.Rows(0)("CompleteDate")), "dd/MM/yyyy").ToString
            Else
                frm.MaskedBox5.Text = ""
            End If

            If IsDBNull(oDs.Rows(0)("MfgDate")) = False Then
                frm.MaskedBox6.Text = Format(CDate(oDs.Rows(0)("MfgDate")), "MM/yyyy").ToString
            Else
                frm.MaskedBox6.Text = ""
            End If

            If IsDBNull(oDs.Rows(0)("expDate")) = False Then
                frm.MaskedBox7.Text = Format(CDate(oDs.Rows(0)("expDate")), "MM/yyyy").ToString
            Else
                frm.MaskedBox7.Text = ""
            End If

        End If
        ' The function sets no return value, so its only effect is on the form's controls.
        oDs.Dispose()
        oCon.Close()

    End Function
    ''' <summary>
    ''' Empty, like the two subs after it, so calling it has no effect.
    ''' </summary>
    Public Sub Sk_ResizeProdBMREqdetailGrid()
    End Sub
    Public Sub Sk_ResizeProdBMRReqdetailGrid()
    End Sub
    Public Sub Sk_ResizeProdBMRMFGdetailGrid()
    End Sub
End Module
