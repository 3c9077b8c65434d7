Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Single-column pick list driven by Sk_Selectionwindow (query) and Sk_SelectionwindowTx (comma
''' list). A pick leaves column 0 of the current row in Text1 with Text2 empty; Escape and Create
''' New leave Text2 = "5". It closes by setting DialogResult: on Mono a modal form that is only hidden
''' leaves its opener disabled.
''' </summary>
Partial Class Sk_FrmSelectionJK
    Inherits System.Windows.Forms.Form

    Private Sub Sk_FrmSelectionJK_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Label1 holds the box's text, already searched for. Text1 starts with it, so Escape from
        ' Sk_SelectionwindowTx (which always writes Text1 back) leaves the box as it was.
        Text1.Text = Label1.Text
        Label1.Text = ""
    End Sub

    ''' <summary>
    ''' Enter takes the current row and closes the list. Other characters go to the search text
    ''' in Label1 (Backspace drops the last one).
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        If eventArgs.keyAscii = 13 Then
            Text1.Text = MSHFlexGrid1.get_TextMatrix(MSHFlexGrid1.Row, 0)
            DialogResult = DialogResult.OK
        ElseIf eventArgs.keyAscii <> 27 Then
            Call Sk_Setsearchtext(MSHFlexGrid1, Text1, Label1, eventArgs.keyAscii, Frame1)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes with code 5. F2 narrows the list by a criteria and Alt+F2 reloads it from
    ''' the query kept in the grid's Tag.
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        If eventArgs.keyCode = 27 Then
            Text2.Text = "5"
            DialogResult = DialogResult.Cancel
        ElseIf eventArgs.keyCode = 113 Then
            Call Sk_ResetSelectionWnd(eventArgs.shift, eventArgs.keyCode, MSHFlexGrid1)
        End If
    End Sub

    Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
        On Error Resume Next
        Text1.Text = MSHFlexGrid1.get_TextMatrix(MSHFlexGrid1.Row, 0)
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Hands the list over to the create-new callback the opener gave (for products, the one the
    ''' host stores through Main.Set_ProductCreateHandler), with this window as owner, then closes
    ''' with code 5 so the box keeps its text. Without a callback the related master form is
    ''' opened through Sk_SelWndMasterCreation.
    ''' </summary>
    Private Sub ButtonCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonCreateNew.Click
        If P_SelWndCreateNewAction IsNot Nothing Then
            P_SelWndCreateNewAction.Invoke(Me)
            Text2.Text = "5"
            Hide()
        Else
            Call Sk_SelWndMasterCreation(MSHFlexGrid1)
        End If
    End Sub
End Class
