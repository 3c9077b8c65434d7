' Chemical master over CompChemical (Sno, Chemicalname), opened by Btnchemical of pmscompositionmaster, whose TxtChemiclname reads the table.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class SK_FrmCompChemical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the name in Text2 under the number in Text1: a known number is renamed, a new one is
    ''' inserted. Then the list is refilled and a new number is taken.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        If Val(Text1.Text) <= 0 Then
            MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If
        If Text2.Text.Trim = "" Then
            MsgBox("Please Enter Chemical Name", MsgBoxStyle.Information)
            Text2.Focus()
            Exit Sub
        End If
        ' The trimmed name and the number in Text1 go to SK_DplRecord. When it returns True
        ' nothing is written and focus goes back to the name box.
        If SK_DplRecord("Sno", "Chemicalname", "CompChemical", Text1.Text, Text2.Text.Trim, G_Con) Then
            MsgBox("Duplicate Chemical Name Not Allowed ???", MsgBoxStyle.Information)
            Text2.Focus()
            Exit Sub
        End If
        ' The write uses its own OleDb connection, built from G_Con's connection string and closed
        ' once the write is done.
        Dim cn As New OleDb.OleDbConnection(G_Con.ConnectionString)
        cn.Open()
        ' The update runs first. When it changes no rows, no row has this number and the insert
        ' follows. For example, for number 7 with no row, the update returns 0 and the row (7,
        ' name in capitals) is inserted. Both paths store the trimmed name in upper case.
        Dim cmd As New OleDb.OleDbCommand("Update CompChemical Set Chemicalname = ? Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", UCase(Text2.Text.Trim))
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        If cmd.ExecuteNonQuery() = 0 Then
            cmd = New OleDb.OleDbCommand("Insert Into CompChemical (Sno, Chemicalname) Values (?, ?)", cn)
            cmd.Parameters.AddWithValue("?", Val(Text1.Text))
            cmd.Parameters.AddWithValue("?", UCase(Text2.Text.Trim))
            cmd.ExecuteNonQuery()
        End If
        cn.Close()
        ' The grid is refilled before Text1 changes. Setting Text1 raises Text1_TextChanged, which
        ' frees the old number, reserves the new one and reads it, so Text2 and the button caption
        ' follow the new number.
        ShowCompChemicalgrid()
        Text1.Text = SK_NewMultiIntSNo("Sno", "CompChemical", G_Con, "", "")
        Text2.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the row whose number is in Text1, but only after a Yes. Val gives 0 for blank or
    ''' non-numeric text, so the delete then targets number 0.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        If MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Dim cn As New OleDb.OleDbConnection(G_Con.ConnectionString)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand("Delete From CompChemical Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        cn.Close()
        ShowCompChemicalgrid()
        ' When SK_NewMultiIntSNo returns the text already in Text1, TextChanged does not fire. The
        ' explicit GetCompChemicalno call makes sure Text2 and the caption show that the row is
        ' gone.
        Text1.Text = SK_NewMultiIntSNo("Sno", "CompChemical", G_Con, "", "")
        GetCompChemicalno()
        Text1.Focus()
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub

    Private Sub Command_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter, Command3.Enter, Command4.Enter
        ' Each button takes one colour while it has focus and another once focus leaves.
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
    End Sub

    Private Sub Command_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave, Command3.Leave, Command4.Leave
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown, Command3.KeyDown, Command4.KeyDown
        ' Escape on any of the three buttons sends focus back to the number box.
        If eventArgs.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub SK_FrmCompChemical_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Setting the new number raises TextChanged, so the number is reserved and read before the
        ' grid is filled. On Error Resume Next lets the load go on past a failing step.
        Text1.Text = SK_NewMultiIntSNo("Sno", "CompChemical", G_Con, "", "")
        ' The close button does not trigger validation of the focused box, so the form can be
        ' closed from any box.
        Command4.CausesValidation = False
        ShowCompChemicalgrid()
    End Sub

    Private Sub SK_FrmCompChemical_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' Frees this workstation's hold on the number still on screen.
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Chemicalname", "CompChemical", G_Con)
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub

    ''' <summary>
    ''' Reads the chemical whose number is in Text1 into Text2. The Accept caption tells whether
    ''' the number is new (Accept) or known (Modify).
    ''' </summary>
    Private Sub GetCompChemicalno()
        Dim cn As New OleDb.OleDbConnection(G_Con.ConnectionString)
        Dim dt As New DataTable
        cn.Open()
        ' A number that Val cannot read queries row 0. The query finds nothing, so the form shows
        ' a blank name and the Accept caption.
        Dim da As New OleDb.OleDbDataAdapter("Select Sno, Chemicalname From CompChemical Where Sno = ?", cn)
        da.SelectCommand.Parameters.AddWithValue("?", Val(Text1.Text))
        da.Fill(dt)
        cn.Close()
        If dt.Rows.Count > 0 Then
            Text2.Text = dt.Rows(0).Item("Chemicalname").ToString
            ' Only the caption changes here. Command2_Click does not read it; it decides between
            ' update and insert by the rows affected.
            Command2.Text = "&Modify"
        Else
            Text2.Text = ""
            Command2.Text = "&Accept"
        End If
    End Sub

    ''' <summary>
    ''' Fills MSHFlexGrid3 with every chemical, number in column 0 (the column the grid search
    ''' copies back to Text1).
    ''' </summary>
    Private Sub ShowCompChemicalgrid()
        Dim cn As New OleDb.OleDbConnection(G_Con.ConnectionString)
        Dim dt As New DataTable
        Dim k As Integer
        cn.Open()
        ' The rows are read into a DataTable and the connection is closed before the grid is
        ' touched.
        Dim da As New OleDb.OleDbDataAdapter("Select Sno, Chemicalname From CompChemical Order By Sno", cn)
        da.Fill(dt)
        cn.Close()
        MSHFlexGrid3.Clear()
        MSHFlexGrid3.Cols = 2
        ' Row 0 is the heading, so there is one row per chemical plus one. For example, 3
        ' chemicals give 4 rows with data in rows 1 to 3. An empty table leaves the heading row
        ' alone.
        MSHFlexGrid3.Rows = dt.Rows.Count + 1
        MSHFlexGrid3.set_ColWidth(0, 1000)
        MSHFlexGrid3.set_ColWidth(1, 4500)
        MSHFlexGrid3.set_TextMatrix(0, 0, "No.")
        MSHFlexGrid3.set_TextMatrix(0, 1, "Chemical Name")
        For k = 0 To dt.Rows.Count - 1
            MSHFlexGrid3.set_TextMatrix(k + 1, 0, dt.Rows(k).Item("Sno").ToString)
            MSHFlexGrid3.set_TextMatrix(k + 1, 1, dt.Rows(k).Item("Chemicalname").ToString)
        Next
    End Sub

    Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent
        On Error Resume Next
        ' Each key typed on the grid goes to Sk_Setsearchtext together with Text1, Label2 and
        ' Frame10, and the frame is then made visible.
        Sk_Setsearchtext(MSHFlexGrid3, Text1, Label2, eventArgs.keyAscii, Frame10)
        Frame10.Visible = True
    End Sub

    Private Sub MSHFlexGrid3_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.DblClick
        On Error Resume Next
        ' Row 0 is the heading, so only a data row copies its number. The copy raises TextChanged,
        ' which reserves and reads that chemical.
        If MSHFlexGrid3.Row > 0 Then Text1.Text = MSHFlexGrid3.get_TextMatrix(MSHFlexGrid3.Row, 0)
        Text1.Focus()
    End Sub

    ''' <summary>
    ''' Every change of the number frees the previous reservation (Text3), reserves this one and
    ''' reads it, as the sibling masters do.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        ' Under On Error Resume Next, a failure in freeing or reserving the number does not stop
        ' the read that follows.
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Chemicalname", "CompChemical", G_Con)
        SK_SavemultiIntSno(Text1, "Sno", "CompChemical", G_Con)
        GetCompChemicalno()
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim sUser As String = My.Computer.Name
        ' F2 moves focus to the grid. Escape leaves the number box only when
        ' Sk_MultiIntNoCreatable allows this number for this computer's name. Focus then goes to
        ' Save when a name is present and to Close when it is not.
        If eventArgs.KeyCode = Keys.F2 Then MSHFlexGrid3.Focus()
        If eventArgs.KeyCode = Keys.Escape Then
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Chemicalname", "CompChemical", G_Con, sUser) Then
                MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & sUser & " ???", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Text2.Text.Trim = "" Then Command4.Focus() Else Command2.Focus()
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(eventArgs)
    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        ' Every released key, together with the number box, goes to JK_PrevMultiIntSno.
        JK_PrevMultiIntSno(eventArgs.KeyCode, Text1, "Sno", "Chemicalname", "CompChemical", G_Con, Date.MinValue, "", 0)
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        Keyb(eventArgs)
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        KeyF(eventArgs)
    End Sub

    Private Sub Text_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter, Text2.Enter
        ' Entering a box selects its whole text, so typing replaces the old value.
        eventSender.SelectAll()
        eventSender.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave, Text2.Leave
        eventSender.BackColor = System.Drawing.Color.White
    End Sub
End Class
