' Runs a data-entry form for CompIndication records, keyed by a number in Text1 with a name in
' Text2, and hands accepting, deleting, reading and the grid fill to module routines that receive
' the form itself. On load, SK_NewMultiIntSNo fills Text1, and because that assignment raises
' Text1_TextChanged, the SK_CheckMultiIntSno, SK_SavemultiIntSno and GetCompIndicationno chain
' runs before ShowCompIndicationnogrid fills the grid. Pressing Escape in Text1, and Text1's
' Validating event, both test the number with SK_MultiIntNoCreatable and SK_SavemultiIntSno before
' focus may move on, and Check2 decides whether the record is reloaded once. Closing must first
' pass SK_UnloadForm in FormClosing, and only then does the FormClosed work run.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports PMS

Partial Friend Class SK_FrmCompIndication
	Inherits System.Windows.Forms.Form

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Call AcceptCompIndicationno(Me)
    End Sub


    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter 
On Error Resume Next
        ' OLE colours are laid out as &HBBGGRR, so &H80FF is red FF, green 80 and blue 00, an
        ' orange that marks the focused button, while &HFF00 in the Leave handlers is pure green.
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub


    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave 
On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub


    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
On Error Resume Next
        ' Key code 27 is Escape, which sends the user back to the number box instead of pressing
        ' this button.
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub


    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim retval As String = ""
        ' MsgBox returns 6 for Yes, and under Option Strict Off the value held in the String is
        ' compared with 6 as a number, so No (7) leaves the record untouched.
        retval = MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle))
        If retval = 6 Then
            Call DeleteCompIndicationno(Me)
        End If
    End Sub

    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = 27 Then
            Me.Text1.Focus()
        End If
    End Sub


    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub


    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click 
On Error Resume Next
        ' Closing raises FormClosing, where SK_UnloadForm can still cancel it, so this button does
        ' not always close the form.
        Me.Close()
    End Sub


    Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub


    Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub


    Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = 27 Then
            Me.Text1.Focus()
        End If
    End Sub


    Private Sub SK_FrmCompIndication_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The character is written back unchanged, so the only effect is that a null character
        ' (code 0) is marked handled and dropped.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub SK_FrmCompIndication_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
On Error Resume Next
        ' Assigning Text1 here fires Text1_TextChanged, so the check, save and GetCompIndicationno
        ' chain has already run before the grid is filled below.
        Text1.Text = SK_NewMultiIntSNo("Sno", "CompIndication", G_Con, "", "")
        ' Without this, clicking Close would first raise Text1_Validating, which can set Cancel
        ' and keep focus trapped in Text1.
        Command4.CausesValidation = False
        ' Text1 stays out of the tab order until Text2_Enter turns this back on the first time
        ' Text2 gets focus.
        Text1.TabStop = False
        Call ShowCompIndicationnogrid(Me)
    End Sub


	Private Sub SK_FrmCompIndication_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
On Error Resume Next
        ' A False answer sets Cancel, which keeps the form open and also skips the FormClosed
        ' handlers.
        If SK_UnloadForm(Me.Check1, "Reject ???") = False Then
            eventArgs.Cancel = True
        End If
    End Sub


	Private Sub SK_FrmCompIndication_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        
On Error Resume Next
        ' This runs only after SK_UnloadForm has returned True for the hidden Check1 in FormClosing.
        Call SK_CheckMultiIntSno(Me.Text1, Me.Text3, "Sno", "Sname", "CompIndication", G_Con)
    End Sub


    Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.EnterCell
On Error Resume Next
        ' The current cell is painted green when it is entered; LeaveCell restores it, so only one
        ' cell is highlighted at a time.
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.Enter
On Error Resume Next
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub


    Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent
On Error Resume Next
        ' Every key typed in the grid is passed with Text1, Label2 and Frame10, and the frame is
        ' shown after each key, so it appears on the first keystroke.
        Call Sk_Setsearchtext(MSHFlexGrid3, Text1, Label2, eventArgs.keyAscii, Frame10)
        Frame10.Visible = True
    End Sub


    Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.LeaveCell
On Error Resume Next
        ' The high bit in &H80000005 marks a system colour, index 5 being the window background,
        ' so the cell goes back to the theme's normal colour.
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)

    End Sub


    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' There is no On Error here, so an exception from any of these three calls reaches the
        ' caller; the chain runs on every edit, including each keystroke and the assignment in
        ' Load.
        Call SK_CheckMultiIntSno(Me.Text1, Me.Text3, "Sno", "Sname", "CompIndication", G_Con)
        Call SK_SavemultiIntSno(Me.Text1, "Sno", "CompIndication", G_Con)
        Call GetCompIndicationno(Me)
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter 
On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub


    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim retval As Boolean ' For Avoiding Other Key Press Continiously
        Dim strcomputername As String = ""
        strcomputername = My.Computer.Name

        ' Key code 113 is F2, which jumps to the grid.
        If KeyCode = 113 Then
            Me.MSHFlexGrid3.Focus()
        End If
        If KeyCode = 27 Then
            ' Escape repeats the Validating checks itself, so the number is tested and saved
            ' before focus moves to a button.
            If Not SK_MultiIntNoCreatable(CType(Me.ActiveControl, System.Windows.Forms.TextBox), "Sno", "Sname", "CompIndication", G_Con, strcomputername) Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & strcomputername & " ???", MsgBoxStyle.Information)
                retval = True
            Else
                If SK_SavemultiIntSno(Me.Text1, "Sno", "CompIndication", G_Con) Then
                    If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Call GetCompIndicationno(Me)
                        Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    ' A name that is blank or only spaces sends focus to Close instead of Accept.
                    If LTrim(RTrim(Text2.Text)) = "" Then
                        Command4.Focus()
                    Else
                        Command2.Focus()
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
On Error Resume Next
        KeyF(eventArgs)
    End Sub


    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Every released key goes to SK_PrevMultiIntSno together with the table and column names,
        ' whether or not it changed the text.
        Call SK_PrevMultiIntSno(eventArgs, Text1, "Sno", "Sname", "CompIndication", G_Con, #1/4/1890#, "")
    End Sub


    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        ' Cancel starts from the incoming value and is written back once at the end; True keeps
        ' focus in Text1.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim strcomputername As String = ""
        strcomputername = My.Computer.Name

        ' The control tested is whichever one is active while Validating runs, cast to a TextBox.
        If Not SK_MultiIntNoCreatable(CType(Me.ActiveControl, System.Windows.Forms.TextBox), "Sno", "Sname", "CompIndication", G_Con, strcomputername) Then
            MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & strcomputername & " ???", MsgBoxStyle.Information)
            Cancel = True
        Else
            If Not SK_SavemultiIntSno(Me.Text1, "Sno", "CompIndication", G_Con) Then
                Cancel = True
            Else
                ' A checked Check2 asks for one reload through GetCompIndicationno, and clearing
                ' it afterwards stops later validations from reloading again.
                If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    Call GetCompIndicationno(Me)
                    Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
On Error Resume Next
    End Sub


    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
On Error Resume Next
        Text2.SelectAll()
        ' This restores the tab stop that Load turned off.
        If Not Text1.TabStop Then
            Text1.TabStop = True
        End If
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub


    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Call Keyb(eventArgs)
    End Sub


    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call KeyF(eventArgs)
        ' Codes 97 to 122 are a to z, so typing a (97) becomes A (65).
        If (KeyAscii >= 97 And KeyAscii <= 122) Then
            KeyAscii = Asc(UCase(Chr(KeyAscii)))
        End If
        ' Code 39 is the apostrophe; setting it to 0 makes the code below mark the key handled, so
        ' it never reaches the box.
        If (KeyAscii = 39) Then
            KeyAscii = 0
        End If
        ' KeyAscii was read before KeyF ran, so only the uppercase and apostrophe rules above
        ' decide the character written back.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub


    ''' <summary>
    ''' This is a second FormClosed handler, so FlushMem runs after every close that FormClosing
    ''' allowed.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub
End Class
