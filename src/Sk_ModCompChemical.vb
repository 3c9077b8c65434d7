' Shows a form as a modal dialog on behalf of one control, then gives focus back to that control.
' The control is a tab stop while the dialog is open, and it gets its old setting back afterwards.
' Errors are skipped throughout.
Option Compare Text
Imports Microsoft.VisualBasic.Compatibility.VB6
Module Sk_ModCompChemical
    Public Function SK_MasterForm(ByRef P_Ctrl As Control, ByRef P_Frm As Form, Optional ByRef P_Type As Integer = 0)
        On Error Resume Next
        Dim EnableBtn As Boolean = P_Ctrl.TabStop
        Dim CtrlText As String
        Dim Frm As Form
        If P_Ctrl.TabStop = False Then P_Ctrl.TabStop = True
        CtrlText = P_Ctrl.Text
        Frm = P_Frm
        ' With type 1, the form is centred on the primary screen before it is shown.
        If P_Type = 1 Then
            P_Frm.Top = TwipsToPixelsY((PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - PixelsToTwipsY(P_Frm.Height)) / 2)
            P_Frm.Left = TwipsToPixelsX((PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - PixelsToTwipsX(P_Frm.Width)) / 2)
        End If
        P_Frm.ShowDialog()
        ' If the control's text was blank before, it keeps whatever the dialog wrote. Otherwise
        ' its earlier text, trimmed, is put back.
        If CtrlText.Trim() <> "" Then P_Ctrl.Text = CtrlText.Trim()
        CtrlText = ""
        P_Ctrl.Focus()
        If EnableBtn = False Then P_Ctrl.TabStop = False
        EnableBtn = False
        CtrlText = Nothing
    End Function
End Module
