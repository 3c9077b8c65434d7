Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Criteria box for the F2 filter of the pick lists (JK_GetSelectionCreteria and
''' Sk_GetSelectionCreteria): terms separated by ":" are typed in Text1. Enter closes with the
''' text; Escape empties it first, so no filter is applied.
''' </summary>
Partial Class Sk_FrmcreteriaJK
    Inherits System.Windows.Forms.Form

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            eventArgs.SuppressKeyPress = True
            Close()
        ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            eventArgs.SuppressKeyPress = True
            Text1.Text = ""
            Close()
        End If
    End Sub
End Class
