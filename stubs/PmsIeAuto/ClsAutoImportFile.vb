' Stands in for PMS_IEAUTO4.ClsAutoImportFile (the host's import/export library), which the product levels tell of a deleted code.
Namespace PMS_IEAUTO4

    Public Class ClsAutoImportFile

        ' The host drops the code from its list of modified codes for the next export; there is no such list here.
        Public Sub dmDelModifiedCodeFrom_XMLList(ByVal Code As String, ByVal Key As String)
        End Sub

    End Class

End Namespace
