Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Multi-column pick list driven by Sk_MultiColSelectionWindow (and the JK copies of it), which
''' fill MSHFlexGrid1 and park their options in the labels. A pick leaves the value of the return
''' column (Label9) in Text1 with Text2 empty; Escape leaves Text2 = "5", so the box keeps its text.
''' It closes by setting DialogResult: on Mono a modal form that is only hidden leaves its opener disabled.
''' </summary>
Partial Class SK_FrmMulticolSelectionJK
    Inherits System.Windows.Forms.Form

    Private Sub SK_FrmMulticolSelectionJK_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The opener has already searched for the box's text; typing starts a new search.
        Label1.Text = ""
    End Sub

    ''' <summary>
    ''' Enter takes the return column of the current row and closes the list. Other characters
    ''' go to the search text in Label1 (Backspace drops the last one).
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        If eventArgs.keyAscii = 13 Then
            Text1.Text = MSHFlexGrid1.get_TextMatrix(MSHFlexGrid1.Row, Val(Label9.Text))
            DialogResult = DialogResult.OK
        ElseIf eventArgs.keyAscii <> 27 Then
            Call Sk_Setsearchtext(MSHFlexGrid1, Text1, Label1, eventArgs.keyAscii, Frame1)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes with code 5. F2 narrows the list by a criteria on the current column and
    ''' Alt+F2 brings the whole list back; Label11 keeps "sql[::]criteria" for the box's Tag.
    ''' Insert opens the related master form, when the opener named one.
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        Select Case eventArgs.keyCode
            Case 27
                Text2.Text = "5"
                DialogResult = DialogResult.Cancel
            Case 113
                Call JK_ResetSelectionWnd(eventArgs.shift, eventArgs.keyCode, MSHFlexGrid1, Label11, 1, Label11.Tag)
                Label8.Text = MSHFlexGrid1.Rows - 1
            Case 45
                Call Sk_SelWndMasterCreation(MSHFlexGrid1)
        End Select
    End Sub

    Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
        On Error Resume Next
        Text1.Text = MSHFlexGrid1.get_TextMatrix(MSHFlexGrid1.Row, Val(Label9.Text))
        DialogResult = DialogResult.OK
    End Sub
End Class
