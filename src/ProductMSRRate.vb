' Lets the user view and edit the rate stored against each product, then save all rates in one
' database transaction. On load, every product name and rate is read from the product table into
' the grid, names upper-cased and rates shown to two decimals. While editing, keystrokes in the
' rate cells are limited to digits, backspace and one decimal point, and a cell is reformatted
' when its state changes. Accept writes the grid values back to matching records and commits,
' while Reject closes the form after a yes/no prompt.
Option Compare Text

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Diagnostics
Imports ADODB
Imports System.Math
Imports System.Data.OleDb


Public Class ProductMSRRate

    ''' <summary>
    ''' Keeps the form from being resized again if Load fires more than once on the same instance.
    ''' </summary>
    Private AllowResize As Boolean = True

    Private Sub btnReject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReject.Click
        On Error Resume Next
        Dim MsgType As MsgBoxStyle = MsgBoxStyle.Question + MsgBoxStyle.YesNo
        Dim Title As String = btnReject.Text.Trim
        Dim i As Integer
        ' Mid from position 2 drops the first character of the button caption, so a caption such
        ' as "&Reject" would show as "Reject". MsgBox returns a MsgBoxResult, which is compared
        ' with Yes below.
        i = MsgBox(Space(4) & Mid(Title, 2, Title.Length) & " !!! " & Chr(13) & "Are You Sure ?", MsgType)
        If i = MsgBoxResult.Yes Then
            Me.Close()
        End If
        MsgType = Nothing
        Title = Nothing
        i = Nothing
    End Sub


    ''' <summary>
    ''' Each product's rate is taken from the grid row with its name, so a grid sorted by a click on
    ''' a heading still saves each rate to its own product, and a product added since loading, which
    ''' has no row, keeps its rate.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        On Error GoTo err_handler
        Dim mRs As New ADODB.Recordset
        Dim iRecCount As Integer
        Dim MsgType As MsgBoxStyle
        Dim Title As String
        Dim i As Integer
        Dim ssql As String = ""
        ssql = "select pname, msrrate from product order by pname asc"
        MsgType = MsgBoxStyle.Question + MsgBoxStyle.YesNo
        Title = btnAccept.Text.Trim
        i = MsgBox(Space(4) & Mid(Title, 2, Title.Length) & " !!! " & Chr(13) & "Are You Sure ?", MsgType)
        If i = MsgBoxResult.Yes Then
            G_Con.BeginTrans()
            ' A static cursor gives an exact RecordCount, which sets how many times the outer loop
            ' moves through the records.
            mRs.Open(ssql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            iRecCount = mRs.RecordCount
            For cnt = 0 To iRecCount - 1
                For Each r As DataGridViewRow In dg.Rows
                    ' With Option Compare Text this equality ignores case, so the upper-casing
                    ' only matters for display. A record with no matching row keeps the rate it
                    ' was read with, and that unchanged value is what Update writes back.
                    If r.Cells(0).Value = mRs.Fields("pname").Value.ToString().ToUpper Then mRs.Fields("msrrate").Value = r.Cells(1).Value
                Next
                ' Each record is saved as it is visited, inside the transaction, so an error partway
                ' undoes the rows written before it as well.
                mRs.Update()
                mRs.MoveNext()
            Next
            If Not mRs Is Nothing Then mRs.Close()
            G_Con.CommitTrans()
        End If
        mRs = Nothing
        iRecCount = Nothing
        MsgType = Nothing
        Title = Nothing
        i = Nothing
        ssql = Nothing
        Exit Sub

err_handler:
        ' The stack trace and error number overwrite the log file each time, because the append
        ' argument is False.
        Dim st As New StackTrace(Err.GetException, True)
        Dim error_line As String = st.ToString
        createErrorLogDir()
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\MsrrateSaveErr.txt", " " & "LN: " & "-" & error_line & Err.Number.ToString, False)
        If Not mRs Is Nothing AndAlso mRs.State = ADODB.ObjectStateEnum.adStateOpen Then
            ' ADO raises an error when a recordset with a pending edit is closed, so the edit is
            ' cancelled first.
            If mRs.EditMode <> ADODB.EditModeEnum.adEditNone Then mRs.CancelUpdate()
            mRs.Close()
        End If
        ' Undoes every record updated since BeginTrans, so either all rates are saved or none are.
        G_Con.RollbackTrans()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Product Conversion")

    End Sub


    Private Sub ProductMSRRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyClass.KeyDown
        On Error Resume Next
        ' Alt+R works as a shortcut for Reject and shows the same confirmation prompt.
        If e.Alt = True AndAlso e.KeyCode = Keys.R Then
            btnReject_Click(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub ProductMSRRate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Load
        On Error Resume Next
        If AllowResize = True Then
            ' Runs only on the first Load, because the flag is cleared straight after.
            ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If
        LoadGridProductMsrRate()
        ' Nothing converts to 0 as an Integer, so this selects the rate cell of the first row. On
        ' an empty grid the error is skipped by Resume Next.
        dg.CurrentCell = dg.Item(1, Nothing)
    End Sub

    Sub LoadGridProductMsrRate()
        On Error GoTo err_handler
        Dim mRs As New ADODB.Recordset
        dg.Rows.Clear()
        Dim sSql As String = ""
        Dim reccount As Integer
        sSql = "select pname, msrrate from product order by pname asc"
        ' RecordCount is used as the loop bound, so the static cursor is needed for an exact
        ' count.
        mRs.Open(sSql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        reccount = mRs.RecordCount
        If reccount > 0 Then
            For c = 0 To reccount - 1
                dg.Rows.Add()
                dg.Item(0, c).Value = mRs.Fields("pname").Value.ToString().ToUpper
                ' A null rate becomes an empty string and Val gives 0, so it shows as "0.00". A
                ' stored 12.5 shows as "12.50".
                dg.Item(1, c).Value = Format(Val(mRs.Fields("msrrate").Value.ToString), "#######0.00")

                mRs.MoveNext()
            Next
        End If
        If Not mRs Is Nothing Then
            mRs.Close()
        End If
        If dg.RowCount > 0 Then
            ' Moves the initial selection from the name cell to the rate cell, so typing starts on
            ' the editable value.
            dg.Item(0, 0).Selected = False
            dg.Item(1, 0).Selected = True
            dg.Focus()
        End If
        mRs = Nothing
        reccount = Nothing
        sSql = Nothing
        Exit Sub
err_handler:
        Dim st As New StackTrace(Err.GetException, True)
        Dim error_line As String = st.ToString
        createErrorLogDir()
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\MsrrateSaveErr.txt", " " & "LN: " & "-" & error_line & Err.Number.ToString, False)
        If Not mRs Is Nothing AndAlso mRs.State = ADODB.ObjectStateEnum.adStateOpen Then
            mRs.Close()
        End If
    End Sub

    Private Sub btnAccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.GotFocus
        On Error Resume Next
        btnAccept.BackColor = Color.Orange

    End Sub
    Private Sub btnAccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.LostFocus
        On Error Resume Next
        btnAccept.BackColor = Color.Lime
    End Sub

    Private Sub btnReject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReject.GotFocus
        On Error Resume Next
        btnReject.BackColor = Color.Orange
    End Sub
    Private Sub btnReject_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReject.LostFocus
        On Error Resume Next
        btnReject.BackColor = Color.Lime
    End Sub
    Private Sub dg_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dg.CellFormatting
        On Error Resume Next
        ' Every row's name cell is painted pink on each formatting event, which marks the name
        ' column apart from the rates.
        For cnt = 0 To dg.Rows.Count - 1
            dg.Rows(cnt).Cells(0).Style.BackColor = Color.Pink
        Next
    End Sub
    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        On Error Resume Next
        KeyValidate(e)
        ' Enter (character 13) on the last row moves focus to Accept instead of leaving the user
        ' in the grid.
        If Asc(e.KeyChar) = 13 Then
            If dg.CurrentRow.Index = dg.Rows.Count - 1 Then
                btnAccept.Focus()
            End If
        End If
    End Sub
    Private Sub dg_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dg.EditingControlShowing
        On Error Resume Next
        Dim TB As New TextBox
        If TypeOf (e.Control()) Is TextBox Then
            TB = CType(e.Control, TextBox)
            ' The editing TextBox can be reused for later cells, so the handler is removed before
            ' it is added, which keeps it attached only once.
            RemoveHandler TB.KeyPress, AddressOf TextValidationGrod
            AddHandler TB.KeyPress, AddressOf TextValidationGrod
        End If
        TB = Nothing
    End Sub
    Private Sub TextValidationGrod(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        If TypeOf (sender) Is TextBox Then

            Dim KeyAsci = "0123456789."
            ' Backspace (character 8) always passes, so the user can delete even though it is not
            ' in the allowed set.
            If Asc(e.KeyChar) = 8 Then
            Else
                If KeyAsci.Contains(e.KeyChar) <> True Then
                    e.Handled = True
                Else
                    Dim TB As New TextBox
                    TB = sender
                    ' A second decimal point is blocked: with "12.5" already typed, pressing "."
                    ' is marked handled and ignored.
                    If e.KeyChar = "." Then
                        If TB.Text.Contains(".") Then
                            e.Handled = True
                        End If
                    End If
                End If
            End If
            KeyAsci = Nothing

        End If

    End Sub
    Function asOpenDB(ByVal G_Con As Connection) As Connection
        On Error Resume Next
        ' State 1 is adStateOpen. Because the parameter is ByVal, the caller sees the new
        ' connection only through the return value.
        If G_Con.State = 1 Then G_Con.Close()

        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                   File & ".mdb;Persist Security Info=" & "False"
        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function
    Function asCloseDB(ByVal G_Con As Object) As Connection
        On Error Resume Next
        Return G_Con
    End Function

   
    Private Sub dg_CellStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles dg.CellStateChanged
        On Error Resume Next
        Dim i As Integer = dg.CurrentRow.Index
        Dim J As Integer = dg.CurrentCell.ColumnIndex
        ' Only the rate column is reformatted: typing "7" becomes "7.00", and text Val cannot read
        ' becomes "0.00".
        If dg.CurrentCell.ColumnIndex = 1 Then
            If Not IsDBNull(dg.Item(J, i).Value) Then
                dg.Item(J, i).Value = Format(Val(dg.Item(J, i).Value), "######0.00")
            Else
                dg.Item(J, i).Value = ""
            End If
        End If
        i = Nothing
        J = Nothing
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        On Error Resume Next
        ' Escape leaves the grid for Accept, and Escape on either button returns focus to the
        ' grid.
        If e.KeyCode = Keys.Escape Then
            btnAccept.Focus()
        End If
    End Sub

    Private Sub btnAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            dg.Focus()
        End If
    End Sub
    Private Sub btnReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            dg.Focus()
        End If
    End Sub
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyClass.FormClosed
        ' Runs after the form has closed, whether through Reject, Alt+R or any other way of
        ' closing it.
        Dim obj As jkMemoryCleaner = New jkMemoryCleaner
        obj.FlushMem()
    End Sub
End Class
