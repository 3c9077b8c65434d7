' Maintains three product group lists, for raw ("R"), pack ("P") and finished ("F") materials,
' each built from a name box (Text1/Text2/Text3), a paired box (Text4/Text5/Text6), an OK button
' and a grid (dg1/dg2/dg3), all handed to shared module helpers together with the type letter and
' the shared id box. A group name is entered by typing or through a lookup window over the [Group]
' table, then checked by SK_Strvalidate, which also receives the paired box. Editing a grid row
' moves its values back into the boxes, removes it through Sk_RemoveProdGroupType and records the
' row index in id for the next OK. Accept runs the OK step for every filled name box and then
' closes the form.
Option Compare Text
Friend Class Sk_FrmISlipProdGroup
	Inherits System.Windows.Forms.Form
	
	Dim AllowResize As Boolean = True
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' The letter "R" selects the raw list; id is the single box shared by all three lists, so
		' a row index left there by any of the edit routines reaches whichever OK button is
		' pressed next.
		Call Sk_FillProdGroupTypeGrid(dg1, Text1, Text4, "R", id)
	End Sub
	Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
		On Error Resume Next
		' Focused buttons turn red and the Leave handlers restore their resting colour, so the red
		' button shows where focus is.
		Command1.BackColor = System.Drawing.Color.Red
	End Sub
	Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
		On Error Resume Next
		Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Call Sk_FillProdGroupTypeGrid(dg2, Text2, Text5, "P", id)
	End Sub
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		On Error Resume Next
		Command2.BackColor = System.Drawing.Color.Red
	End Sub
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Call Sk_FillProdGroupTypeGrid(dg3, Text3, Text6, "F", id)
	End Sub
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
		Command3.BackColor = System.Drawing.Color.Red
	End Sub
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	Private Sub CommandAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandAccept.Click
        Dim ReturnVal As Boolean = False
        Dim GridValidated As Boolean = False

        ' A grid that already holds rows counts as enough to accept, even when every name box is
        ' blank.
        If (dg1.Rows.Count > 0) Or _
           (dg2.Rows.Count > 0) Or _
           (dg3.Rows.Count > 0) Then
            GridValidated = True
        End If

        ' The nested Nots reduce to "all three name boxes blank and no grid has rows"; for example
        ' Text3 = "OIL" with the other two blank makes Not(Text3 blank) true, so the whole test is
        ' false and the confirmation is shown.
        If Not (Not (Text1.Text.Trim() = "" And Text2.Text.Trim() = "") Or _
                                   Not (Text3.Text.Trim() = "")) And _
                                   (Not GridValidated) Then
            MsgBox("Please select Group Name before accepting.", MsgBoxStyle.Information)
            Text1.Focus()
        Else
            If MsgBox("Accept ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Group Type") = MsgBoxResult.Yes Then
                ' In a single-line If, both statements after Then belong to the condition, so
                ' ReturnVal becomes True only when that box was filled and its OK handler ran.
                If Text1.Text.Trim() <> "" Then Call Command1_Click(Command1, New System.EventArgs()) : ReturnVal = True
                If Text2.Text.Trim() <> "" Then Call Command2_Click(Command2, New System.EventArgs()) : ReturnVal = True
                If Text3.Text.Trim() <> "" Then Call Command3_Click(Command3, New System.EventArgs()) : ReturnVal = True
                ' Automatic validation is switched off before closing so that a Validating handler
                ' whose SK_Strvalidate check fails cannot cancel the close.
                If ReturnVal OrElse GridValidated Then Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable : Me.Close()
            End If
        End If
	End Sub
	Private Sub CommandAccept_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandAccept.Enter
		On Error Resume Next
		CommandAccept.BackColor = System.Drawing.Color.Red
	End Sub
	Private Sub CommandAccept_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandAccept.Leave
		On Error Resume Next
		CommandAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		On Error Resume Next
		Dim ans As MsgBoxResult
		ans = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Group Type")
		' The close path also disables validation first, for the same reason as in Accept.
		If ans = MsgBoxResult.Yes Then Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable : Me.Close()
	End Sub
	Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
		On Error Resume Next
		Command4.BackColor = System.Drawing.Color.Red
	End Sub
	Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
		' Escape moves focus round a loop: Text1, Text2, Text3, this button, then back to Text1.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
	End Sub
	Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
		On Error Resume Next
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	Private Sub Sk_FrmISlipProdGroup_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		On Error Resume Next
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' The character read before RejectValidate is written back afterwards, and the key is
		' marked handled only when that character is NUL.
		RejectValidate(eventArgs, Check1)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub Sk_FrmISlipProdGroup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		Command1.Text = "OK"
		Command2.Text = "OK"
		Command3.Text = "OK"
		CommandAccept.Text = "&Accept"
		ToolTip1.SetToolTip(Command1, "Save Raw Materials Group.")
		ToolTip1.SetToolTip(Command2, "Save Pack Materials Group.")
		ToolTip1.SetToolTip(Command3, "Save Finished Materials Group.")
		ToolTip1.SetToolTip(CommandAccept, "Save selected Product Group Type.")
		' Captions and tooltips are set first, and the shared preparation routine then receives
		' the finished form.
		Call Sk_PrepareProdGroupTypeForm(Me)
	End Sub

    ''' <summary>
    ''' Returns a new instance of the group master form, or Nothing if it is not found or if
    ''' creating it throws. A fresh instance is built on every lookup call, before the selection
    ''' window is opened. The entry assembly is tried first by namespace-qualified name. After that,
    ''' every loaded assembly is scanned for a type with that simple name. Both searches ignore
    ''' case. CreateInstance is passed True so that a non-public parameterless constructor can still
    ''' be used.
    ''' </summary>
    Private Function Sk_CreateProductGroupMasterForm() As Form
        Try
            Dim entryAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly
            Dim formType As Type

            If Not entryAssembly Is Nothing Then
                ' Arguments False and True mean no exception when the name is missing, and a
                ' case-insensitive match.
                formType = entryAssembly.GetType("PMSWNET.SK_frmGroupmaster", False, True)
                If Not formType Is Nothing Then
                    Return DirectCast(Activator.CreateInstance(formType, True), Form)
                End If
            End If

            For Each assembly As System.Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                Dim types As Type()
                Try
                    types = assembly.GetTypes()
                Catch ex As System.Reflection.ReflectionTypeLoadException
                    ' When some types fail to load, the exception still carries the types that did
                    ' load, with Nothing in the slots that failed; the next loop skips those
                    ' slots.
                    types = ex.Types
                End Try

                For Each type As Type In types
                    If type Is Nothing Then Continue For
                    If type.Name.Equals("SK_frmGroupmaster", System.StringComparison.OrdinalIgnoreCase) Then
                        Return DirectCast(Activator.CreateInstance(type, True), Form)
                    End If
                Next
            Next

        Catch ex As Exception
            ' Only errors outside the per-assembly GetTypes call reach this handler; after the
            ' message the function falls through and returns Nothing.
            MessageBox.Show("Product Group master form could not be loaded." & Environment.NewLine & ex.Message, "Product Group Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Nothing
    End Function
	
	Private Sub Text1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.DoubleClick
		On Error Resume Next
		Dim Query As String
		Dim con1 As ADODB.Connection
		con1 = G_Con
		' The shared selection form variable gets a new instance before each lookup, so no state
		' is carried over from an earlier lookup.
		Sk_FrmSelection = New Sk_FrmSelectionJK
		Query = "Select Groupname As B From [Group] Order By Groupname"
		' Command1 is passed as the lookup's companion button, and the master form lets the lookup
		' reach the group master.
		Sk_Selectionwindow(Text1, Query, "GROUP NAME LIST", con1, Command1, Sk_CreateProductGroupMasterForm(), Nothing)
		' The chosen name is checked again after the lookup, with Text4 passed as its paired box.
		SK_Strvalidate(Text1, Text4, "Gno", "Groupname", "[Group]", con1, "")
	End Sub
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		Text1.SelectAll()
		Text1.BackColor = System.Drawing.Color.Lime
	End Sub
	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		On Error Resume Next
		' And binds tighter than Or, so the jump to the grid fires on F9 alone or on Ctrl+A; a
		' bare A key does nothing here.
		If e.KeyCode = System.Windows.Forms.Keys.F9 Or e.KeyCode = System.Windows.Forms.Keys.A And e.Control Then
			dg1.Focus()
            ' The raised border marks which grid now has focus.
            dg1.CellBorderStyle = DataGridViewCellBorderStyle.Raised
		End If
		Call Keyb(e)
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Text2.Focus()
	End Sub
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		On Error Resume Next
		Dim con1 As ADODB.Connection
		con1 = G_Con
		' Lower-case letters 97 to 122 are converted in place, so the box only ever receives upper
		' case.
		If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
		' An apostrophe is replaced by NUL instead of being typed.
		If Asc(e.KeyChar) = 39 Then e.KeyChar = ChrW(0)
		Dim Query As String
		Sk_FrmSelection = New Sk_FrmSelectionJK
		If Asc(e.KeyChar) = 13 Then
			' Enter opens the lookup when the box is blank or the name fails the check. Only a
			' valid name goes on to KeyF.
			If Text1.Text.Trim() = "" Or Not SK_Strvalidate(Text1, Text4, "Gno", "Groupname", "[Group]", con1, "") Then
				Query = "Select Groupname As B From [Group] Order By Groupname"
				Sk_Selectionwindow(Text1, Query, "GROUP NAME LIST", con1, Command1, Sk_CreateProductGroupMasterForm(), Nothing)
				SK_Strvalidate(Text1, Text4, "Gno", "Groupname", "[Group]", con1, "")
			Else
				Call KeyF(e)
			End If
		End If
	End Sub
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		On Error Resume Next
		Text1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
	End Sub
	Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim con1 As ADODB.Connection
		con1 = G_Con
		' A name that fails the check cancels the Validating event, which keeps focus in Text1
		' while validation is enabled.
		If Not SK_Strvalidate(Text1, Text4, "Gno", "Groupname", "[Group]", con1, "") Then Cancel = True
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub Text2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.DoubleClick
		On Error Resume Next
		Dim Query As String
		Dim con1 As ADODB.Connection
		con1 = G_Con
		Sk_FrmSelection = New Sk_FrmSelectionJK
		Query = "Select Groupname As B From [Group] Order By Groupname"
		' This is the same lookup as for Text1, but wired to Text2, Text5 and Command2 for the
		' pack list.
		Sk_Selectionwindow(Text2, Query, "GROUP NAME LIST", con1, Command2, Sk_CreateProductGroupMasterForm(), Nothing)
		SK_Strvalidate(Text2, Text5, "Gno", "Groupname", "[Group]", con1, "")
	End Sub
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		On Error Resume Next
		Text2.SelectAll()
		Text2.BackColor = System.Drawing.Color.Lime
	End Sub
	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		On Error Resume Next
		If e.KeyCode = System.Windows.Forms.Keys.F9 Or e.KeyCode = System.Windows.Forms.Keys.A And e.Control Then
			dg2.Focus()
            dg2.CellBorderStyle = DataGridViewCellBorderStyle.Raised
		End If
		Call Keyb(e)
		' Escape moves on to the next name box, matching the loop that ends at the Close button.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Text3.Focus()
	End Sub
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		On Error Resume Next
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim con1 As ADODB.Connection
		con1 = G_Con
		' Subtracting 32 upper-cases a letter, for example 'b' 98 becomes 'B' 66.
		If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = KeyAscii - 32
		' The apostrophe becomes 0, which marks the key as handled further down, so nothing is
		' typed.
		If KeyAscii = 39 Then KeyAscii = 0
		If KeyAscii = 13 Then
			Dim Query As String
			Sk_FrmSelection = New Sk_FrmSelectionJK
			If Text2.Text.Trim() = "" Or Not SK_Strvalidate(Text2, Text5, "Gno", "Groupname", "[Group]", con1, "") Then
				Query = "Select Groupname As B From [Group] Order By Groupname"
				Sk_Selectionwindow(Text2, Query, "GROUP NAME LIST", con1, Command2, Sk_CreateProductGroupMasterForm(), Nothing)
				SK_Strvalidate(Text2, Text5, "Gno", "Groupname", "[Group]", con1, "")
			Else
				Call KeyF(eventArgs)
			End If
		End If
		' The possibly changed code is written back only after the Enter handling, so KeyF saw the
		' original event arguments.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		On Error Resume Next
		Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
	End Sub
	Private Sub Text2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim con1 As ADODB.Connection
		con1 = G_Con
		If Not SK_Strvalidate(Text2, Text5, "Gno", "Groupname", "[Group]", con1, "") Then Cancel = True
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub Text3_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.DoubleClick
		On Error Resume Next
		Dim Query As String
		Dim con1 As ADODB.Connection
		con1 = G_Con
		Sk_FrmSelection = New Sk_FrmSelectionJK
		Query = "Select Groupname As B From [Group] Order By Groupname"
		' This is the finished-materials lookup, wired to Text3, Text6 and Command3.
		Sk_Selectionwindow(Text3, Query, "GROUP NAME LIST", con1, Command3, Sk_CreateProductGroupMasterForm(), Nothing)
		SK_Strvalidate(Text3, Text6, "Gno", "Groupname", "[Group]", con1, "")
	End Sub
	Private Sub Text3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Enter
		On Error Resume Next
		Text3.SelectAll()
		Text3.BackColor = System.Drawing.Color.Lime
	End Sub
	Private Sub Text3_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
		On Error Resume Next
		If e.KeyCode = System.Windows.Forms.Keys.F9 Or e.KeyCode = System.Windows.Forms.Keys.A And e.Control Then
			dg3.Focus()
            dg3.CellBorderStyle = DataGridViewCellBorderStyle.Raised
		End If
		Call Keyb(e)
		' Escape from the last name box goes to the Close button, not back to Text1.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Command4.Focus()
	End Sub
	Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
		On Error Resume Next
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim con1 As ADODB.Connection
		con1 = G_Con
		If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = KeyAscii - 32
		If KeyAscii = 39 Then KeyAscii = 0
		If KeyAscii = 13 Then
			Dim Query As String
			Sk_FrmSelection = New Sk_FrmSelectionJK
			' The same Enter rule applies as for the other boxes: look up when the box is blank or
			' the name is invalid, otherwise KeyF.
			If Text3.Text.Trim() = "" Or Not SK_Strvalidate(Text3, Text6, "Gno", "Groupname", "[Group]", con1, "") Then
				Query = "Select Groupname As B From [Group] Order By Groupname"
				Sk_Selectionwindow(Text3, Query, "GROUP NAME LIST", con1, Command3, Sk_CreateProductGroupMasterForm(), Nothing)
				SK_Strvalidate(Text3, Text6, "Gno", "Groupname", "[Group]", con1, "")
			Else
				Call KeyF(eventArgs)
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
		On Error Resume Next
		Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
	End Sub
	Private Sub Text3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text3.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim con1 As ADODB.Connection
		con1 = G_Con
		If Not SK_Strvalidate(Text3, Text6, "Gno", "Groupname", "[Group]", con1, "") Then Cancel = True
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Moves the current dg1 row back into Text4 and Text1 for editing. It removes the raw entry
	''' through Sk_RemoveProdGroupType and then blanks the row. The row index is left in id, so the
	''' next Command1 call passes it to the grid filler.
	''' </summary>
	Public Sub rKEditRecordGrid()
		On Error Resume Next
		Dim Row As Integer = 0
		Row = dg1.CurrentRow.Index
		' Val of a blank or non-numeric code is 0, so rows already blanked by an earlier edit are
		' skipped; for example "" gives 0 and the routine exits before touching the boxes.
		If Val(dg1.Item(0, Row).Value) = 0 Then
			Exit Sub
		End If
		If (Not IsDBNull(dg1.Item(0, Row).Value)) Then
			Text4.Text = CStr(Val(dg1.Item(0, Row).Value))
		End If
		If (Not IsDBNull(dg1.Item(1, Row).Value)) Then
			Text1.Text = CStr(dg1.Item(1, Row).Value)
		End If
		Text1.Focus()
		' If removal reports False, the boxes stay filled but the row and id stay as they were.
		If Not Sk_RemoveProdGroupType(dg1.Item(0, Row).Value, "R") Then Exit Sub
		' The row is blanked rather than deleted, so row indexes stay stable for the index stored
		' in id.
		dg1.Item(0, Row).Value = "" : dg1.Item(1, Row).Value = ""
		id.Text = CStr(Row)
		Row = 0
	End Sub
	''' <summary>
	''' This is the pack-materials copy of the edit routine: dg2 feeds Text5 and Text2, and removal
	''' uses "P".
	''' </summary>
	Public Sub rKEditRecordGrid1()
		On Error Resume Next
		Dim Row As Integer = 0
		Row = dg2.CurrentRow.Index
		If Val(dg2.Item(0, Row).Value) = 0 Then
			Exit Sub
		End If
		If (Not IsDBNull(dg2.Item(0, Row).Value)) Then
			Text5.Text = CStr(Val(dg2.Item(0, Row).Value))
		End If
		If (Not IsDBNull(dg2.Item(1, Row).Value)) Then
			Text2.Text = CStr(dg2.Item(1, Row).Value)
		End If
		Text2.Focus()
		' If removal fails, the dg2 row keeps its values and id is left unchanged.
		If Not Sk_RemoveProdGroupType(dg2.Item(0, Row).Value, "P") Then Exit Sub
		dg2.Item(0, Row).Value = "" : dg2.Item(1, Row).Value = ""
		id.Text = CStr(Row)
		Row = 0
	End Sub
	
	''' <summary>
	''' This is the finished-materials copy: dg3 feeds Text6 and Text3, and removal uses "F".
	''' </summary>
	Public Sub rKEditRecordGrid2()
		On Error Resume Next
		Dim Row As Integer = 0
		Row = dg3.CurrentRow.Index
		If Val(dg3.Item(0, Row).Value) = 0 Then
			Exit Sub
		End If
		If (Not IsDBNull(dg3.Item(0, Row).Value)) Then
			Text6.Text = CStr(Val(dg3.Item(0, Row).Value))
		End If
		If (Not IsDBNull(dg3.Item(1, Row).Value)) Then
			Text3.Text = CStr(dg3.Item(1, Row).Value)
		End If
		Text3.Focus()
		If Not Sk_RemoveProdGroupType(dg3.Item(0, Row).Value, "F") Then Exit Sub
		dg3.Item(0, Row).Value = "" : dg3.Item(1, Row).Value = ""
		' All three edit routines write to the same id box, so only the most recent edit's row
		' index survives.
		id.Text = CStr(Row)
		Row = 0
	End Sub
	Private Sub dg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyDown
		On Error Resume Next
		If e.KeyCode = Keys.Escape Then Text1.Focus()
		' Enter edits the current row, while Escape returns focus to the name box that feeds this
		' grid.
		If e.KeyCode = Keys.Enter Then rKEditRecordGrid()
	End Sub

	Private Sub dg1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg1.MouseDoubleClick
		On Error Resume Next
		' A double-click runs the same edit path as Enter.
		Call rKEditRecordGrid()
	End Sub

	Private Sub dg2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg2.KeyDown
		On Error Resume Next
		If e.KeyCode = Keys.Escape Then Text2.Focus()
		' Keys on dg2 behave like those on dg1 but act on the pack list.
		If e.KeyCode = Keys.Enter Then rKEditRecordGrid1()
	End Sub

	Private Sub dg2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg2.MouseDoubleClick
		On Error Resume Next
		Call rKEditRecordGrid1()
	End Sub

	Private Sub dg3_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg3.MouseDoubleClick
		On Error Resume Next
		Call rKEditRecordGrid2()
	End Sub

	Private Sub dg3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg3.KeyDown
		On Error Resume Next
		If e.KeyCode = Keys.Escape Then Text3.Focus()
		' Keys on dg3 behave like those on dg1 but act on the finished list.
		If e.KeyCode = Keys.Enter Then rKEditRecordGrid2()
	End Sub

	Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' This runs after every close, whichever of Accept or Close started it.
		Dim MC As New jkMemoryCleaner
		MC.FlushMem()
	End Sub
End Class
