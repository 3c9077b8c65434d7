' Requisition slip type master over Rqtabletype (Sno, Sname, Type, Startno, Prefix, reportfilename), the table Sk_ModRqTable.Sk_GetRqTableTypedetail reads; SK_FrmRqTable opens this form.
Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Keeps one row of Rqtabletype per slip type, keyed by Sno. Text1 holds the number, Text6 the
''' name, Text2 the start number, Text4 the prefix, Text5 the report file, and Option1/Option2 the
''' type. A change of Text1 reserves the number and loads its row; Accept/Modify and Delete both end
''' by putting the number SK_NewMultiIntSNo returns into Text1. Reads and writes use a fresh OleDb
''' connection each time, and CnSK goes only to the numbering, duplicate and list helpers.
''' </summary>
Friend Class SK_frmRqTableType
    Inherits System.Windows.Forms.Form
    ' The type tables live in the manufacturing file; this connection serves the numbering.
    Private CnSK As New ADODB.Connection

    ''' <summary>
    ''' Saves the type under the number in Text1: a known number is changed, a new one inserted.
    ''' Type is "RAW MATERIAL" or "PACK MATERIAL", the text the requisition screens match on.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Val reads only a leading number, so text such as "abc" gives 0 and is stopped here along
        ' with zero and negative numbers.
        If Val(Text1.Text) <= 0 Then
            MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If
        If Text6.Text.Trim = "" Then
            MsgBox("Please Enter Type Name", MsgBoxStyle.Information)
            Text6.Focus()
            Exit Sub
        End If
        ' SK_DplRecord gets the number and the trimmed name with CnSK; a True result ends the save
        ' before any command runs, so Rqtabletype is untouched.
        If SK_DplRecord("Sno", "Sname", "Rqtabletype", Text1.Text, Text6.Text.Trim, CnSK) Then
            MsgBox("Duplicate Type Name Not Allowed ???", MsgBoxStyle.Information)
            Text6.Focus()
            Exit Sub
        End If
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        cn.Open()
        ' The row is updated first and inserted only when ExecuteNonQuery reports 0 affected rows,
        ' meaning no row has this Sno yet. OleDb binds ? markers by position, so the five values
        ' from AddTypeValues must come before Sno in both statements; that is why the Insert lists
        ' Sno last.
        Dim cmd As New OleDb.OleDbCommand("Update Rqtabletype Set Sname = ?, [Type] = ?, Startno = ?, Prefix = ?, reportfilename = ? Where Sno = ?", cn)
        AddTypeValues(cmd)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        If cmd.ExecuteNonQuery() = 0 Then
            cmd = New OleDb.OleDbCommand("Insert Into Rqtabletype (Sname, [Type], Startno, Prefix, reportfilename, Sno) Values (?, ?, ?, ?, ?, ?)", cn)
            AddTypeValues(cmd)
            cmd.Parameters.AddWithValue("?", Val(Text1.Text))
            cmd.ExecuteNonQuery()
        End If
        cn.Close()
        ' If the returned number differs from the text in Text1, TextChanged reserves and loads
        ' it, which clears the boxes when no row has it.
        Text1.Text = SK_NewMultiIntSNo("Sno", "Rqtabletype", CnSK, "", "")
        Text6.Focus()
    End Sub

    ''' <summary>
    ''' Adds the five value parameters in the column order of the Update and Insert: upper-cased
    ''' trimmed name, type text, start number, trimmed prefix and trimmed report path. Both callers
    ''' add Sno after these, so reordering here means reordering both SQL statements.
    ''' </summary>
    Private Sub AddTypeValues(ByVal cmd As OleDb.OleDbCommand)
        cmd.Parameters.AddWithValue("?", UCase(Text6.Text.Trim))
        ' Option2 is not read: whenever Option1 is unchecked the row is saved as PACK MATERIAL.
        cmd.Parameters.AddWithValue("?", IIf(Option1.Checked, "RAW MATERIAL", "PACK MATERIAL"))
        ' Val keeps the leading number, so a start number typed as "25x" is saved as 25.
        cmd.Parameters.AddWithValue("?", Val(Text2.Text))
        cmd.Parameters.AddWithValue("?", Text4.Text.Trim)
        cmd.Parameters.AddWithValue("?", Text5.Text.Trim)
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        If MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        cn.Open()
        ' A number with no row deletes nothing and raises no error; the form still moves on to a
        ' new number.
        Dim cmd As New OleDb.OleDbCommand("Delete From Rqtabletype Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        cn.Close()
        Text1.Text = SK_NewMultiIntSNo("Sno", "Rqtabletype", CnSK, "", "")
        ' The new number may be the one just deleted, which raises no TextChanged, so the boxes are read again.
        GetRqTableTypeno()
        Text1.Focus()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Me.Close()
    End Sub

    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        ' The picker opens in WArea and shows only .Rpt files; the chosen full path goes into
        ' Text5 and is what AddTypeValues saves as reportfilename, while Cancel leaves Text5 as it
        ' was.
        CommonDialog1Open.InitialDirectory = WArea
        CommonDialog1Open.Filter = "Report File (*.Rpt)|*.Rpt"
        If CommonDialog1Open.ShowDialog() = DialogResult.OK Then Text5.Text = CommonDialog1Open.FileName
        Text5.Focus()
    End Sub

    Private Sub Command_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter, Command2.Enter, Command3.Enter, Command7.Enter
        ' eventSender is typed Object, so BackColor is set by late binding, which Option Strict
        ' Off allows.
        eventSender.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave, Command2.Leave, Command3.Leave, Command7.Leave
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Command_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown, Command2.KeyDown, Command3.KeyDown
        If eventArgs.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub SK_frmRqTableType_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Errors are passed over, so a failure to open CnSK or to get a number still lets the form
        ' open, with Text1 left as it was.
        On Error Resume Next
        CnSK.Open(PmsConMfg)
        ' Setting Text1 raises TextChanged when the text changes, so the number is reserved and
        ' loaded before the form is shown.
        Text1.Text = SK_NewMultiIntSNo("Sno", "Rqtabletype", CnSK, "", "")
        ' Clicking Close does not validate the box being left, so Close works whatever that box
        ' holds.
        Command3.CausesValidation = False
    End Sub

    Private Sub SK_frmRqTableType_FormClosed(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error Resume Next
        ' Frees this workstation's hold on the number still on screen.
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Sname", "Rqtabletype", CnSK)
        CnSK.Close()
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        ' The prefix is filled only while empty, so a prefix the user typed survives a switch of
        ' type.
        If Option1.Checked And Text4.Text.Trim = "" Then Text4.Text = "R"
    End Sub

    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If Option2.Checked And Text4.Text.Trim = "" Then Text4.Text = "P"
    End Sub

    ''' <summary>
    ''' Reads the type whose number is in Text1; an unknown number clears the boxes for a new entry.
    ''' </summary>
    Private Sub GetRqTableTypeno()
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        Dim dt As New DataTable
        cn.Open()
        Dim da As New OleDb.OleDbDataAdapter("Select * From Rqtabletype Where Sno = ?", cn)
        da.SelectCommand.Parameters.AddWithValue("?", Val(Text1.Text))
        da.Fill(dt)
        cn.Close()
        If dt.Rows.Count > 0 Then
            Text6.Text = dt.Rows(0).Item("Sname").ToString
            ' Under Option Compare Text the match ignores case; any other Type, an empty one
            ' included, shows as raw material.
            If dt.Rows(0).Item("Type").ToString = "PACK MATERIAL" Then Option2.Checked = True Else Option1.Checked = True
            Text2.Text = dt.Rows(0).Item("Startno").ToString
            Text4.Text = dt.Rows(0).Item("Prefix").ToString
            Text5.Text = dt.Rows(0).Item("reportfilename").ToString
            Command2.Text = "&Modify"
        Else
            Text6.Text = ""
            Text2.Text = "1"
            Text4.Text = ""
            Text5.Text = ""
            ' Clearing Option1 first makes the next line a real change, so Option1_CheckedChanged
            ' runs and, since Text4 was just emptied, fills it with R even when Option1 was
            ' already checked.
            Option1.Checked = False
            Option1.Checked = True
            Command2.Text = "&Accept"
        End If
    End Sub

    ''' <summary>
    ''' Every change of the number frees the previous reservation (Text7), reserves this one and
    ''' reads it, as the sibling masters do.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Sname", "Rqtabletype", CnSK)
        SK_SavemultiIntSno(Text1, "Sno", "Rqtabletype", CnSK)
        GetRqTableTypeno()
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim Olduser As String = ""
        If e.KeyCode = Keys.Escape Then
            ' On False the message shows whatever Olduser holds after the call, and focus stays in
            ' the number box.
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "Rqtabletype", CnSK, Olduser) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Olduser & " ???", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Text6.Text.Trim <> "" Then Command2.Focus() Else Command3.Focus()
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(e)
        KeyValidate(e)
    End Sub

    ''' <summary>
    ''' PageUp/PageDown step through the types; F2 lists them and puts the picked number in Text1.
    ''' </summary>
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        ' Every key-up goes to JK_PrevMultiIntSno with its key code; here the date arguments are
        ' DateTime.MinValue and an empty field name, unlike the analysis form, which passes a date
        ' and Sdate.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Sname", "Rqtabletype", CnSK, DateTime.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            Dim SK_FSql As String = "Select Sno, Sname, Type, Startno, Prefix From [Rqtabletype] Order By Sno"
            ' The five captions, widths and flags pair in order with the five selected columns, so
            ' a column added to SK_FSql needs an entry in each list.
            Sk_MultiColSelectionWindow(Text1, SK_FSql, CnSK, Text1, "NO,NAME,TYPE,START NO,PREFIX", "1000,2000,3000,800,1000", "1,1,1,7,1", 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SK_FSql, 0, Nothing, "", "", 0, "", 0)
        End If
    End Sub

    Private Sub Text_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text6.KeyDown, Text2.KeyDown, Text4.KeyDown, Text5.KeyDown
        Keyb(e)
    End Sub

    Private Sub Text_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text6.KeyPress, Text2.KeyPress, Text4.KeyPress, Text5.KeyPress
        KeyF(e)
    End Sub

    ''' <summary>
    ''' Text5 is not wired to Enter or Leave, so the report path box keeps its own colour and
    ''' selection.
    ''' </summary>
    Private Sub Text_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter, Text6.Enter, Text2.Enter, Text4.Enter
        eventSender.SelectAll()
        eventSender.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave, Text6.Leave, Text2.Leave, Text4.Leave
        eventSender.BackColor = System.Drawing.Color.White
    End Sub
End Class
