' Handles saving and editing for the target entry form: a target header row in table target plus
' item lines in table targetdetail, shown in the dgproduct grid. The grid's columns 0 to 5 hold
' group, product name, quantity, rate, amount and product number. ReadTargetprev pulls a stored
' target into the grid and adds its totals to Label13 (items), Label12 (quantity) and Label15
' (amount). rKProductdetailAddUp moves a grid line back into the entry boxes and takes its figures
' off those totals. rkSTargetAdd writes the header from those labels and the lines from the grid
' on G_Con. The other handlers drive lookups, upper-casing, Escape focus moves and an incremental
' grid search.
Option Compare Text
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports ADODB
Imports System.Runtime.InteropServices.Marshal
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class pmsFrmTargetEntry
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Copies the target numbered in txtprevno onto the form. Its header totals are added to the
   ''' values the labels already show, and its detail lines are appended to the grid one by one with
   ''' Rows.Add.
   ''' </summary>
   Sub ReadTargetprev()
      On Error GoTo err_Renamed
      ' Detaching any data source is needed because Rows.Add cannot add rows to a bound
      ' DataGridView.
      Me.dgproduct.DataSource = Nothing
      Dim lqrydisplay As ADODB.Recordset
      Dim lstr As String = String.Empty
      Dim Tempno As Long
      Dim lrowno As Integer
      Dim lDgrowno As Integer

      Tempno = 0
      Me.txtparticulars.Text = ""
      Me.txtquantity.Text = ""
      Me.txtrate.Text = ""
      Me.txtamount.Text = ""
      lqrydisplay = New ADODB.Recordset
      lstr = ""
      ' Val gives 0 for a blank or non-numeric entry, so an empty box queries targetno 0.
      Tempno = Val(Me.txtprevno.Text) ' for saving
      lstr = "Select * from target where targetno = " & Tempno & ""
      lqrydisplay.Open(lstr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
      lrowno = lqrydisplay.RecordCount
      If lrowno > 0 Then
         ' Label text goes through Val, so a blank label counts as 0. For example, Label15 showing
         ' 120.00 plus a stored amount of 80 becomes 200, formatted as 200.00 with at least one
         ' integer digit and two decimals.
         Label13.Text = Val(Label13.Text) + Val(lqrydisplay.Fields("noofitem").Value.ToString())
         Label13.Text = Format(Val(Label13.Text), "#######0.00")
         Label15.Text = Val(Label15.Text) + Val(lqrydisplay.Fields("amount").Value.ToString())
         Label15.Text = Format(Val(Label15.Text), "#######0.00")
         Label12.Text = Val(Label12.Text) + Val(lqrydisplay.Fields("quantity").Value.ToString())
         Label12.Text = Format(Val(Label12.Text), "#######0.00")
      End If
      If Not lqrydisplay Is Nothing Then
         lqrydisplay.Close()
      End If
      ' The same recordset object is reopened for the detail query after the header query is
      ' closed.
      lstr = "Select * from targetdetail where targetno = " & Tempno & ""
      lqrydisplay.Open(lstr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
      lrowno = lqrydisplay.RecordCount
      If lrowno > 0 Then
         While Not (lqrydisplay.EOF)
            ' Every row returned carries this targetno because of the WHERE clause, so each pass
            ' adds one grid row and moves to the next record.
            If lqrydisplay.Fields("targetno").Value = Tempno Then
               Me.dgproduct.Rows.Add()
               lDgrowno = dgproduct.RowCount - 1
               ' Grid layout used throughout: 0 group, 1 product name, 2 quantity, 3 rate, 4
               ' amount, 5 product number.
               dgproduct.Item(5, lDgrowno).Value = lqrydisplay.Fields("pno").Value
               dgproduct.Item(2, lDgrowno).Value = lqrydisplay.Fields("quantity").Value
               Label12.Text = Val(Label12.Text) + Val(Me.txtquantity.Text)
               Label12.Text = Format(Val(Label12.Text), "#######0.00")
               dgproduct.Item(4, lDgrowno).Value = lqrydisplay.Fields("amount").Value
               dgproduct.Item(3, lDgrowno).Value = lqrydisplay.Fields("rate").Value
               ' A NULL group name is shown as "" so that the blank-row tests elsewhere, which
               ' compare columns 0 and 1 with "", work on strings rather than DBNull.
               If Not IsDBNull(lqrydisplay.Fields("groupname").Value) Then
                  dgproduct.Item(0, lDgrowno).Value = lqrydisplay.Fields("groupname").Value
               Else
                  dgproduct.Item(0, lDgrowno).Value = ""
               End If
               ' The product name is not read from targetdetail. SK_CodeStr fetches it from the
               ' product table, keyed on the line's pno.
               dgproduct.Item(1, lDgrowno).Value = SK_CodeStr("pname", "Pno1", lqrydisplay.Fields("pno").Value, "product", G_Con)
               lqrydisplay.MoveNext()
               If lqrydisplay.EOF Then
                  Exit While
               End If
            End If
         End While
      End If
      If Not lqrydisplay Is Nothing Then
         lqrydisplay.Close()
      End If
      Dim maxno As Long
      maxno = Me.dgproduct.Rows.Count
      ' The item count shown is the grid's row count after loading.
      txtnoofitemparticular.Text = Val(maxno)
      Tempno = 0
      lqrydisplay = Nothing
      lstr = Nothing
      maxno = 0
      lrowno = 0
      Exit Sub

err_Renamed:

      ' In the error handler, lineNum is the last eight characters of the stack trace text.
      ' get_Current_MethodName keeps only the last frame's name, because each pass of the loop
      ' overwrites it.
      Dim lStackTrace As StackTrace = New StackTrace(Err.GetException, True)
      Dim lineNum As String = Microsoft.VisualBasic.Right(lStackTrace.ToString(), 8)
      Dim get_Current_MethodName As String = String.Empty
      For Each sf As StackFrame In lStackTrace.GetFrames()
         get_Current_MethodName = sf.GetMethod().Name + vbNewLine
      Next

      common.createErrorLogDir() ' create error log dir if not exists.
      ' A lock or update conflict is appended to TargetEntrySaveErr.txt. After a two-second pause,
      ' Resume re-runs the failing statement, so this retries until the conflict clears. Any other
      ' error is logged and execution carries on at the next statement.
      If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
         My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" + lineNum + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") " + "Fun:" + get_Current_MethodName + vbNewLine, True)
         System.Threading.Thread.Sleep(2000)
         Resume
      End If
      My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" + lineNum + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") " + "Fun:" + get_Current_MethodName + vbNewLine, True)

      Resume Next

   End Sub

   ''' <summary>
   ''' Takes the selected grid line back into the entry boxes for editing. It copies its six cells
   ''' into the text boxes, blanks the cells, recounts the non-empty lines and subtracts the line's
   ''' quantity and amount from the running totals.
   ''' </summary>
   Sub rKProductdetailAddUp()
      On Error GoTo err_Renamed
      Dim J As Integer
      Dim lRowno As Integer
      Dim lTempstr As String
      J = 0
      ' The item count drops by one because the line leaves the grid for the entry boxes.
      Me.txtnoofitemparticular.Text = Val(Me.txtnoofitemparticular.Text) - 1
      lRowno = 0
      lRowno = dgproduct.CurrentRow.Index
      txtcindexparticular.Text = ""
      ' The index of the line being edited is kept in txtcindexparticular.
      txtcindexparticular.Text = lRowno
      If Not IsDBNull(dgproduct.Item(5, lRowno).Value) Then
         txtpno.Text = Val(dgproduct.Item(5, lRowno).Value)
      End If
      lTempstr = ""
      lTempstr = dgproduct.Item(0, lRowno).Value
      Txtgroup.Text = lTempstr
      lTempstr = ""
      lTempstr = dgproduct.Item(1, lRowno).Value
      txtparticulars.Text = lTempstr
      If Not IsDBNull(dgproduct.Item(2, lRowno).Value) Then
         Me.txtquantity.Text = CStr(dgproduct.Item(2, lRowno).Value)
      End If
      If Not IsDBNull(dgproduct.Item(3, lRowno).Value) Then
         Me.txtrate.Text = dgproduct.Item(3, lRowno).Value
      End If
      If Not IsDBNull(dgproduct.Item(4, lRowno).Value) Then
         Me.txtamount.Text = dgproduct.Item(4, lRowno).Value
      End If
      J = 0
      ' All six cells (0 to 5) are blanked instead of removing the row. The row stays in the grid
      ' but counts as empty to the count below and to the save, which skips rows whose columns 0
      ' and 1 are both empty.
      Do While J <= 5
         dgproduct.Item(J, lRowno).Value = ""
         J += 1
      Loop
      Dim lcount As Integer = 0
      Dim I As Integer
      For I = 0 To Me.dgproduct.Rows.Count - 1
         ' A cell holding Nothing compares equal to "" in VB, so rows never filled in are not
         ' counted either.
         If dgproduct.Item(0, I).Value <> "" Or dgproduct.Item(1, I).Value <> "" Then
            lcount += 1
         End If
      Next
      Me.txtquantity.Focus()

      Label13.Text = lcount
      ' For example, Label12 at 50.00 with a line quantity of 10 becomes 40.00. Label15 loses the
      ' line amount the same way.
      Label12.Text = Val(Label12.Text) - Val(Me.txtquantity.Text)
      Label12.Text = Format(Val(Label12.Text), "#######0.00")
      Label15.Text = Val(Label15.Text) - Val(Me.txtamount.Text)
      Label15.Text = Format(Val(Label15.Text), "#######0.00")
      lcount = 0
      lTempstr = Nothing
      J = 0
      lRowno = 0
      Exit Sub
err_Renamed:
      Dim lStackTrace As StackTrace = New StackTrace(Err.GetException, True)
      Dim lineNum As String = Microsoft.VisualBasic.Right(lStackTrace.ToString(), 8)
      Dim get_Current_MethodName As String = String.Empty
      For Each sf As StackFrame In lStackTrace.GetFrames()
         get_Current_MethodName = sf.GetMethod().Name + vbNewLine
      Next

      common.createErrorLogDir() ' create error log dir if not exists.
      If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
         My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" + lineNum + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") " + "Fun:" + get_Current_MethodName + vbNewLine, True)
         System.Threading.Thread.Sleep(2000)
         Resume
      End If
      My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" + lineNum + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") " + "Fun:" + get_Current_MethodName + vbNewLine, True)

      Resume Next
   End Sub

   ''' <summary>
   ''' Writes the header and then replaces all detail lines for txtno in one transaction. A failing
   ''' step rolls the save back and is reported to the user.
   ''' </summary>
   Sub rkSTargetAdd()        ' add in data base

      On Error GoTo err_Renamed
      Dim lqrysale As ADODB.Recordset
      Dim lstr As String = String.Empty
      Dim Lblread As Integer
      Dim Tempno As Long
      Dim Ldeletestr As String = String.Empty
      Dim J As Integer
      Dim lstr1 As String = String.Empty
      Dim lPartyno As Integer
      Dim Lblread1 As Integer

      ' Partytype is stored as 2 for a party-wise target and 1 otherwise.
      If ChkPartyWise.Checked = True Then
         lPartyno = 2
      Else
         lPartyno = 1
      End If

      Lblread = 0
      lstr = ""
      lstr1 = ""

      Tempno = 0
      Tempno = Val(Me.txtno.Text) ' for saving
      lstr = "Select * from target where targetno = " & Tempno & ""
      G_Con.BeginTrans()
      lqrysale = New ADODB.Recordset
      ' Here 3 and 2 are adOpenStatic and adLockPessimistic, the same cursor and lock that
      ' ReadTargetprev names explicitly.
      lqrysale.Open(lstr, G_Con, 3, 2)
      Lblread = lqrysale.RecordCount
      ' With no header for this number, the target is new, so a row is added and given targetno.
      ' An existing header keeps its number and has only its other fields overwritten.
      If Lblread = 0 Then
         lqrysale.AddNew()
      End If
      If Lblread = 0 Then
         lqrysale.Fields("targetno").Value = Val(Me.txtno.Text)
      End If
      lqrysale.Fields("Partytype").Value = lPartyno              '' for party
      lqrysale.Fields("targetmonth").Value = Me.Maskedtxttargetmonth.Text
      lqrysale.Fields("targetdate").Value = Me.MaskTargetDate.Text
      lqrysale.Fields("msrno").Value = Val(Me.txtmsrno.Text)
      lqrysale.Fields("districtno").Value = Val(Me.txtheadqtrNo.Text)
      ' The header totals come from the labels kept up by ReadTargetprev and rKProductdetailAddUp,
      ' not from a sum over the grid at save time.
      lqrysale.Fields("noofitem").Value = Val(Me.Label13.Text)
      lqrysale.Fields("quantity").Value = Val(Me.Label12.Text)
      lqrysale.Fields("amount").Value = Val(Me.Label15.Text)
      lqrysale.Fields("SalesManNo").Value = Val(Me.TextBox1.Text)

      ' UpdateBatch(1) is UpdateBatch with adAffectCurrent, which writes only the current row.
      If Lblread = 0 Then
         lqrysale.Update()        ''data saved at here
      Else
         lqrysale.UpdateBatch(1)
      End If

      If Lblread = 0 Then
         lqrysale.Update()
      Else
         lqrysale.UpdateBatch(1)
      End If
      If Not lqrysale Is Nothing Then
         lqrysale.Close()
      End If

      'TargetDetail
      Ldeletestr = "delete * from targetdetail where targetno=" & Tempno
      ' Deleting and re-inserting the lines means a line blanked in the grid disappears from the
      ' table on save.
      G_Con.Execute(Ldeletestr)
      Ldeletestr = "Select * from targetdetail where targetno = " & Tempno & ""
      lqrysale = New ADODB.Recordset
      ' The recordset reopened after the delete is used only to add new rows.
      lqrysale.Open(Ldeletestr, G_Con, 3, 2)
      Lblread1 = 0
      Lblread1 = lqrysale.RecordCount
      For J = 0 To dgproduct.Rows.Count - 1
         ' A row is written only when column 0 or 1 is non-empty. When not party-wise, it also
         ' needs a non-zero product number in column 5. So a row with a group name but a blank pno
         ' is dropped there, yet kept when party-wise.
         If dgproduct.Item(0, J).Value <> "" Or dgproduct.Item(1, J).Value <> "" Then

            If (Not (Val(dgproduct.Item(5, J).Value) = 0) And ChkPartyWise.Checked = False) Or ChkPartyWise.Checked = True Then
               lqrysale.AddNew()
               lqrysale.Fields("targetno").Value = Val(Me.txtno.Text)
               lqrysale.Fields("groupname").Value = dgproduct.Item(0, J).Value
               lqrysale.Fields("quantity").Value = Val(dgproduct.Item(2, J).Value)
               lqrysale.Fields("rate").Value = Val(dgproduct.Item(3, J).Value)
               lqrysale.Fields("amount").Value = Val(dgproduct.Item(4, J).Value)
               ' The product number is stored as the raw cell value, while quantity, rate and
               ' amount go through Val.
               lqrysale.Fields("pno").Value = dgproduct.Item(5, J).Value
               If Lblread1 = 0 Then
                  lqrysale.Update()        ''data saved at here
               Else
                  lqrysale.UpdateBatch(1)
               End If
               If Lblread1 = 0 Then
                  lqrysale.Update()
               Else
                  lqrysale.UpdateBatch(1)
               End If
            End If
         End If
      Next
      If Not lqrysale Is Nothing Then
         lqrysale.Close()
      End If
      G_Con.CommitTrans()
      ' From here errors are ignored, so a failure while preparing the next entry cannot reach the
      ' rollback handler after the commit.
      On Error Resume Next
      ' The &Accept caption marks new-entry mode: txtno is refilled by SK_NewMultiIntSNo from
      ' table Target and the target date, and the boxes and totals are cleared. Otherwise focus
      ' returns to txtno.
      If Me.btnaccept.Text = "&Accept" Then
         Me.txtno.Text = SK_NewMultiIntSNo("targetno", "Target", G_Con, Me.MaskTargetDate.Text, "targetdate")
         Me.txtparticulars.Text = ""
         Me.txtquantity.Text = ""
         Me.txtrate.Text = ""
         Me.txtamount.Text = ""
         Me.txtmsrname.Text = ""
         Me.txtheadqtr.Text = ""
         Me.txtprevno.Text = ""
         ' Cleared totals read as 0 through Val, so the next target's sums start from zero.
         Me.Label12.Text = ""
         Me.Label13.Text = ""
         Me.Label15.Text = ""
         Me.txtheadqtr.Focus()
      Else
         Me.txtno.Focus()
      End If

      Tempno = 0
      lqrysale = Nothing
      lstr = Nothing
      Lblread = Nothing
      Ldeletestr = Nothing
      J = Nothing
      lstr1 = Nothing
      lPartyno = Nothing
      Lblread1 = Nothing
      Exit Sub

err_Renamed:
      MsgBox("The target could not be saved. " & Err.Description, MsgBoxStyle.Critical)
      ' Resume err_Rollback clears the pending error before cleanup. With Resume Next on,
      ' CancelUpdate and Close are attempted whatever state lqrysale is in, and the transaction is
      ' then rolled back.
      Resume err_Rollback
err_Rollback:
      On Error Resume Next
      lqrysale.CancelUpdate()
      lqrysale.Close()
      G_Con.RollbackTrans()
      lqrysale = Nothing

   End Sub

   Private Sub ChkPartyWise_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkPartyWise.CheckStateChanged
      On Error Resume Next
      ' Party-wise mode relabels the name prompt and lets Tab reach the group box; otherwise Tab
      ' skips it.
      If Me.ChkPartyWise.CheckState = CheckState.Checked Then
         Me.Label4.Text = "P. Name"
         Me.Txtgroup.TabStop = True
      Else
         Me.Label4.Text = "MSR Name"
         Me.Txtgroup.TabStop = False
      End If

   End Sub


   Private Sub ChkPartyWise_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkPartyWise.Click
      On Error Resume Next

      ' Checking party-wise enables the MSR name box and moves focus there.
      If Me.ChkPartyWise.Checked = True Then
         Me.txtmsrname.Enabled = True
         Me.txtmsrname.Focus()
      End If

   End Sub

   Private Sub Txtgroup_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtgroup.DoubleClick

      On Error Resume Next
      Dim lQrystr As String = String.Empty
      Sk_FrmSelection = New Sk_FrmSelectionJK
      lQrystr = "Select p.groupname from [group] as p Order By p.groupname asc"
      ' Picks a product group into Txtgroup from the group table in name order. The table name is
      ' bracketed because GROUP is an SQL keyword.
      Sk_Selectionwindow(Me.Txtgroup, lQrystr, "PRODUCT GROUP", G_Con, txtparticulars, Nothing, Nothing)
      lQrystr = Nothing
   End Sub


   Private Sub Txtgroup_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtgroup.GotFocus
      Txtgroup.SelectAll()
      Txtgroup.BackColor = Color.Lime
   End Sub

   Private Sub Txtgroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtgroup.KeyPress

      On Error Resume Next
      ' Lower-case a to z (codes 97 to 122) become capitals before KeyValidateSpecialChar sees the
      ' key.
      If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
         e.KeyChar = CChar(e.KeyChar.ToString.ToUpper)
      End If
      Call KeyValidateSpecialChar(e)
      ' Enter opens the group list unless the box holds a name that validates. Only in that
      ' case does KeyF handle the key.
      If Asc(e.KeyChar) = 13 Then
         ' VB's Or evaluates both sides, so SK_SNamevalidate runs even when the box is blank.
         If (Txtgroup.Text.Trim = "") Or Not (SK_SNamevalidate(Txtgroup, "groupname", "group", G_Con)) Then
            Dim lQrystr As String = String.Empty
            Sk_FrmSelection = New Sk_FrmSelectionJK
            lQrystr = "Select p.groupname from [group] as p Order By p.groupname asc"
            Sk_Selectionwindow(Me.Txtgroup, lQrystr, "PRODUCT GROUP", G_Con, txtparticulars, Nothing, Nothing)
         Else
            KeyF(e)
         End If
      End If
   End Sub

   Private Sub Txtgroup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtgroup.LostFocus
      On Error Resume Next
      Me.Txtgroup.BackColor = Color.LemonChiffon
   End Sub

   Private Sub Maskedtxttargetmonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Maskedtxttargetmonth.KeyDown

      On Error Resume Next
      Keyb(e)
      ' Escape moves back to the group box in new-entry mode (&Accept caption), otherwise to the
      ' grid.
      If e.KeyCode = Keys.Escape Then
         If Me.btnaccept.Text = "&Accept" Then
            Me.Txtgroup.Focus()
         Else
            Me.dgproduct.Focus()
         End If
      End If
   End Sub

   Private Sub btnreject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnreject.KeyDown
      On Error Resume Next
      If e.KeyCode = Keys.Escape Then
         Me.txtno.Focus()
      End If
   End Sub

   Private Sub txtparticulars_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtparticulars.MouseClick
      On Error GoTo err_Renamed
      Dim lQrystr As String = String.Empty
      ' The product picker opens only when the box is blank or its text is not a known product
      ' name.
      If (Me.txtparticulars.Text.Trim = "") Or Not (SK_Strvalidate(Me.txtparticulars, Me.txtpno, "pno1", "pname", "product", G_Con, "")) Then
         SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
         Dim colsel As String = String.Empty
         Dim colhdr As String = String.Empty
         Dim wdthcol As String = String.Empty

         ' The six captions match the six columns selected by the query.
         colsel = "PNO1, PRODUCT NAME,PRODUCT GROUP,COMPANY,SALE TAX,PURCHASE TAX" 'list of column name which you want
         colhdr = "1000,3000,2000,2100"
         wdthcol = "1,1,1,1,1,1"
         If Txtgroup.Text.Trim = "" Then
            lQrystr = "SELECT product.pno1, product.pname,product.groupname,party.pname,product.SALETAX,product.PURCHASETAX FROM product left join party on product.company=party.pcode ORDER BY product.pname"
         Else
            ' Single quotes in the group name are doubled so the name stays one SQL string
            ' literal; for example, O'NEIL becomes 'O''NEIL'.
            lQrystr = "SELECT product.pno1, product.pname,product.groupname,party.pname,product.SALETAX,product.PURCHASETAX FROM product left join party on product.company=party.pcode where groupname='" & Replace(Txtgroup.Text.Trim, "'", "''") & "' ORDER BY product.pname"
         End If
         Sk_MultiColSelectionWindow(Me.txtparticulars, lQrystr, G_Con, Me.txtquantity, colsel, colhdr, wdthcol, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, lQrystr, 0, Nothing, "", "", 0, "", 0)
         SK_Strvalidate(Me.txtparticulars, Me.txtpno, "pno1", "pname", "product", G_Con, "")

         colsel = Nothing
         colhdr = Nothing
         wdthcol = Nothing

      End If
      lQrystr = Nothing
      Exit Sub
err_Renamed:
      Dim lStackTrace As StackTrace = New StackTrace(Err.GetException, True)
      Dim lineNum As String = Microsoft.VisualBasic.Right(lStackTrace.ToString(), 8)
      Dim get_Current_MethodName As String = String.Empty
      For Each sf As StackFrame In lStackTrace.GetFrames()
         get_Current_MethodName = sf.GetMethod().Name + vbNewLine
      Next

      common.createErrorLogDir() ' create error log dir if not exists.
      ' Same logging and lock-retry rules as in ReadTargetprev.
      If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
         My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" + lineNum + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") " + "Fun:" + get_Current_MethodName + vbNewLine, True)
         System.Threading.Thread.Sleep(2000)
         Resume
      End If
      My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" + lineNum + Err.Number.ToString + " -Run Time Ex:(" + Err.Description + ") " + "Fun:" + get_Current_MethodName + vbNewLine, True)

      Resume Next

   End Sub

   Private Sub txtparticulars_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtparticulars.Enter
      On Error Resume Next
      Me.txtparticulars.SelectAll()
   End Sub

   Private Sub Txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtgroup.KeyDown
      On Error Resume Next
      If e.KeyCode = Keys.Escape Then
         ' Escape goes to Accept when the grid has rows, otherwise to Reject.
         If Me.dgproduct.Rows.Count > 0 Then
            Me.btnaccept.Focus()
         Else
            Me.btnreject.Focus()
         End If
      End If
   End Sub

   Private Sub btnaccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnaccept.KeyDown

      On Error Resume Next
      If e.KeyCode = Keys.Escape Then
         Me.txtno.Focus()
      End If
   End Sub

   Private Sub MaskTargetDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskTargetDate.KeyDown
      On Error Resume Next
      Keyb(e)
   End Sub

   Private Sub txtmsrname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmsrname.TextChanged, Txtgroup.TextChanged
   End Sub

   Private Sub txtheadqtr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtheadqtr.TextChanged
      On Error Resume Next
      ' Blanking the headquarters name clears its number too, so the save writes districtno as 0
      ' through Val.
      If txtheadqtr.Text.Trim = "" Then txtheadqtrNo.Text = ""
   End Sub

   Private Sub txtparticulars_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtparticulars.TextChanged
      On Error Resume Next
      ' A blank product name also clears txtpno, so no product number from an earlier pick is left
      ' behind.
      If txtparticulars.Text.Trim = "" Then txtpno.Text = ""
   End Sub

   Private Sub Txtgroup_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Txtgroup.PreviewKeyDown
   End Sub

   Private Sub TxtSalesMan_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSalesMan.DoubleClick
      On Error Resume Next
      ' The sales man is a party: the pick fills TextBox1 with its pcode, which the save writes as SalesManNo.
      Sk_FrmSelection = New Sk_FrmSelectionJK
      Sk_Selectionwindow(TxtSalesMan, "Select pname As B From party Order By pname", "SALES MAN LIST", G_Con, Maskedtxttargetmonth, Nothing, Nothing)
      SK_Strvalidate(TxtSalesMan, TextBox1, "pcode", "pname", "party", G_Con, "")
   End Sub

   Private Sub TxtSalesMan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSalesMan.KeyPress
      On Error Resume Next
      If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
      KeyValidateSpecialChar(e)
      ' Enter on a blank or unknown name opens the sales man list; on a known one it goes on.
      If Asc(e.KeyChar) = 13 Then
         ' VB's Or evaluates both sides, so SK_Strvalidate runs even on a blank name.
         If TxtSalesMan.Text.Trim = "" Or SK_Strvalidate(TxtSalesMan, TextBox1, "pcode", "pname", "party", G_Con, "") = False Then
            TxtSalesMan_DoubleClick(sender, e)
         Else
            KeyF(e)
         End If
      End If
   End Sub

   Private Sub TxtSalesMan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSalesMan.TextChanged
      On Error Resume Next
      ' Blanking a name also clears its code, so the next target does not take the one shown before.
      If TxtSalesMan.Text.Trim = "" Then TextBox1.Text = ""
   End Sub

   Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      Dim Mem As New jkMemoryCleaner
      Mem.FlushMem()
   End Sub

   Private Sub Txtgroup_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txtgroup.Validating
      On Error Resume Next
      Dim lQrystr As String = String.Empty
      ' Leaving the group box empty opens the group list instead of letting the box stay blank.
      If Me.Txtgroup.Text = "" Then
         Sk_FrmSelection = New Sk_FrmSelectionJK
         lQrystr = "Select p.groupname from [group] as p Order By p.groupname asc"
         Sk_Selectionwindow(Me.Txtgroup, lQrystr, "PRODUCT GROUP", G_Con, txtparticulars, Nothing, Nothing)
         lQrystr = Nothing
      End If
   End Sub

   ''' <summary>
   ''' Incremental search: typed keys build a search string in lblMSHSearch, and the grid is
   ''' searched in the current column after each key.
   ''' </summary>
   Private Sub dgproduct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgproduct.KeyPress
      ' Backspace is swallowed (set to Chr(0)) and removes the last character of the search text;
      ' for example, AB becomes A. With no search text, nothing happens.
      If e.KeyChar = Chr(8) Then
         e.KeyChar = Chr(0)
         Dim StrLen As Integer
         StrLen = Len(Me.lblMSHSearch.Text)
         If StrLen > 0 Then
         Else
            Exit Sub
         End If
         StrLen = Len(Me.lblMSHSearch.Text) - 1
         CurText = Mid(Trim(Me.lblMSHSearch.Text), 1, StrLen)
         Me.lblMSHSearch.Text = Trim(CurText)
      End If
      ' Any other key is appended in upper case; for example, typing c after A gives AC.
      If e.KeyChar <> Chr(0) Then Me.lblMSHSearch.Text = Me.lblMSHSearch.Text & UCase(e.KeyChar)
      JKSearchInDataGrid(Me.dgproduct, Me.lblMSHSearch, Me.dgproduct.CurrentCell.ColumnIndex)
   End Sub
End Class
