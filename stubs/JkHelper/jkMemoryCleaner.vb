' Stands in for jk.Helper.Utility.jkMemoryCleaner (the helper the forms call on closing to free memory).
Namespace jk.Helper.Utility

    Public Class jkMemoryCleaner

        ' Asks the runtime to collect what the closed form left behind.
        Public Sub FlushMem()
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
        End Sub

    End Class

End Namespace
