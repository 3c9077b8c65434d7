' Edits target percentages in two grids: one row per month of the company year and one row per
' product. Both grids are filled from the database through the shared connection G_Con, and
' DataGridView1 must load before DataGridView2. While the user types, a cell editor accepts only
' digits and one decimal point. When a cell's state changes, its value is reformatted to two
' decimals and the column total from dk.Sk_GetTgtPlanTotalPer is checked against 100. Accept
' replaces both target tables inside one transaction. Escape moves focus around a cycle:
' DataGridView1, then DataGridView2, then the Accept button, then back to DataGridView1. Option
' Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text
Imports System.Threading
Imports ADODB

Public Class Target_Plan
    ''' <summary>
    ''' Lets the resize in Load run only once for this form instance, even if Load is raised again.
    ''' </summary>
    Private AllowResize As Boolean = True
    Private dk As New Sk_ModTargetPlan
    ''' <summary>
    ''' Pressing Enter on any DataGridView2 row whose name matches the last row's name clears the
    ''' selection and moves focus to Accept. Because of Option Compare Text, this comparison ignores
    ''' case.
    ''' </summary>
    Private Sub txtCell_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles DataGridView2.PreviewKeyDown
        If e.KeyCode = Keys.Enter Then
            Dim rowCount As Integer = DataGridView2.CurrentRow.Index
            Dim currentstockCode As String = String.Empty
            currentstockCode = DataGridView2.Rows(rowCount).Cells(0).Value
            If currentstockCode.ToString.ToUpper = DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells(0).Value Then
                DataGridView2.ClearSelection()
                Acceptbtn.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Alt+R goes through Rejectbtn_Click, so closing the form still asks for confirmation.
    ''' </summary>
    Private Sub Target_Plan_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.Alt = True Then
            If e.KeyCode = Keys.R Then
                Call Rejectbtn_Click(sender, EventArgs.Empty)
            End If
        End If
    End Sub
    Private Sub Target_Plan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If AllowResize Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If
        ' After each grid is filled, its current cell is set to column 1 of row 0, so editing
        ' starts on the percent column.
        DkDataGridView1()
        Application.DoEvents()
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)
        DkDataGridView2()
        Application.DoEvents()
        DataGridView2.CurrentCell = DataGridView2.Rows(0).Cells(1)
        ' Each subscription is removed before it is added, so the handler is never attached twice
        ' to the same editor.
        RemoveHandler txtCell.KeyPress, AddressOf txtEditCell_KeyPress
        AddHandler txtCell.KeyPress, AddressOf txtEditCell_KeyPress
        RemoveHandler txtCell.PreviewKeyDown, AddressOf txtCell_PreviewKeyDown
        AddHandler txtCell.PreviewKeyDown, AddressOf txtCell_PreviewKeyDown
    End Sub
    Dim txtCell As TextBox
    ''' <summary>
    ''' Both this handler and DataGridView2_EditingControlShowing attach txtEditCell_KeyPress to the
    ''' editor. Each one removes the handler before adding it, so a key press runs it once. Without
    ''' the removal, the reused editing control would gain another subscription on every edit.
    ''' </summary>
    Private Sub dg_EditingControlShowing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView2.EditingControlShowing
        On Error Resume Next
        If Me.DataGridView2.CurrentCell.ColumnIndex = 1 Then
            txtCell = CType(e.Control, TextBox)
            RemoveHandler txtCell.KeyPress, AddressOf txtEditCell_KeyPress
            AddHandler txtCell.KeyPress, AddressOf txtEditCell_KeyPress
            RemoveHandler txtCell.PreviewKeyDown, AddressOf txtCell_PreviewKeyDown
            AddHandler txtCell.PreviewKeyDown, AddressOf txtCell_PreviewKeyDown
        End If
    End Sub

    ''' <summary>
    ''' Builds one row per month of the company year. Column 0 holds the "MMM yy" label in upper
    ''' case, column 1 the percent, and column 2 the first-of-month date as dd/MM/yyyy, which Accept
    ''' parses when saving.
    ''' </summary>
    Public Sub DkDataGridView1()
        On Error GoTo L0
        Dim G_rst As New ADODB.Recordset
        Dim TargetMonth As Integer
        Dim FrmDate As Date
        Dim ToDate As Date
        Dim i As Integer = 0
        i = 0
        Dim sqlStr As String = ""
        Dim j As Integer = 0
        DataGridView1.Rows.Clear()
        Dim count As Integer
        Dim G_Sql As String = ""
        ' Only the first Company row's yearfrom and yearto are read.
        G_Sql = "Select * From Company"
        G_rst.Open(G_Sql, G_Con, 2, -1)
        FrmDate = G_rst.Fields("yearfrom").Value
        ToDate = G_rst.Fields("yearto").Value
        If G_rst IsNot Nothing Then
            G_rst.Close()
        End If
        G_rst = New ADODB.Recordset
        ' The loop runs while the month start is before ToDate. For example, a year running from
        ' the first of one month to the last day of the eleventh month after it yields twelve
        ' rows: the twelfth start is still before ToDate, and the thirteenth is not.
        While FrmDate < ToDate
            DataGridView1.Rows.Add()
            j = DataGridView1.RowCount - 1
            DataGridView1.Item(0, j).Value = Format(FrmDate, "MMM yy").ToUpper
            ' Rows are matched on month and year text only, so a stored Targetmonth on any day of
            ' that month matches.
            sqlStr = "Select * From Monthtargetper Where Format(Targetmonth,'MMM yy') = '" & Format(FrmDate, "MMM yy") & "'"
            G_rst.Open(sqlStr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            count = G_rst.RecordCount
            ' A month with no stored row leaves column 1 empty. A stored null Percent becomes ""
            ' through ToString, then 0 through Val, and is shown as "0.00".
            If count > 0 Then
                DataGridView1.Item(1, j).Value = Format(Val(G_rst.Fields("percent").Value.ToString()), "########0.00")
            End If
            If G_rst IsNot Nothing Then
                G_rst.Close()
            End If
            DataGridView1.Item(2, j).Value = Format(FrmDate, "dd/MM/yyyy")
            ' Moves the row date forward by one calendar month, starting from the day yearfrom
            ' gave.
            FrmDate = DateAdd("m", 1, FrmDate)
        End While
        ' Label2 is set from the return value of dk.Sk_GetTgtPlanTotalPer for column 1.
        Label2.Text = dk.Sk_GetTgtPlanTotalPer(DataGridView1, 1)

        G_rst = Nothing
        TargetMonth = Nothing
        FrmDate = Nothing
        ToDate = Nothing
        i = Nothing
        sqlStr = Nothing
        j = Nothing
        count = Nothing
        G_Sql = Nothing
        Exit Sub
' The log entry combines the last 8 characters of the stack trace text, the error number, the
' description and a frame method name. Entries are appended to Sk_ModTargetPlanSaveErr.txt under
' the start-up folder.
L0:
        Dim st As New StackTrace(Err.GetException, True)
        Dim errorno As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim frames As StackFrame() = st.GetFrames()
        Dim errline As String = ""
        For Each frame As StackFrame In frames
            errline = frame.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        ' For a lock-related error message, the handler waits 2 seconds and Resume runs the
        ' failing statement again. This repeats for as long as that error keeps recurring.
        If (Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update")) Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\Sk_ModTargetPlanSaveErr.txt", "  LN: -" & errorno & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & errline & vbNewLine, True)
            Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\Sk_ModTargetPlanSaveErr.txt", "  LN: -" & errorno & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & errline & vbNewLine, True)
        ' Any other error is logged, and execution continues with the statement after the one that
        ' failed.
        Resume Next
    End Sub
    ''' <summary>
    ''' Column 0 holds the product name (blank when null), column 1 the percent and column 2 Pno1,
    ''' which Accept writes back.
    ''' </summary>
    Public Sub DkDataGridView2()
        On Error Resume Next
        Dim G_rst As New ADODB.Recordset
        DataGridView2.Rows.Clear()
        G_rst.Open("select distinct b.Pno1 as Pno1, a.[Percent] as [Percent], b.pname as Pname from product as b left join Producttargetper as a on a.pno1= b.pno1", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Dim count As Integer = G_rst.RecordCount
        If count > 0 Then
            G_rst.MoveFirst()
            Dim i As Integer = 0
            i = 0
            While G_rst.EOF = False
                DataGridView2.Rows.Add()
                ' Rows.Add and the counter i advance together from a cleared grid, so i always
                ' addresses the row just added.
                If IsDBNull(G_rst.Fields("Pname").Value) = False Then
                    DataGridView2.Item(0, i).Value = G_rst.Fields("Pname").Value
                Else
                    DataGridView2.Item(0, i).Value = ""
                End If
                DataGridView2.Item(1, i).Value = Format(Val(G_rst.Fields("Percent").Value.ToString()), "########0.00")
                DataGridView2.Item(2, i).Value = G_rst.Fields("Pno1").Value
                i += 1
                G_rst.MoveNext()
            End While
            i = 0
        End If
        If G_rst IsNot Nothing Then
            G_rst.Close()
        End If
        Label4.Text = dk.Sk_GetTgtPlanTotalPer(DataGridView2, 1)
        G_rst = Nothing
        count = Nothing
    End Sub
    ''' <summary>
    ''' Accept empties MonthtargetPer and ProductTargetPer, then re-inserts rows from the grids.
    ''' If an insert fails, the changes are rolled back and the previous targets are kept.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Acceptbtn.Click
        On Error Resume Next
        Dim Answer As Microsoft.VisualBasic.MsgBoxResult
        Answer = MsgBox("Accept ???" + Chr(13) + "Are You Sure ?", vbQuestion + vbYesNo)
        If Answer = vbYes Then
            Dim saveFailed As Boolean = False
            ' Both deletes and all inserts run inside this transaction, so a rollback also brings
            ' back the deleted rows.
            G_Con.BeginTrans()
            Dim tgtbrs As New ADODB.Recordset
            Dim S_Sql As String = ""
            S_Sql = "Delete * From MonthtargetPer"
            tgtbrs.Open(S_Sql, G_Con, 2, -1)
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Only rows whose Val is above zero are inserted, so blank and zero targets leave
                ' no row in the table.
                If Val(DataGridView1.Item(1, i).Value) > 0 Then
                    Dim tgtsvStr As String = String.Empty
                    Dim tgtMonth As String = String.Empty
                    tgtMonth = DataGridView1.Item(2, i).Value
                    Dim tgtPer As Double = DataGridView1.Item(1, i).Value
                    If tgtPer <> "0.00" Or tgtPer <> 0.0 Then
                        ' The dd/MM/yyyy text from column 2 is rewritten as a #yyyy-MM-dd# literal
                        ' using the invariant culture, so day and month cannot be swapped.
                        tgtsvStr = "Insert Into MonthtargetPer(Targetmonth,[Percent])" & _
                                         "values(#" & Date.ParseExact(tgtMonth, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "#,'" & tgtPer & "')"
                        ' Under On Error Resume Next, clearing Err before each Execute means
                        ' Err.Number reflects only that insert.
                        Err.Clear()
                        G_Con.Execute(tgtsvStr)
                        If Err.Number <> 0 Then saveFailed = True
                    End If
                    tgtsvStr = Nothing
                    tgtMonth = Nothing
                    tgtPer = Nothing
                End If
            Next
            ' The product table is emptied the same way, with rows re-inserted from column 2
            ' (Pno1) and column 1.
            G_Con.Execute("Delete * From ProductTargetPer")
            For i As Integer = 0 To DataGridView2.Rows.Count - 1
                If Val(DataGridView2.Item(1, i).Value) > 0 Then
                    Dim tgtsvStr As String = String.Empty
                    Dim tgtpno1 As String = String.Empty
                    tgtpno1 = DataGridView2.Item(2, i).Value
                    Dim tgtPer As Double = DataGridView2.Item(1, i).Value
                    If tgtPer <> "0.00" Or tgtPer <> 0.0 Then
                        tgtsvStr = "Insert Into ProductTargetPer(Pno1,[Percent])" & _
                                         "values('" & tgtpno1 & "','" & tgtPer & "')"
                        Err.Clear()
                        G_Con.Execute(tgtsvStr)
                        If Err.Number <> 0 Then saveFailed = True
                    End If

                    tgtsvStr = Nothing
                    tgtpno1 = Nothing
                    tgtPer = Nothing
                End If
            Next

            If saveFailed Then
                G_Con.RollbackTrans()
                MsgBox("Targets could not be saved. The previous targets were kept.")
            Else
                G_Con.CommitTrans()
            End If

            If tgtbrs IsNot Nothing Then
                tgtbrs.Close()
            End If
            tgtbrs = Nothing
            S_Sql = Nothing
        End If
        Answer = Nothing
    End Sub

    Private Sub Acceptbtn_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Acceptbtn.CursorChanged
    End Sub
    ''' <summary>
    ''' Each of the three buttons turns red while it has focus and lime when it loses focus.
    ''' </summary>
    Private Sub Button1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Acceptbtn.GotFocus
        On Error Resume Next
        Acceptbtn.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Escape on Accept sends focus back to the first grid's percent column, which closes the
    ''' Escape cycle.
    ''' </summary>
    Private Sub Acceptbtn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Acceptbtn.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            DataGridView1.Focus()
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)
        End If
    End Sub

    Private Sub Acceptbtn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Acceptbtn.LostFocus
        On Error Resume Next
        Acceptbtn.BackColor = Color.Lime
    End Sub

    Private Sub Deletebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deletebtn.Click
        On Error Resume Next
        Targetdelete()
    End Sub
    ''' <summary>
    ''' The deletes run outside any transaction and take effect immediately.
    ''' </summary>
    Public Sub Targetdelete()
        On Error Resume Next
        Dim Answer As Microsoft.VisualBasic.MsgBoxResult
        Answer = MsgBox("Delete All ???" + Chr(13) + "Are You Sure ?", vbQuestion + vbYesNo)
        If Answer = vbYes Then
            Dim tgtbrs As New ADODB.Recordset
            tgtbrs.Open("Delete * From MonthtargetPer", G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)
            tgtbrs.Open("Delete * From ProductTargetPer", G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)
            ' Reloading rebuilds both grids from the emptied tables. The months and products stay
            ' listed, each with an empty or 0.00 percent.
            DkDataGridView1()
            DkDataGridView2()
            If tgtbrs Is Nothing Then
                tgtbrs.Close()
            End If
            tgtbrs = Nothing
        End If
        Answer = Nothing
    End Sub
    Private Sub Deletebtn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Deletebtn.GotFocus
        On Error Resume Next
        Deletebtn.BackColor = Color.Red
    End Sub
    Private Sub Deletebtn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Deletebtn.LostFocus
        On Error Resume Next
        Deletebtn.BackColor = Color.Lime
    End Sub

    Private Sub Rejectbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rejectbtn.Click
        On Error Resume Next
        Dim Answer As Microsoft.VisualBasic.MsgBoxResult
        Answer = MsgBox("Close ???" + Chr(13) + "Are You Sure ?", vbQuestion + vbYesNo)
        If Answer = vbYes Then
            Me.Close()
        End If
        Answer = Nothing
    End Sub

    Private Sub Rejectbtn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rejectbtn.GotFocus
        On Error Resume Next
        Rejectbtn.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Any character key pressed while Reject has focus closes the form without asking.
    ''' </summary>
    Private Sub Rejectbtn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Rejectbtn.KeyPress
        Me.Close()
    End Sub

    Private Sub Rejectbtn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rejectbtn.LostFocus
        Rejectbtn.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' The G_Con parameter hides any outer G_Con, so the caller gets the new connection only
    ''' through the return value. State 1 means the connection is open, so it is closed first.
    ''' </summary>
    Public Function asOpenDB(ByVal G_Con As Connection) As Connection
        On Error Resume Next
        If G_Con.State = 1 Then
            G_Con.Close()
        End If
        ' Stores the connection string in ADOStrcnn, pointing at the database named by File with
        ' an ".accdb" suffix added.
        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ".accdb;Persist Security Info=False"
        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function
    Public Function asCloseDB(ByVal G_Con) As Connection
        On Error Resume Next
        Return G_Con
    End Function

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        On Error Resume Next
        Dim textBox As TextBox = CType(e.Control, TextBox)
        If Me.DataGridView1.CurrentCell.ColumnIndex = 1 Then
            RemoveHandler textBox.KeyPress, AddressOf txtEditCell_KeyPress
            AddHandler textBox.KeyPress, AddressOf txtEditCell_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Key characters are compared with Keys values by character code: Back is 8, Enter is 13 and
    ''' Escape is 27. Backspace returns early, so it skips the digit filter.
    ''' </summary>
    Private Sub txtEditCell_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        Dim KeyVal As Integer
        KeyVal = Asc(e.KeyChar)
        If KeyVal = Keys.Back Then
            Exit Sub
        End If
        If KeyVal = Keys.Escape Then
            DataGridView2.Focus()
            DataGridView2.CurrentCell = DataGridView2.Rows(0).Cells(1)
        End If
        ' Enter formats only DataGridView1's open editor, to two decimals. For DataGridView2,
        ' formatting happens in CellStateChanged.
        If KeyVal = Keys.Enter Then
            If DataGridView1.EditingControl.Visible = True Then
                DataGridView1.CurrentCell.Value = Format(Val(DataGridView1.EditingControl.Text), "#######0.00")
            End If
        End If
        ' Every other character, including Escape and Enter, is filtered by pmsCheckDoubleValue,
        ' which marks it handled when rejected.
        If Not pmsCheckDoubleValue(Sender, e) Then
            e.Handled = True
        End If
        KeyVal = Nothing
    End Sub

    ''' <summary>
    ''' Accepts only the characters 0 to 9 and ".", and accepts "." only when the editor's text has
    ''' no point yet. For example, typing "." into "12.5" gives InStr 3, so the character is
    ''' rejected.
    ''' </summary>
    Private Function pmsCheckDoubleValue(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        On Error Resume Next
        Dim myStr As String = "0123456789."
        If Not myStr.Contains(e.KeyChar) Then
            e.Handled = True
            Return False
        End If
        Dim i As Integer = InStr(sender.Text, ".")
        If i > 0 And e.KeyChar = "." Then
            e.Handled = True
            Return False
        End If
        i = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Runs when a percent cell's state changes. It reformats the cell to two decimals, then checks
    ''' the column total returned by dk.Sk_GetTgtPlanTotalPer.
    ''' </summary>
    Private Sub DataGridView2_CellStateChanged(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridView2.CellStateChanged
        If e.Cell.ColumnIndex = 1 Then
            DataGridView2.Rows(e.Cell.RowIndex).Cells(e.Cell.ColumnIndex).Value _
                                = Format(Val(DataGridView2.Rows(e.Cell.RowIndex).Cells(e.Cell.ColumnIndex).Value), "#######0.00")
            Label4.Text = dk.Sk_GetTgtPlanTotalPer(DataGridView2, e.Cell.ColumnIndex)
            Dim G_temonpc As Double = dk.Sk_GetTgtPlanTotalPer(DataGridView2, e.Cell.ColumnIndex)
            ' If the total is over 100 (for example, other rows at 95 plus 10 here gives 105), a
            ' message is shown and this cell is reset to "0.00".
            If G_temonpc <= 100 Then
                Label4.Text = Format(G_temonpc, "####0.00")
            Else
                MsgBox("Sorry! Total Percnet Must Not Exceed To 100!")
                DataGridView2.Rows(e.Cell.RowIndex).Cells(e.Cell.ColumnIndex).Value = "0.00"
            End If
        End If
    End Sub


    Private Sub DataGridView2_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView2.EditingControlShowing
        On Error Resume Next
        Dim textBox As TextBox
        textBox = CType(e.Control, TextBox)
        If Me.DataGridView2.CurrentCell.ColumnIndex = 1 Then
            RemoveHandler textBox.KeyPress, AddressOf txtEditCell_KeyPress
            AddHandler textBox.KeyPress, AddressOf txtEditCell_KeyPress
        End If
        textBox = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same rule as DataGridView2_CellStateChanged. Label2 is updated only while the
    ''' total stays at or below 100.
    ''' </summary>
    Private Sub DataGridView1_CellStateChanged(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridView1.CellStateChanged
        On Error Resume Next
        If e.Cell.ColumnIndex = 1 Then
            DataGridView1.Rows(e.Cell.RowIndex).Cells(e.Cell.ColumnIndex).Value _
                                = Format(Val(DataGridView1.Rows(e.Cell.RowIndex).Cells(e.Cell.ColumnIndex).Value), "#######0.00")
            Dim G_temonpc As Double = dk.Sk_GetTgtPlanTotalPer(DataGridView1, e.Cell.ColumnIndex)
            If G_temonpc <= 100 Then
                Label2.Text = Format(G_temonpc, "####0.00")
            Else
                MsgBox("Sorry! Total Percnet Must Not Exceed To 100!")
                DataGridView1.Rows(e.Cell.RowIndex).Cells(e.Cell.ColumnIndex).Value = "0.00"
            End If
            G_temonpc = Nothing
        End If
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            DataGridView2.Focus()
            DataGridView2.CurrentCell = DataGridView2.Rows(0).Cells(1)
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Acceptbtn.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Escape in the month grid moves to the product grid's percent column, and Escape there moves
    ''' on to Accept.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            DataGridView2.Focus()
            DataGridView2.CurrentCell = DataGridView2.Rows(0).Cells(1)
        End If
    End Sub

    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Acceptbtn.Focus()
        End If
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub
End Class
