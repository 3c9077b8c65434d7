Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Single-column tick list driven by jk_SelectionwindowTx_multi: column 0 the tick picture,
''' column 1 the 0/1 flag, column 2 the item. Space ticks a row and F3 all rows (SK_MultiSelection);
''' Enter leaves the ticked items, comma-joined, in Text1.
''' </summary>
Partial Class SK_FrmMultiSelectionjk
    Inherits System.Windows.Forms.Form

    Private Sub SK_FrmMultiSelectionjk_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The opener always writes Text1 back into the box, so Text1 starts with the box's text
        ' (held in Label1) and Escape leaves the box as it was.
        Text1.Text = Label1.Text
        Label1.Text = ""
    End Sub

    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        If eventArgs.keyCode = System.Windows.Forms.Keys.Escape Then
            Text2.Text = "5"
            Close()
        Else
            Call SK_MultiSelection(Me, eventArgs.keyCode, MSHFlexGrid1)
        End If
    End Sub

    ''' <summary>
    ''' Enter takes the ticked items and closes the list. Space is left to ticking; other
    ''' characters go to the search text in Label1.
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        If eventArgs.keyAscii = 13 Then
            Text1.Text = Sk_MultiSelStr(MSHFlexGrid1)
            Close()
        ElseIf eventArgs.keyAscii <> 27 And eventArgs.keyAscii <> 32 Then
            Call Sk_Setsearchtext(MSHFlexGrid1, Text1, Label1, eventArgs.keyAscii, Frame1)
        End If
    End Sub

    ''' <summary>
    ''' A click on the tick column ticks that row, or every row when it is the header.
    ''' </summary>
    Private Sub MSHFlexGrid1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.ClickEvent
        On Error Resume Next
        If MSHFlexGrid1.MouseCol = 0 Then
            If MSHFlexGrid1.MouseRow > 0 Then
                Call SK_MultiSelection(Me, System.Windows.Forms.Keys.Space, MSHFlexGrid1)
            Else
                Call SK_MultiSelection(Me, System.Windows.Forms.Keys.F3, MSHFlexGrid1)
            End If
        End If
    End Sub

    Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
        On Error Resume Next
        If MSHFlexGrid1.MouseCol > 0 Then
            Text1.Text = Sk_MultiSelStr(MSHFlexGrid1)
            Close()
        End If
    End Sub
End Class
