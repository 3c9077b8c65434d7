Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Narration master ("N master"): the phrases of table NMaster in MSHFlexGrid1, edited in place
''' through Text2 by the routines of Sk_ModNMaster, which work on the form held in Sk_FrmNmaster.
''' Opened as a dialog by NMasterCall / GetNMaster it is also the phrase picker: Enter sets
''' TextBox1 to 1 and closes, Escape sets it to 0. Check1 is set when the list holds the values
''' of the caller's own table (Shift+F2) rather than phrases; these are not edited.
''' </summary>
Partial Class Sk_FrmNmasterJK
    Inherits System.Windows.Forms.Form

    Private Sub Sk_FrmNmasterJK_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Sk_FrmNmaster = Me
        ' Opened from the menu (not as a dialog) the list shows every phrase.
        If Not Modal Then Call SK_NmasterGrid(New KeyEventArgs(Keys.F2 Or Keys.Alt), "", "")
    End Sub

    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        Select Case eventArgs.keyAscii
            Case 13
                Call PickOrEdit()
            Case 27
                TextBox1.Text = "0"
                Close()
            Case 8
                Call SetnmastersearchText()
                Call SK_Resetgridtext(MSHFlexGrid1, Label1.Text)
            Case Is >= 32
                Label1.Text = UCase(Label1.Text & Chr(eventArgs.keyAscii))
                Call SK_Resetgridtext(MSHFlexGrid1, Label1.Text)
        End Select
    End Sub

    ''' <summary>
    ''' F2 edits the current phrase in Text2, Delete removes it, Ctrl+Z undoes the last edit of
    ''' the row.
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        If Check1.Checked Then Exit Sub
        Select Case eventArgs.keyCode
            Case Keys.F2
                Call EditNmasterNDetail()
            Case Keys.Delete
                Call DeleteNmasterNDetail()
            Case Keys.Z
                If eventArgs.shift = 2 Then Call SK_NM_UndoNmasteredit()
        End Select
    End Sub

    Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
        On Error Resume Next
        Call PickOrEdit()
    End Sub

    ''' <summary>
    ''' As a picker the current phrase is taken; from the menu it is opened for editing.
    ''' </summary>
    Private Sub PickOrEdit()
        If Modal Then
            TextBox1.Text = "1"
            Close()
        ElseIf Not Check1.Checked Then
            Call EditNmasterNDetail()
        End If
    End Sub

    ''' <summary>
    ''' In the editor Enter saves (an emptied phrase is offered for deletion), Escape cancels, Up
    ''' and Down move the editor to the row above or below.
    ''' </summary>
    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.Return
                eventArgs.SuppressKeyPress = True
                Call UpdateNmasterNDetail()
            Case System.Windows.Forms.Keys.Escape
                eventArgs.SuppressKeyPress = True
                Call CancelupdateNmasterNDetail()
            Case System.Windows.Forms.Keys.Down
                Call EditdownNmasterNdetail()
            Case System.Windows.Forms.Keys.Up
                Call EditUpNmasterNdetail()
        End Select
    End Sub
End Class
