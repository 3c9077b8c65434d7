' Keeps EProductMaster rows, each a serial number with one text in MText, filed under a group
' picked by three radio buttons: Color, Shortable or Description. Changing the serial box or a
' radio button runs the number helpers and then ReadFunction, which switches the form between
' adding (&Accept, delete off) and editing (&Modify, delete on). BtnAccept_Click inserts or
' updates according to that caption, and ColorGroupDelete removes the number. Every handler runs
' under On Error Resume Next, so a failing statement is skipped unless Err.Number is checked
' afterward. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Public Class ColorProductMaster

    Private Sub ColorProductMaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Proposes the serial number for a new entry on load; if the helper raises an error, the
        ' assignment is skipped and the box stays empty.
        txtsno.Text = SK_NewMultiIntSNo("Sno", "EProductMaster", G_Con, "", "")
    End Sub

    Private Sub BtnClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnClose.Click
        On Error Resume Next
        Dim ButtonClose As MsgBoxResult
        ButtonClose = MsgBox("Close" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + vbYesNo, "ECommerce Group Master")
        If ButtonClose = vbYes Then
            ' Turning validation off lets the form close without validation on the focused box
            ' holding it open.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Looks up the serial number within the group of the checked radio button and sets the caption
    ''' that BtnAccept_Click later reads to choose between insert and update. For example, serial 5
    ''' stored under Color but read with Description checked finds no row, so the form offers
    ''' &amp;Accept.
    ''' </summary>
    Public Sub ReadFunction(frm As Object)
        On Error Resume Next
        Dim DtMast As New DataTable
        Dim DaMast As OleDb.OleDbDataAdapter
        Dim MasSql As String = String.Empty
        ' Cleared first so that a number with no row, or a row with empty MText, leaves the box
        ' blank.
        frm.TxtColorName.Text = ""

        Dim sk_selection As String = String.Empty
        ' If no radio button is checked, sk_selection stays empty and the query can match no
        ' group.
        If RdColorName.Checked = True Then

            sk_selection = "Color"
            Label4.Text = "Colour Name"
            Label4.Enabled = True

        End If
        If RdShortable.Checked = True Then

            sk_selection = "Shortable"
            Label4.Text = "Suitable Name"
            Label4.Enabled = True
        End If
        If RdDescription.Checked = True Then

            sk_selection = "Description"
            Label4.Text = "Description"
            Label4.Enabled = True
        End If

        G_OleCon = New OleDb.OleDbConnection(ADOStrcnn)
        G_OleCon.Open()

        ' The group is spliced into the SQL text, but the serial is a parameter; Val(Sno) matches
        ' numerically, so a stored " 7" still matches input 7.
        MasSql = "select * from EProductMaster where [group]='" & sk_selection & "' And Val(Sno)=?"
        DtMast = New DataTable
        DaMast = New OleDb.OleDbDataAdapter(MasSql, G_OleCon)
        DaMast.SelectCommand.Parameters.AddWithValue("?", txtsno.Text)
        DaMast.Fill(DtMast)
        If DtMast.Rows.Count > 0 Then
            frm.BtnDelete.Enabled = True
            frm.BtnAccept.Text = "&Modify"

            ' All three branches copy MText the same way; only the group in the query differs.
            If RdColorName.Checked = True Then

                If DtMast.Rows(0).Item("MText").ToString <> "" Then
                    frm.TxtColorName.Text = DtMast.Rows(0).Item("MText")
                End If
            ElseIf RdShortable.Checked = True Then

                If DtMast.Rows(0).Item("MText").ToString <> "" Then
                    frm.TxtColorName.Text = DtMast.Rows(0).Item("MText")
                End If
            ElseIf RdDescription.Checked = True Then

                If DtMast.Rows(0).Item("MText").ToString <> "" Then
                    frm.TxtColorName.Text = DtMast.Rows(0).Item("MText")
                End If

            End If

        Else

            frm.BtnDelete.Enabled = False
            frm.BtnAccept.Text = "&Accept"

        End If
        DtMast.Dispose()
        G_OleCon.Close()

    End Sub

    Private Sub TxtColorName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtColorName.KeyPress
        On Error Resume Next
        ' The Tag counts key presses: an empty Tag reads as 0, so the fourth press finds 3, resets
        ' the count and calls KeyF, and this repeats every four presses.
        If Val(TxtColorName.Tag) = 3 Then
            TxtColorName.Tag = 0
            KeyF(e)
        Else
            TxtColorName.Tag = Val(TxtColorName.Tag) + 1
        End If
        If Asc(e.KeyChar) = Keys.Enter Then
            BtnAccept.Focus()
        End If
    End Sub

    Private Sub BtnAccept_Click(sender As System.Object, e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        Dim StrSql As String
        Dim MsgStr As String = String.Empty
        Dim VarAdd As Boolean

        VarAdd = True
        ' The mode is taken only from the caption that ReadFunction set; the ampersand is stripped
        ' before comparing.
        If BtnAccept.Text.Replace("&", "") = "Accept" Then VarAdd = True Else VarAdd = False
        G_OleCon = New OleDb.OleDbConnection(ADOStrcnn)
        G_OleCon.Open()

        Dim sk_selection As String = String.Empty
        If RdColorName.Checked = True Then

            sk_selection = "Color"
            Label4.Text = "Colour Name"
            Label4.Enabled = True

        End If
        If RdShortable.Checked = True Then

            sk_selection = "Shortable"
            Label4.Text = "Suitable Name"
            Label4.Enabled = True
        End If
        If RdDescription.Checked = True Then

            sk_selection = "Description"
            Label4.Text = "Description"
            Label4.Enabled = True
        End If

        If txtsno.Text.Trim = "" Then
            MsgBox("Please Enter Serial No. !!!", MsgBoxStyle.Information)
            txtsno.Focus()
            G_OleCon.Close()
            Exit Sub
        ElseIf TxtColorName.Text.Trim = "" Then
            MsgBox("Please Enter the anyone name Color Shortable And Description???", MsgBoxStyle.Information)
            TxtColorName.Focus()
            G_OleCon.Close()
            Exit Sub
        Else
            If VarAdd = True Then
                ' Insert stores Val of the serial, so "0012" is saved as 12; the name goes in as a
                ' parameter.
                StrSql = "INSERT INTO EProductMaster (Sno,MText,[Group]) Values(" & Val(txtsno.Text) & ",?,'" & sk_selection & "')"
            Else
                ' The update matches on the number alone, not on the group, so the row's group is
                ' rewritten to the checked radio button.
                StrSql = "UPDATE EProductMaster SET MText=?, [Group]='" & sk_selection & "' WHERE Val(Sno)=" & Val(txtsno.Text)
            End If
            Using com As New OleDb.OleDbCommand
                With com
                    .Connection = G_OleCon
                    .CommandText = StrSql
                    .Parameters.AddWithValue("?", TxtColorName.Text.ToString)
                    .ExecuteNonQuery()
                End With
            End Using
            ' A failed insert or update, e.g. a number already held by another kind, is shown and
            ' nothing is logged or proposed.
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                G_OleCon.Close()
                Exit Sub
            End If

            MsgStr = IIf(VarAdd = True, "Color Suitable For Description Entry", "Color Suitable For Description Edit")
            ' The numeric argument is 1 for an entry and 2 for an edit; deletion logs 3 with the
            ' same 1301.
            WriteUserlog_Thread(MsgStr, txtsno.Text, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(VarAdd = True, 1, 2), 1301)


            If VarAdd = True Then


                ' After a successful add, a fresh number is proposed. Setting the text fires
                ' txtsno_TextChanged, which re-reads and resets the caption.
                txtsno.Text = SK_NewMultiIntSNo("Sno", "[EProductMaster]", G_Con, "", "")
                TxtColorName.Focus()
            Else
                txtsno.Focus()
            End If
        End If
        G_OleCon.Close()
    End Sub

    ''' <summary>
    ''' Deletes every row whose number equals the serial, in any group, then leaves the same number
    ''' showing so that the form re-reads it in add mode.
    ''' </summary>
    Public Sub ColorGroupDelete()
        On Error Resume Next
        Dim StrGDSql As String
        Dim SNO As Integer
        Dim Sk_Del_txt As String = String.Empty

        Sk_Del_txt = Me.txtsno.Text

        G_OleCon = New OleDb.OleDbConnection(ADOStrcnn)
        G_OleCon.Open()

        ' The filter has no group, so rows under Color, Shortable and Description with this number
        ' all go.
        StrGDSql = "Delete From EProductMaster where Val(Sno) = ?"

        Using com As New OleDb.OleDbCommand
            With com
                .Connection = G_OleCon
                .CommandText = StrGDSql
                .Parameters.AddWithValue("?", txtsno.Text)
                .ExecuteNonQuery()
            End With
        End Using
        ' Because of On Error Resume Next, a failed delete reaches this check; it shows the error
        ' and leaves the form as it was.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            G_OleCon.Close()
            Exit Sub
        End If

        ' CInt raises on a non-numeric serial; under Resume Next, SNO then keeps 0.
        SNO = CInt(txtsno.Text)

        txtsno.Text = ""
        txtsno.Text = SK_NewMultiIntSNo("Sno", "EProductMaster", G_Con, "", "")


        ' Restoring the old number fires txtsno_TextChanged again; with the row gone, ReadFunction
        ' disables delete and shows &Accept.
        txtsno.Text = SNO
        TxtColorName.Text = ""
        TxtColorName.Focus()

        ' Sk_Del_txt holds the number as captured before the box was cleared, so the log records
        ' the deleted serial.
        WriteUserlog_Thread("Color Suitable For Description Delete", Sk_Del_txt, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 1301)

        G_OleCon.Close()


    End Sub

    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next


        Dim PassStr As String = String.Empty
        PassStr = MsgBox("Delete" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        ' The delete runs only when the confirmation returns Yes.
        If PassStr = vbYes Then
            ColorGroupDelete()
        End If
    End Sub

    ''' <summary>
    ''' Also bound to the three radio buttons, so switching groups re-reads the same number under
    ''' the new group.
    ''' </summary>
    Private Sub txtsno_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtsno.TextChanged, RdColorName.CheckedChanged, RdDescription.CheckedChanged, RdShortable.CheckedChanged
        On Error Resume Next

        SK_CheckMultiIntSno(Me.txtsno, TextBox1, "Sno", "MText", "EProductMaster", G_Con)
        SK_SavemultiIntSno(txtsno, "Sno", "EProductMaster", G_Con)
        ReadFunction(Me)


    End Sub

    Private Sub txtsno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtsno.KeyDown
        On Error Resume Next
        Dim StrComp As String = My.Computer.Name.ToString

        If e.KeyCode = Keys.Escape Then

            ' Escape first asks whether this computer may take the number; if not, focus stays on
            ' the serial box.
            If Sk_MultiIntNoCreatable(txtsno, "Sno", " ", "[EProductMaster]", G_Con, StrComp) = False Then

                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & StrComp & " ???", MsgBoxStyle.Information)
                txtsno.Focus()

            Else
                'Save the valid Sno 
                If SK_SavemultiIntSno(txtsno, "Sno", "[EProductMaster]", G_Con) Then
                    ' CheckBox1 is also passed to SK_SerialNoValidate on each key press; when it
                    ' is set, the record is re-read here and the flag is cleared.
                    If CheckBox1.Checked = True Then
                        ReadFunction(Me)
                        CheckBox1.Checked = False
                    End If
                    BtnAccept.Focus()

                End If
            End If

            ' Runs after the branch above, so an empty name moves focus to Close even when Accept
            ' was just focused.
            If TxtColorName.Text = "" Then
                BtnClose.Focus()
            End If

        End If
    End Sub

    Private Sub txtsno_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsno.KeyPress
        On Error Resume Next
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidate(e)
    End Sub

    Private Sub txtsno_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtsno.KeyUp
        On Error Resume Next

        Dim KeyCodeSt As Short
        Dim StrSql As String = String.Empty

        KeyCodeSt = e.KeyCode

        ' Called for every key released in the serial box, not only F2.
        JK_PrevMultiIntSno(e.KeyCode, txtsno, "Sno", "", "[EProductMaster]", G_Con, Date.MinValue, "", 0)
        Dim ListStr As String = String.Empty
        Dim LisWid As String = String.Empty
        Dim SelStr As String = String.Empty

        ' F2 opens a selection list over all EProductMaster rows with three captioned columns,
        ' widths 1000, 2000 and 2000, with txtsno as its target.
        If KeyCodeSt = Keys.F2 Then
            ListStr = "Serial No,Name,GROUP WISE"
            LisWid = "1000,2000,2000"
            SelStr = "1,1,1,1"
            StrSql = "select * from EProductMaster"

            Sk_MultiColSelectionWindow(Me.txtsno, StrSql, G_Con, Me.txtsno, ListStr, LisWid, SelStr, 1, 0, Nothing, "ECommerce Product Master", 0, 1, StrSql, 0, Nothing, "", "", 0, "", 0)


        End If
    End Sub

    Private Sub TxtColorName_TextChanged(sender As Object, e As System.EventArgs) Handles TxtColorName.TextChanged

    End Sub
    ''' <summary>
    ''' Shared by both text boxes: each GotFocus stores the box's colour before turning it lime, and
    ''' the matching LostFocus puts back whatever colour was stored last.
    ''' </summary>
    Dim BkColor

    Private Sub TxtColorName_GotFocus(sender As Object, e As System.EventArgs) Handles TxtColorName.GotFocus
        On Error Resume Next
        BkColor = Me.TxtColorName.BackColor
        Me.TxtColorName.BackColor = Color.Lime
    End Sub

    Private Sub TxtColorName_LostFocus(sender As Object, e As System.EventArgs) Handles TxtColorName.LostFocus
        On Error Resume Next
        Me.TxtColorName.BackColor = BkColor

    End Sub

    Private Sub TxtColorName_Enter(sender As Object, e As System.EventArgs) Handles TxtColorName.Enter

    End Sub

    Private Sub txtsno_GotFocus(sender As Object, e As System.EventArgs) Handles txtsno.GotFocus
        On Error Resume Next
        BkColor = Me.txtsno.BackColor
        Me.txtsno.BackColor = Color.Lime
    End Sub
    Private Sub txtsno_LostFocus(sender As Object, e As System.EventArgs) Handles txtsno.LostFocus
        Me.txtsno.BackColor = BkColor
    End Sub

    Private Sub TxtColorName_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TxtColorName.MouseDoubleClick

    End Sub

    Private Sub ColorProductMaster_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        ' Called as in txtsno_TextChanged, but with an empty column name where that call passes
        ' MText.
        SK_CheckMultiIntSno(Me.txtsno, TextBox1, "Sno", "", "EProductMaster", G_Con)
    End Sub
End Class
