' Reports whether a production number already belongs to another ProdBMR record by comparing the
' first matching row's Sno with the caller's own Sno.
Imports System.Data.OleDb

Partial Module SK_ModProdStartBMRdetail

    Function Sk_DuplicateProdStartBMRdetail(ByRef P_Sno As Object, ByRef P_Prodstart As Object) As Boolean
        Dim Myconn As OleDb.OleDbConnection, Myda As OleDb.OleDbDataAdapter, Mydt As DataTable, Myco As OleDb.OleDbCommand
        Dim STR As String
        Dim FLAG_DUPLICATE As Boolean, MaxKeyID As Integer, Mycount As Integer

        Myco = New OleDb.OleDbCommand
        Myda = New OleDb.OleDbDataAdapter
        Myconn = New OleDb.OleDbConnection
        Mydt = New DataTable
        Myconn.ConnectionString = PmsConMfg
        Try
        Myconn.Open()

        FLAG_DUPLICATE = False
      
        ' Zero, blank or non-numeric numbers skip the lookup, so the result stays False.
        If Val(P_Prodstart) > 0 Then
            STR = "Select * From ProdBMR Where Val(Prodno) = ?"
            Myda.SelectCommand = New OleDb.OleDbCommand(STR, Myconn)
            Myda.SelectCommand.Parameters.AddWithValue("?", LTrim(RTrim(P_Prodstart)))
            Myda.Fill(Mydt)
            Mycount = Mydt.Rows.Count
            If Mycount > 0 Then
                ' With P_Sno 5, a matching row with Sno 5 is the caller's own record (False),
                ' while Sno 3 marks a duplicate (True).
                MaxKeyID = Mydt.Rows(0).Item("Sno")
                If Val(MaxKeyID) <> Val(P_Sno) Then
                    FLAG_DUPLICATE = True
                End If
            End If
            Mydt.Dispose()
        End If


        Finally
        ' This runs even when the query throws, and the exception still propagates.
        Myconn.Close()
        End Try
        Sk_DuplicateProdStartBMRdetail = FLAG_DUPLICATE

    End Function

End Module
