' Drives a form for a product group type record with three group entries. Each entry pairs a name
' box with a number box, a button and a grid: txtDetailName1 with txtDetailNo1, Command1 and
' MSHFlexGrid1; txtDetailName2 with txtDetailNo2, Command2 and AxMSHFlexGrid1; txtDetailName3 with
' txtDetailNo3, command3 and AxMSHFlexGrid2. A name is picked from the [Group] table through
' Sk_MultiColSelectionWindow and checked with SK_Strvalidate, which also runs on Validating, so
' focus stays in the box until the name passes. Each button fills its grid, and Enter or a double
' click in a grid removes an item through the matching JK_Remove routine. Loading and deleting
' both resize the three grids before calling JK_GetProdGroupTypeSno. Almost every handler starts
' with On Error Resume Next, so a failing call is skipped and the next statement still runs.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' The grids are ActiveX MSHFlexGrid controls, so their key events carry VB6-style keyCode, shift
''' and keyAscii values rather than WinForms key arguments.
''' </summary>
Public Class JK_FrmProdGroupTypeJK
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Untyped, so under Option Strict Off it is an Object. One field serves all three name boxes:
    ''' each GotFocus saves that box's color here and the matching LostFocus writes it back, so it
    ''' only ever holds the color saved by the latest GotFocus.
    ''' </summary>
    Dim BkColor
    Const WM_CLOSE As Int32 = &H10
    ''' <summary>
    ''' Runs for every close path, including BtnReject and the Alt shortcut. The close is cancelled
    ''' whenever SK_UnloadForm, given CheckBox1 and the prompt text, returns False, and in that case
    ''' FormClosed and its memory flush do not run.
    ''' </summary>
    Private Sub JK_FrmProdGroupTypeJK_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        If SK_UnloadForm(CheckBox1, "Reject ???") = False Then e.Cancel = True
    End Sub


    ''' <summary>
    ''' Every form-level key press goes to RejectValidate together with CheckBox1; the name boxes'
    ''' own KeyPress handlers run separately from this one.
    ''' </summary>
    Private Sub JK_FrmProdGroupTypeJK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        RejectValidate(e, CheckBox1)
    End Sub

    Private Sub JK_FrmProdGroupTypeJK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' With CausesValidation off, moving focus to BtnReject does not raise Validating on a name
        ' box. The user can therefore still reject while a box holds a name that SK_Strvalidate
        ' refuses and that would otherwise keep focus.
        BtnReject.CausesValidation = False
        ' The three grids are resized before JK_GetProdGroupTypeSno runs; BtnDelete_Click repeats
        ' this same order after a delete.
        JK_ResizeRowMeterialsGroupGrid(Me)
        JK_ResizePackMeterialsGroupGrid(Me)
        JK_ResizeFinishedMeterialsGroupGrid(Me)
        JK_GetProdGroupTypeSno(Me)
        ' Sets the form to RGB 255, 224, 192; the nested CType calls just yield those three
        ' integers.
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    End Sub


    ''' <summary>
    ''' Opens the group list on every double click, even when the box already holds a valid name.
    ''' SK_Strvalidate then runs again so that txtDetailNo1 follows whatever name is now in the box.
    ''' </summary>
    Private Sub txtDetailName1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName1.DoubleClick
        On Error Resume Next
        Dim WhereClause As String
        Dim Header As String
        Dim width As String
        Dim datatype As String
        ' Header, width and datatype are comma lists with one entry per selected column, so
        ' "1000,3000" gives gno a width of 1000 and groupname a width of 3000. A column added to
        ' the query needs a matching entry in each list.
        Header = "GNO,GROUPNAME"
        width = "1000,3000"
        datatype = "1,1"
        WhereClause = "select gno,groupname from [Group] Order By groupname"
        Sk_MultiColSelectionWindow(txtDetailName1, WhereClause, G_Con, Command1, Header, width, datatype, 1, 0, Nothing, "LIST OF GROUP", 0, 1, WhereClause, 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtDetailName1, txtDetailNo1, "gno", "groupname", "[group]", G_Con, "")
        ' A new SK_FrmMulticolSelectionJK replaces the shared selection form after each use, so
        ' the next lookup starts from a fresh instance.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        WhereClause = Nothing
        Header = Nothing
        width = Nothing
        datatype = Nothing
    End Sub

    Private Sub txtDetailName1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName1.GotFocus
        On Error Resume Next
        ' Selecting all the text lets typing replace the current name. The box's color is saved in
        ' BkColor before the box turns lime.
        txtDetailName1.SelectAll()
        BkColor = txtDetailName1.BackColor
        txtDetailName1.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub txtDetailName1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDetailName1.KeyDown
        On Error Resume Next
        ' Ctrl+A or F9 jumps to row 1, column 0 of MSHFlexGrid1. The grid's KeyDownEvent maps the
        ' same keys back to this box.
        If (e.Control = True And e.KeyCode = Keys.A) Or e.KeyCode = Keys.F9 Then
            MSHFlexGrid1.Row = 1
            MSHFlexGrid1.Col = 0
            MSHFlexGrid1.Focus()
        End If
        ' Escape moves down to the next name box. Keyb then sees every key, including the ones
        ' handled above.
        If e.KeyCode = Keys.Escape Then txtDetailName2.Focus()
        Keyb(e)
    End Sub
    Private Sub txtDetailName1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetailName1.KeyPress
        On Error Resume Next
        Dim WhereClause As String

        ' Only this box upper-cases letters. Codes 97 to 122 are a to z, so typing "g" (103)
        ' becomes "G". Option Strict Off is what lets the String returned by ToUpper go back into
        ' the Char KeyChar.
        If VB.Asc(e.KeyChar) >= 97 And VB.Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If

        ' Keys.Enter is 13, which is also the code of the carriage-return char, so this branch
        ' runs when Enter is pressed.
        If VB.Asc(e.KeyChar) = Keys.Enter Then
            ' VB's Or does not short-circuit, so SK_Strvalidate runs even for a blank box. The
            ' list opens when the box is blank or the name fails; otherwise KeyF handles the
            ' Enter.
            If txtDetailName1.Text.Trim = "" Or SK_Strvalidate(txtDetailName1, txtDetailNo1, "gno", "groupname", "[group]", G_Con, "") = False Then
                Dim Header As String
                Dim width As String
                Dim datatype As String
                Header = "GNO,GROUPNAME"
                width = "1000,3000"
                datatype = "1,1"
                WhereClause = "select gno,groupname from [Group] Order By groupname"
                Sk_MultiColSelectionWindow(txtDetailName1, WhereClause, G_Con, Command1, Header, width, datatype, 1, 0, Nothing, "LIST OF GROUP", 0, 1, WhereClause, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtDetailName1, txtDetailNo1, "gno", "groupname", "[group]", G_Con, "")
                Header = Nothing
                width = Nothing
                datatype = Nothing
            Else
                KeyF(e)
            End If
        End If
        ' This sits outside the Enter branch, so it runs after every key press in the box, not
        ' only after a lookup.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        WhereClause = Nothing
    End Sub
    Private Sub txtDetailName1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName1.LostFocus
        On Error Resume Next
        ' Restores the color saved by the latest GotFocus of any name box.
        txtDetailName1.BackColor = BkColor
    End Sub


    ''' <summary>
    ''' Same lookup as txtDetailName1's double click, but this one is tied to Command2 and
    ''' txtDetailNo2.
    ''' </summary>
    Private Sub txtDetailName2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName2.DoubleClick
        On Error Resume Next
        Dim WhereClause As String
        Dim Header As String
        Dim width As String
        Dim datatype As String
        Header = "GNO,GROUPNAME"
        width = "1000,3000"
        datatype = "1,1"
        WhereClause = "select gno,groupname from [Group] Order By groupname"
        Sk_MultiColSelectionWindow(txtDetailName2, WhereClause, G_Con, Command2, Header, width, datatype, 1, 0, Nothing, "LIST OF GROUP", 0, 1, WhereClause, 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtDetailName2, txtDetailNo2, "gno", "groupname", "[group]", G_Con, "")
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        WhereClause = Nothing
        Header = Nothing
        width = Nothing
        datatype = Nothing
    End Sub

    Private Sub txtDetailName2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName2.GotFocus
        On Error Resume Next
        txtDetailName2.SelectAll()
        BkColor = txtDetailName2.BackColor
        txtDetailName2.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub txtDetailName2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDetailName2.KeyDown
        On Error Resume Next
        ' Ctrl+A or F9 goes to row 1, column 0 of AxMSHFlexGrid1, and Escape moves on to
        ' txtDetailName3.
        If (e.Control = True And e.KeyCode = Keys.A) Or e.KeyCode = Keys.F9 Then
            AxMSHFlexGrid1.Row = 1
            AxMSHFlexGrid1.Col = 0
            AxMSHFlexGrid1.Focus()
        End If
        If e.KeyCode = Keys.Escape Then txtDetailName3.Focus()
        Keyb(e)
    End Sub
    Private Sub txtDetailName2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetailName2.KeyPress
        On Error Resume Next
        Dim WhereClause As String
        ' Unlike txtDetailName1, letters are not upper-cased here. Enter opens the list for a
        ' blank or failing name, and otherwise KeyF takes the key.
        If VB.Asc(e.KeyChar) = Keys.Enter Then
            If txtDetailName2.Text.Trim = "" Or SK_Strvalidate(txtDetailName2, txtDetailNo2, "gno", "groupname", "[group]", G_Con, "") = False Then
                Dim Header As String
                Dim width As String
                Dim datatype As String
                Header = "GNO,GROUPNAME"
                width = "1000,3000"
                datatype = "1,1"
                WhereClause = "select gno,groupname from [Group] Order By groupname"
                Sk_MultiColSelectionWindow(txtDetailName2, WhereClause, G_Con, Command2, Header, width, datatype, 1, 0, Nothing, "LIST OF GROUP", 0, 1, WhereClause, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtDetailName2, txtDetailNo2, "gno", "groupname", "[group]", G_Con, "")
                Header = Nothing
                width = Nothing
                datatype = Nothing
                WhereClause = Nothing
            Else
                KeyF(e)
            End If
        End If
        ' Runs on every key press, not just on Enter.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub
    Private Sub txtDetailName2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName2.LostFocus
        On Error Resume Next
        txtDetailName2.BackColor = BkColor
    End Sub


    ''' <summary>
    ''' Same lookup again, this time tied to command3 and txtDetailNo3.
    ''' </summary>
    Private Sub txtDetailName3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName3.DoubleClick
        On Error Resume Next
        Dim WhereClause As String
        Dim Header As String
        Dim width As String
        Dim datatype As String
        Header = "GNO,GROUPNAME"
        width = "1000,3000"
        datatype = "1,1"
        WhereClause = "select gno,groupname from [Group] Order By groupname"
        Sk_MultiColSelectionWindow(txtDetailName3, WhereClause, G_Con, command3, Header, width, datatype, 1, 0, Nothing, "LIST OF GROUP", 0, 1, WhereClause, 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtDetailName3, txtDetailNo3, "gno", "groupname", "[group]", G_Con, "")
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        WhereClause = Nothing
        Header = Nothing
        width = Nothing
        datatype = Nothing
    End Sub

    Private Sub txtDetailName3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName3.GotFocus
        On Error Resume Next
        txtDetailName3.SelectAll()
        BkColor = txtDetailName3.BackColor
        txtDetailName3.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub txtDetailName3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDetailName3.KeyDown
        On Error Resume Next
        ' Escape leaves the last name box for BtnAccept rather than for another box. Ctrl+A or F9
        ' goes to AxMSHFlexGrid2 instead.
        If e.KeyCode = Keys.Escape Then BtnAccept.Focus()

        If (e.Control = True And e.KeyCode = Keys.A) Or e.KeyCode = Keys.F9 Then
            AxMSHFlexGrid2.Row = 1
            AxMSHFlexGrid2.Col = 0
            AxMSHFlexGrid2.Focus()
        End If
        Keyb(e)
    End Sub
    Private Sub txtDetailName3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetailName3.KeyPress
        On Error Resume Next
        Dim WhereClause As String
        ' Same Enter rule as the other boxes: the list opens for a blank or failing name, and KeyF
        ' handles the key otherwise. Letters keep their case here.
        If VB.Asc(e.KeyChar) = Keys.Enter Then
            If txtDetailName3.Text.Trim = "" Or SK_Strvalidate(txtDetailName3, txtDetailNo3, "gno", "groupname", "[group]", G_Con, "") = False Then
                Dim Header As String
                Dim width As String
                Dim datatype As String
                Header = "GNO,GROUPNAME"
                width = "1000,3000"
                datatype = "1,1"
                WhereClause = "select gno,groupname from [Group] Order By groupname"
                Sk_MultiColSelectionWindow(txtDetailName3, WhereClause, G_Con, command3, Header, width, datatype, 1, 0, Nothing, "LIST OF GROUP", 0, 1, WhereClause, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtDetailName3, txtDetailNo3, "gno", "groupname", "[group]", G_Con, "")
                Header = Nothing
                width = Nothing
                datatype = Nothing
                WhereClause = Nothing
            Else
                KeyF(e)
            End If
        End If
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub
    Private Sub txtDetailName3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName3.LostFocus
        On Error Resume Next
        txtDetailName3.BackColor = BkColor
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' There is no error trap here, so an exception from JK_FillRowMeterialsGroupGrid reaches
        ' the caller. Command2 and command3 fill their own entries the same way.
        JK_FillRowMeterialsGroupGrid(Me)
    End Sub


    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        ' Hands the whole form to JK_AcceptProdGroupTypeSno; this handler also has no error trap.
        JK_AcceptProdGroupTypeSno(Me)
    End Sub

    Private Sub command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles command3.Click
        JK_FillFinishedMeterialsGroupGrid(Me)
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        ' Because of On Error Resume Next, the grids are resized and reloaded even if the delete
        ' call fails.
        JK_DeleteProdGroupTypeSno(Me)
        JK_ResizeRowMeterialsGroupGrid(Me)
        JK_ResizePackMeterialsGroupGrid(Me)
        JK_ResizeFinishedMeterialsGroupGrid(Me)
        JK_GetProdGroupTypeSno(Me)
    End Sub

    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        ' Disabling AutoValidate stops a name box's Validating from cancelling the close.
        ' FormClosing still asks SK_UnloadForm before the form goes.
        AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Close()
    End Sub


    Private Sub MSHFlexGrid1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.DblClick
        On Error Resume Next
        ' A double click and Enter both remove the current item through
        ' JK_RemoveRowMeterialsGroupGridItem.
        JK_RemoveRowMeterialsGroupGridItem(Me)
    End Sub
    Private Sub MSHFlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.EnterCell
        On Error Resume Next
        ' Row 0 is left alone. Only rows from 1 upward get the lime cell highlight, which matches
        ' the Row > 0 checks in LeaveCell and LostFocus.
        If MSHFlexGrid1.Row > 0 Then
            MSHFlexGrid1.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub
    Private Sub MSHFlexGrid1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.GotFocus
        On Error Resume Next
        If MSHFlexGrid1.Row > 0 Then
            MSHFlexGrid1.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub
    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        If e.keyCode = Keys.Escape Then txtDetailName1.Focus()
        ' In this ActiveX event, shift is a bit mask in which 2 means Ctrl alone; keyCode 65 is A
        ' and 120 is F9. Ctrl+A or F9 therefore returns to txtDetailName1, mirroring the shortcut
        ' that brought focus here.
        If (e.shift = 2 And e.keyCode = 65) Or e.keyCode = 120 Then txtDetailName1.Focus()
    End Sub
    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        ' keyAscii 13 is Enter.
        If e.keyAscii = 13 Then
            JK_RemoveRowMeterialsGroupGridItem(Me)
        End If
    End Sub
    Private Sub MSHFlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.LeaveCell
        On Error Resume Next
        If MSHFlexGrid1.Row > 0 Then
            ' Paints the cell being left back to the grid's own BackColor, so only the current
            ' cell stays lime.
            MSHFlexGrid1.CellBackColor = MSHFlexGrid1.BackColor
        End If
    End Sub
    Private Sub MSHFlexGrid1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.LostFocus
        On Error Resume Next
        If MSHFlexGrid1.Row > 0 Then
            MSHFlexGrid1.CellBackColor = MSHFlexGrid1.BackColor
        End If
    End Sub

    Private Sub AxMSHFlexGrid1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid1.DblClick
        On Error Resume Next
        ' AxMSHFlexGrid1 belongs to the second entry: items are removed through
        ' JK_RemovePackMeterialsGroupGridItem, and its keys return focus to txtDetailName2.
        JK_RemovePackMeterialsGroupGridItem(Me)
    End Sub
    Private Sub AxMSHFlexGrid1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid1.Enter
    End Sub
    Private Sub AxMSHFlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid1.EnterCell
        On Error Resume Next
        If AxMSHFlexGrid1.Row > 0 Then
            AxMSHFlexGrid1.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub
    Private Sub AxMSHFlexGrid1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid1.GotFocus
        On Error Resume Next
        If AxMSHFlexGrid1.Row > 0 Then
            AxMSHFlexGrid1.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub
    Private Sub AxMSHFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles AxMSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        ' Escape, Ctrl+A (shift 2 with keyCode 65) or F9 (120) all return focus to txtDetailName2.
        If e.keyCode = Keys.Escape Then txtDetailName2.Focus()
        If (e.shift = 2 And e.keyCode = 65) Or e.keyCode = 120 Then txtDetailName2.Focus()
    End Sub
    Private Sub AxMSHFlexGrid1_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles AxMSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        If e.keyAscii = 13 Then
            JK_RemovePackMeterialsGroupGridItem(Me)
        End If
    End Sub
    Private Sub AxMSHFlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid1.LeaveCell
        On Error Resume Next
        If AxMSHFlexGrid1.Row > 0 Then
            AxMSHFlexGrid1.CellBackColor = AxMSHFlexGrid1.BackColor
        End If
    End Sub
    Private Sub AxMSHFlexGrid1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid1.LostFocus
        On Error Resume Next
        If AxMSHFlexGrid1.Row > 0 Then
            AxMSHFlexGrid1.CellBackColor = AxMSHFlexGrid1.BackColor
        End If
    End Sub

    Private Sub AxMSHFlexGrid2_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid2.DblClick
        On Error Resume Next
        ' AxMSHFlexGrid2 belongs to the third entry and removes items through
        ' JK_RemoveFinishedMeterialsGroupGridItem.
        JK_RemoveFinishedMeterialsGroupGridItem(Me)
    End Sub


    Private Sub AxMSHFlexGrid2_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid2.EnterCell
        On Error Resume Next
        If AxMSHFlexGrid2.Row > 0 Then
            AxMSHFlexGrid2.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub
    Private Sub AxMSHFlexGrid2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid2.GotFocus
        On Error Resume Next
        If AxMSHFlexGrid2.Row > 0 Then
            AxMSHFlexGrid2.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub

    Private Sub AxMSHFlexGrid2_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles AxMSHFlexGrid2.KeyDownEvent
        On Error Resume Next
        If e.keyCode = Keys.Escape Then txtDetailName3.Focus()
        ' Escape, Ctrl+A or F9 return focus to txtDetailName3, the box whose own Ctrl+A or F9
        ' shortcut leads here.
        If (e.shift = 2 And e.keyCode = 65) Or e.keyCode = 120 Then txtDetailName3.Focus()
    End Sub
    Private Sub AxMSHFlexGrid2_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles AxMSHFlexGrid2.KeyPressEvent
        On Error Resume Next
        If e.keyAscii = 13 Then
            JK_RemoveFinishedMeterialsGroupGridItem(Me)
        End If
    End Sub
    ''' <summary>
    ''' One handler serves both LeaveCell and LostFocus, which the other two grids split into
    ''' separate handlers.
    ''' </summary>
    Private Sub AxMSHFlexGrid2_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSHFlexGrid2.LeaveCell, AxMSHFlexGrid2.LostFocus
        On Error Resume Next
        If AxMSHFlexGrid2.Row > 0 Then
            AxMSHFlexGrid2.CellBackColor = AxMSHFlexGrid2.BackColor
        End If
    End Sub

    Private Sub BtnAccept_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        ' Each button turns red while it has focus, and its Leave handler sets it back.
        BtnAccept.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub BtnDelete_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub BtnReject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub command3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles command3.Enter
        On Error Resume Next
        command3.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub BtnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        ' Escape from BtnAccept, BtnDelete, BtnReject or Command1 goes to txtDetailName1. Command2
        ' and command3 send focus to their own entries' boxes instead.
        If e.KeyCode = Keys.Escape Then txtDetailName1.Focus()
    End Sub
    Private Sub BtnAccept_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        ' OLE colors are stored as BGR, so &HFF00 puts 255 in the green byte and 0 in red and
        ' blue, which gives pure green.
        BtnAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then txtDetailName1.Focus()
    End Sub
    Private Sub BtnDelete_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub BtnReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then txtDetailName1.Focus()
    End Sub
    Private Sub BtnReject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then txtDetailName1.Focus()
    End Sub
    Private Sub Command1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub command3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles command3.KeyDown
        On Error Resume Next
        ' command3 belongs to the third entry, so Escape returns to txtDetailName3.
        If e.KeyCode = Keys.Escape Then txtDetailName3.Focus()
    End Sub
    Private Sub command3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles command3.Leave
        On Error Resume Next
        command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub


    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' The second entry's button calls JK_FillPackMeterialsGroupGrid, the Pack routine whose
        ' removal counterpart is used by AxMSHFlexGrid1. It has no error trap.
        JK_FillPackMeterialsGroupGrid(Me)
    End Sub


    Private Sub Command2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        ' Command2 belongs to the second entry, so Escape returns to txtDetailName2.
        If e.KeyCode = Keys.Escape Then txtDetailName2.Focus()
    End Sub
    Private Sub Command2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub txtDetailName1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDetailName1.Validating
        On Error Resume Next
        ' Cancelling keeps focus in the box until SK_Strvalidate accepts its name. BtnReject's
        ' CausesValidation and AutoValidate settings let the form close anyway.
        If SK_Strvalidate(txtDetailName1, txtDetailNo1, "gno", "groupname", "[group]", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtDetailName2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDetailName2.Validating
        On Error Resume Next
        ' Same rule as the first box, applied to the second name and txtDetailNo2.
        If SK_Strvalidate(txtDetailName2, txtDetailNo2, "gno", "groupname", "[group]", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtDetailName3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDetailName3.Validating
        On Error Resume Next
        ' Same rule again, applied to the third name and txtDetailNo3.
        If SK_Strvalidate(txtDetailName3, txtDetailNo3, "gno", "groupname", "[group]", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub JK_FrmProdGroupTypeJK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next

        ' Alt+R or Alt+F3 runs the same code as clicking BtnReject, including turning AutoValidate
        ' off.
        If e.Alt = True And (e.KeyCode = Keys.R Or e.KeyCode = Keys.F3) Then
            BtnReject_Click(BtnReject, New System.EventArgs)
        Else

        End If
    End Sub

    Private Sub txtDetailName1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailName1.TextChanged

    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs only when FormClosing has not cancelled the close. A new jkMemoryCleaner is created
        ' each time and FlushMem is called on it.
        Dim Mem As New jkMemoryCleaner
        Mem.FlushMem()
    End Sub

End Class
