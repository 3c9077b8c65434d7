''' <summary>
''' Sums one numeric column of a DataGridView. Each row's cell in P_Col is read with Val, and null
''' cells count as zero. The total is returned as text with two decimals, so 12.5 and 30 give
''' "42.50".
''' </summary>
Public Class Sk_ModTargetPlan
    Public Function Sk_GetTgtPlanTotalPer(ByVal P_Tgt As DataGridView, ByVal P_Col As Integer)
        On Error Resume Next
        Dim MyTotal As Double = 0
        Dim r As Integer
        Dim TargetPercentage As Double = 0
        For r = 0 To P_Tgt.Rows.Count - 1
            If IsDBNull(P_Tgt.Item(P_Col, r).Value) Then
                TargetPercentage = 0
            Else
                TargetPercentage = Val(P_Tgt.Item(P_Col, r).Value)
            End If
            MyTotal = Val(MyTotal) + Val(TargetPercentage)
        Next
        Sk_GetTgtPlanTotalPer = Format(Val(MyTotal), "########0.00")
        MyTotal = 0
        r = 0
        TargetPercentage = 0
    End Function
End Class
