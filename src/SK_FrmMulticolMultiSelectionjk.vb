' A pick-list form built around an MSHFlexGrid in which a row counts as ticked when its column 1
' evaluates to 1. Clicks on column 0 and every key pressed in the grid go to
' Sk_ModSelection.SK_MultiSelection. Enter builds the result into Text1 from the column named by
' Label9 and then closes the form. On the purchase order form, column 4 can be edited in place
' through the floating txtMover box, and its ticked values are joined into txtQty. A timer keeps
' Label6, Label7 and Label8 in step with the grid's row count and scroll position.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports PMS_IEAUTO4.ClsMem
Partial Class SK_FrmMulticolMultiSelectionjk
    Inherits System.Windows.Forms.Form

    Private Sub SK_FrmMulticolMultiSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Label1.Text = ""
        Me.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(224, Byte), CType(192, Byte))
    End Sub

    Private Sub MSHFlexGrid1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.ClickEvent
        On Error Resume Next
        ' Mouse clicks reuse the keyboard path: a click on column 0 of a data row is sent as
        ' Space, and a click on the header row (row 0) is sent as F3, both through
        ' SK_MultiSelection.
        If Me.MSHFlexGrid1.MouseCol = 0 Then
            If Me.MSHFlexGrid1.MouseRow > 0 Then
                Call Sk_ModSelection.SK_MultiSelection(Me, System.Windows.Forms.Keys.Space, Me.MSHFlexGrid1)
            Else
                Call Sk_ModSelection.SK_MultiSelection(Me, System.Windows.Forms.Keys.F3, Me.MSHFlexGrid1)
            End If
        End If
    End Sub

    Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
        On Error Resume Next
        ' A double-click on column 0 is left to the click handler. On any other column it hands
        ' Sk_Setsearchtext the Enter code (13) and closes the form.
        If Me.MSHFlexGrid1.MouseCol > 0 Then
            Call Sk_Setsearchtext(Me.MSHFlexGrid1, Me.Text1, Me.Label1, Asc(vbCr), Me.Frame1)
            Me.Close()
        End If
    End Sub

    Private Sub MSHFlexGrid1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.Enter
        On Error Resume Next
        ' &HFF00& is an OLE colour (BGR order) that paints the current cell green. SelChange uses
        ' the same colour, and LeaveCell restores system colour &H80000005, the window background.
        Me.MSHFlexGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
        Me.Label1.Text = ""
    End Sub

    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next

        ' Escape closes the form but still reaches the selection call below.
        If eventArgs.keyCode = 27 Then
            Close()
            Text2.Text = "5"
        End If
        Call Sk_ModSelection.SK_MultiSelection(Me, eventArgs.keyCode, Me.MSHFlexGrid1)
        ' Label10 acts as a switch: any non-blank text enables the extra window reset and is
        ' passed to it along with Image1.
        If Label10.Text.Trim <> "" Then
            Call Sk_ResetMultiColMultiSelectionWnd(eventArgs.shift, eventArgs.keyCode, Me.MSHFlexGrid1, Label10.Text, Image1)
        End If

        ' The codes are Up (38), Down (40), PageDown (34) and PageUp (33). While chkOrd is ticked,
        ' Text1.Tag follows column 2 of the row the cursor lands on.
        If eventArgs.keyCode = 38 Or eventArgs.keyCode = 40 Or eventArgs.keyCode = 34 Or eventArgs.keyCode = 33 Then
            If chkOrd.CheckState = System.Windows.Forms.CheckState.Checked Then
                Text1.Tag = Me.MSHFlexGrid1.get_TextMatrix(Me.MSHFlexGrid1.Row, 2)
            End If
        End If

        ' 113 is F2, and the handler acts on it only when no Shift, Ctrl or Alt is held.
        If eventArgs.keyCode = 113 And eventArgs.shift = 0 Then
            Text1.Tag = Sk_ResetSelectionWndUnv_MultiSel(eventArgs.shift, eventArgs.keyCode, Me.MSHFlexGrid1)
        End If
    End Sub

    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        Dim I As Object

        ' On the purchase order form, Enter on column 4 opens the quantity editor and returns
        ' before the code that would close the picker. Enter on any other column first gathers the
        ' column-4 values of the ticked rows into txtQty.
        If Me.lblFrmName.Text = "PMS_PurOrderForm" Then
            If Me.MSHFlexGrid1.Col = 4 Then
                If eventArgs.keyAscii = 13 Then Me.RJTxtboxLocation()
                Exit Sub
            Else
                If eventArgs.keyAscii = 13 Then
                    Me.txtQty.Text = Sk_MultiColSelStrQty(Me.MSHFlexGrid1, 4)
                End If
            End If
        End If

        ' Space is kept out of the search-text handling. Every other character, including Enter,
        ' is passed to Sk_Setsearchtext.
        If eventArgs.keyAscii <> Keys.Space Then
            Call Sk_Setsearchtext(Me.MSHFlexGrid1, Me.Text1, Me.Label1, eventArgs.keyAscii, Me.Frame1)
        End If

        Dim lngTgtRow As Integer

        lngTgtRow = Me.MSHFlexGrid1.Row
        ' Label9 holds the column number whose ticked values Sk_MultiColSelStr gathers into Text1.
        I = Me.Label9.Text
        If eventArgs.keyAscii = 13 Then
            Me.Text1.Text = Sk_MultiColSelStr(Me.MSHFlexGrid1, I)
        End If

        ' Text1 is filled above before the form closes, so it holds the result once the picker is
        ' gone.
        If eventArgs.keyAscii = 13 Then
            Me.Close()
        End If

        I = Nothing
        lngTgtRow = Nothing
    End Sub

    ''' <summary>
    ''' Scans data rows 1 to Rows-1 and keeps each row whose column 1 gives Val = 1. It joins the
    ''' trimmed P_Col cells of those rows with commas. For example, ticked rows with column-4 values
    ''' "5 " and "2" give "5,2". With no ticked rows, or only a header row, the result is "".
    ''' </summary>
    Public Function Sk_MultiColSelStrQty(ByRef P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef P_Col As Object) As Object
        On Error Resume Next
        'p_col Is column number which want to be selected
        Dim strA$, i%

        strA = ""
        For i = 1 To P_Tgt.Rows - 1
            If Val(P_Tgt.get_TextMatrix(i, 1)) = 1 Then
                If strA = "" Then
                    strA = P_Tgt.get_TextMatrix(i, P_Col).Trim
                Else
                    strA = strA & "," & P_Tgt.get_TextMatrix(i, P_Col).Trim
                End If
            End If
        Next

        Sk_MultiColSelStrQty = strA
        strA = Nothing
        i = Nothing
    End Function

    Public Function RJTxtboxLocation() As Object
        On Error Resume Next

        Dim YQ As Integer
        Dim l_MaxLen As Integer
        Dim iRow As Integer, iCol As Integer
        Dim lngColNo As Integer

        ' Does nothing unless there is at least one data row and the current column is 4.
        If Me.MSHFlexGrid1.Rows > 1 Then
            If Me.MSHFlexGrid1.Col = 4 Then
                YQ = Me.MSHFlexGrid1.Row
                lngColNo = Me.MSHFlexGrid1.Col

                Me.txtMover.MaxLength = 0
                iRow = YQ
                iCol = lngColNo
                Me.MSHFlexGrid1.Row = iRow
                Me.MSHFlexGrid1.Col = iCol
                Me.txtMover.Text = Me.MSHFlexGrid1.get_TextMatrix(iRow, iCol)
                ' Cell metrics are in twips and control positions in pixels. Top is offset by +100
                ' then -10 twips, and Left by +60 twips. For example, CellTop 300 gives 390 twips,
                ' which is 26 pixels at 15 twips per pixel.
                Me.txtMover.Top = TwipsToPixelsY(Me.MSHFlexGrid1.CellTop + 100)
                Me.txtMover.Top = TwipsToPixelsY(PixelsToTwipsY(Me.txtMover.Top) - 10)
                Me.txtMover.Left = TwipsToPixelsX(MSHFlexGrid1.CellLeft)
                Me.txtMover.Left = TwipsToPixelsX(PixelsToTwipsX(Me.txtMover.Left) + 60)
                Me.txtMover.Height = TwipsToPixelsY(Me.MSHFlexGrid1.CellHeight)
                Me.txtMover.Width = TwipsToPixelsX(Me.MSHFlexGrid1.CellWidth)
                Me.txtMover.Visible = True
                ' The whole value is preselected so that typing replaces it.
                Me.txtMover.SelectionStart = 0
                Me.txtMover.SelectionLength = Me.txtMover.Text.Length
                Me.txtMover.MaxLength = l_MaxLen
                Me.txtMover.BringToFront()
                Me.txtMover.Focus()
            End If
        End If

        l_MaxLen = 0
        iRow = 0
        iCol = 0
        YQ = 0
        lngColNo = 0
    End Function
    Private Sub MSHFlexGrid1_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.LeaveCell
        On Error Resume Next
        Me.MSHFlexGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
    End Sub

    Private Sub MSHFlexGrid1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseMoveEvent) Handles MSHFlexGrid1.MouseMoveEvent
        On Error Resume Next
    End Sub

    Private Sub MSHFlexGrid1_SelChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.SelChange
        On Error Resume Next
        Me.MSHFlexGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Dim lngShift As Integer
        Dim lngUnity As Integer
        Dim lngTens As Integer
        Dim lngTTop As Integer

        ' Label8 holds the data-row count, which excludes the header. Label7 gets the rows
        ' scrolled above (TopRow-1). Label6 gets Label8 minus (TopRow+12). For example, with
        ' Rows=51 and TopRow=5, the labels read 50, 4 and 33. Negative results show as "0".
        If Val(Label8.Text) <> Me.MSHFlexGrid1.Rows - 1 Then Label8.Text = Me.MSHFlexGrid1.Rows - 1
        lngTTop = Me.MSHFlexGrid1.TopRow
        lngTens = Val(lngTTop) - 1
        lngUnity = Val(Label8.Text) - (Val(lngTTop) + 12)
        lngShift = Val(lngTens)

        ' lngTens is reused here, so from this point it holds the rows-below figure rather than
        ' TopRow-1.
        lngTens = Val(lngUnity)

        If Val(Label6.Text) <> lngTens Then
            If Val(lngTens) < 0 Then
                Label6.Text = "0"
            Else
                Label6.Text = lngTens
            End If
        End If

        If Val(Label7.Text) <> lngShift Then
            If Val(lngShift) < 0 Then
                Label7.Text = "0"
            Else
                Label7.Text = lngShift
            End If
        End If

        lngUnity = Nothing
        lngTens = Nothing
        lngShift = Nothing
        lngTTop = Nothing
    End Sub

    Private Sub txtMover_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtMover.KeyDown
        On Error Resume Next
        Dim YR As Integer

        ' Down writes the editor text into the current cell and hides the editor. It moves one row
        ' down unless already on the last row, in which case it stays put.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Down Then
            YR = Me.MSHFlexGrid1.Row
            If YR < Me.MSHFlexGrid1.Rows - 1 Then
                Me.MSHFlexGrid1.Text = Me.txtMover.Text
                Me.MSHFlexGrid1.Row = YR + 1
                Me.txtMover.Text = ""
                Me.txtMover.Visible = False
                Me.MSHFlexGrid1.Focus()
            Else
                Me.MSHFlexGrid1.Text = Me.txtMover.Text
                Me.MSHFlexGrid1.Row = YR
                Me.txtMover.Text = ""
                Me.txtMover.Visible = False
                Me.MSHFlexGrid1.Focus()
            End If
        ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Up Then
            YR = Me.MSHFlexGrid1.Row
            ' On row 0, Up does nothing: the text is not written back and the editor stays
            ' visible.
            If YR > 0 Then
                Me.MSHFlexGrid1.Text = Me.txtMover.Text
                Me.MSHFlexGrid1.Row = YR - 1
                Me.txtMover.Text = ""
                Me.txtMover.Visible = False
                Me.MSHFlexGrid1.Focus()
            End If
        End If
        YR = 0
    End Sub
    Private Sub txtMover_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMover.KeyPress
        On Error Resume Next
        Dim YR As Integer

        Call KeyValidate(eventArgs)

        ' Enter commits only when the grid's current column is 4. It writes into column 4 of the
        ' current row and hides the editor without clearing its text.
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Return Then
            YR = Me.MSHFlexGrid1.Row
            If Me.MSHFlexGrid1.Col = 4 Then
                Me.MSHFlexGrid1.set_TextMatrix(YR, 4, Me.txtMover.Text)
                Me.txtMover.Visible = False
                Me.MSHFlexGrid1.Focus()
            End If
        End If
    End Sub

    Private Sub txtMover_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMover.Leave
        On Error Resume Next

        ' Leaving the editor hides it, except when the grid's current column is 6.
        If Me.MSHFlexGrid1.Col = 6 Then
            Exit Sub
        Else
            Me.txtMover.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Runs on every way the form closes, including Escape, double-click, Enter and lblClose.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim JK As New jkMemoryCleaner
        JK.FlushMem()
    End Sub
    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClose.Click
        Me.Close()
    End Sub
End Class
