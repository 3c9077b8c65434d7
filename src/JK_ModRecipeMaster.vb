' Keeps a recipe (conversion) master form in step with three tables keyed by Sno: batchtable holds
' the header, batchtabledetail2 holds the single output line and batchtabledetail1 holds the input
' lines. The form is passed late-bound as Object, and each routine reads and writes its text boxes
' and MSHFlexGrid1 directly. Loading an Sno clears the form, rebuilds the empty input grid, fills
' it from the detail rows and sets the button caption to Modify or Accept. Adding and removing
' grid rows stages the input lines, and accepting validates them, rewrites every input row for the
' Sno and then inserts or updates the other two tables. The database routines share the global
' G_Con connection and one logging error handler; a separate picker helper and a duplicate-name
' check sit beside them.
Option Compare Text
Module JK_ModRecipeMaster
    ''' <summary>
    ''' Rebuilds the input grid as a header row plus three columns (pno1, InProduct, InQty) and no
    ''' data rows; the load routine calls it before filling, and the accept routine treats a result
    ''' of Rows = 1 as "no input lines".
    ''' </summary>
    Public Sub JK_ResizeRecipeInDetailgrid(ByVal JK_FrmRecipeMaster As Object)
        ' Any failing grid call is skipped silently, so a partly built header does not stop the
        ' caller.
        On Error Resume Next
        Dim I As Integer
        With JK_FrmRecipeMaster
            .MSHFlexGrid1.Clear()
            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.set_Cols(3)
            .MSHFlexGrid1.set_TextMatrix(0, 0, "pno1")
            .MSHFlexGrid1.set_ColWidth(0, 1000)
            ' Alignment 1 is left-centre, and 7 (used for the quantity column) is right-centre.
            .MSHFlexGrid1.set_ColAlignment(0, 1)
            .MSHFlexGrid1.set_ColAlignmentFixed(0, 1)

            .MSHFlexGrid1.set_TextMatrix(0, 1, "InProduct")
            .MSHFlexGrid1.set_ColWidth(1, 3000)
            .MSHFlexGrid1.set_ColAlignment(1, 1)
            .MSHFlexGrid1.set_ColAlignmentFixed(1, 1)

            .MSHFlexGrid1.set_TextMatrix(0, 2, "InQty")
            .MSHFlexGrid1.set_ColWidth(2, 1000)
            .MSHFlexGrid1.set_ColAlignment(2, 7)
            .MSHFlexGrid1.set_ColAlignmentFixed(2, 1)
            ' Rows is still 2 here because FixedRows = 1 needs at least one non-fixed row; only
            ' after the header is fixed is the spare row removed below.
            .MSHFlexGrid1.FixedCols = 0
            .MSHFlexGrid1.FixedRows = 1
            ' Leaves Rows = 1, the header only.
            .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
            ' Cell colour and alignment properties act on the current cell, so each header cell is
            ' selected through Row and Col before it is styled.
            For I = 0 To .MSHFlexGrid1.get_Cols - 1
                .MSHFlexGrid1.Row = 0
                .MSHFlexGrid1.Col = I
                .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColorFixed
                .MSHFlexGrid1.CellForeColor = .MSHFlexGrid1.ForeColorFixed
                .MSHFlexGrid1.CellAlignment = 1
            Next
        End With
        I = 0
    End Sub
    ''' <summary>
    ''' Validates the entry boxes and appends one input line from TxtInPNo1, TxtInProd and TxtInQty
    ''' to the grid, then clears those boxes for the next line.
    ''' </summary>
    Public Sub JK_FillRecipeInDetailgrid(ByVal JK_FrmRecipeMaster As Object)
        On Error GoTo Err_Handler
        Dim I As Integer
        With JK_FrmRecipeMaster
            If LTrim(RTrim(.TxtSNo.Text)) = "" Then
                MsgBox("Please Enter SNo. ???", MsgBoxStyle.Information)
                .TxtSNo.Focus()
                Exit Sub
            End If
            ' Val returns 0 for non-numeric text such as "abc", and the string "0" is converted to
            ' a number for the comparison, so this rejects that as well as a literal zero.
            If Val(.TxtSNo.Text) = "0" Then
                MsgBox("SNo. Cannot Be Zero ???", MsgBoxStyle.Information)
                .TxtSNo.Focus()
                Exit Sub
            End If
            If LTrim(RTrim(.TxtInProd.Text)) = "" Then
                MsgBox("Please Enter InProductName ???", MsgBoxStyle.Information)
                .TxtInProd.Focus()
                Exit Sub
            End If
            ' The quantity is tested after formatting to at most five decimals, so a value such as
            ' 0.0000001 formats to "0.000", equals 0 and is rejected.
            If .TxtInQty.Text = "" Or Format(Val(.TxtInQty.Text), "########0.000##") = 0 Then
                MsgBox("Please Enter InQty ???", MsgBoxStyle.Information)
                .TxtInQty.Focus()
                Exit Sub
            End If
            'Fill The Grid 
            I = .MSHFlexGrid1.Rows
            ' Row numbers are zero-based with the header at row 0, so the old Rows count is the
            ' index of the new row: with Rows = 1 the line goes to row 1 and Rows becomes 2.
            .MSHFlexGrid1.Rows = I + 1
            .MSHFlexGrid1.set_TextMatrix(I, 0, .TxtInPNo1.Text)
            .MSHFlexGrid1.set_TextMatrix(I, 1, .TxtInProd.Text)
            ' The format keeps three to five decimals: 2.5 is stored as "2.500" and 1.234567 as
            ' "1.23457".
            .MSHFlexGrid1.set_TextMatrix(I, 2, Format(Val(.TxtInQty.Text), "########0.000##"))
            .TxtInProd.Text = ""
            .TxtInQty.Text = ""
            .TxtInPNo1.Text = ""

            ' Re-applies the fixed header row once data rows exist.
            If .MSHFlexGrid1.Rows > 1 Then
                .MSHFlexGrid1.FixedRows = 1
            End If
            .TxtInProd.Focus()
            I = 0
        End With
        Exit Sub
Err_Handler:
        ' Only the last 8 characters of the trace text are kept as the line marker, and the loop
        ' leaves mfunction holding the name of the last frame only.
        Dim st = New StackTrace(Err.GetException, True)
        Dim mline As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim mfunction As String
        mfunction = ""
        For Each sf As StackFrame In st.GetFrames()
            mfunction = sf.GetMethod.Name & vbCrLf
        Next
        createErrorLogDir()

        ' Locking or update failures are treated as transient: the log file is overwritten (append
        ' is False, so it keeps only the latest error), the thread waits 2 seconds and Resume runs
        ' the failing statement again, repeating until it succeeds.
        If (Err.Description.Contains("currently locked")) Or (Err.Description.Contains("Could not update")) Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Validates the whole form, then saves it: the input lines go to batchtabledetail1, the output
    ''' line to batchtabledetail2 and the header to batchtable, all under the numeric Sno.
    ''' </summary>
    Public Sub JK_AcceptRecipeMaster(ByVal JK_FrmRecipeMaster As Object)
        On Error GoTo Err_Handler
        Dim I As Integer
        Dim J As Integer
        Dim L As Integer
        With JK_FrmRecipeMaster
            If LTrim(RTrim(.TxtSNo.Text)) = "" Then
                MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
                .TxtSNo.Focus()
                Exit Sub
            End If
            If Val(.TxtSNo.Text) = "0" Then
                MsgBox("Serial No. Cannot Be Zero ???", MsgBoxStyle.Information)
                .TxtSNo.Focus()
                Exit Sub
            End If
            If LTrim(RTrim(.TxtOutProd.Text)) = "" Then
                MsgBox("Please Enter OutProduct Name ???", MsgBoxStyle.Information)
                .TxtOutProd.Focus()
                Exit Sub
            End If
            ' True only when the output product name is already stored under a different Sno, so
            ' re-saving the recipe that owns the name passes.
            If JK_DuplicateRecord("Sno", "batchtablename", "batchtable", .TxtSNo.Text, Trim(.TxtOutProd.Text)) = True Then
                MsgBox("Duplicate Product Not Allowed ???", MsgBoxStyle.Information)
                .TxtOutProd.Focus()
                Exit Sub
            End If

            If LTrim(RTrim(.TxtOutQty.Text)) = "" Or Format(Val(.TxtOutQty.Text), "########0.000##") = 0.0 Then
                MsgBox("Please Enter OutQty  ???", MsgBoxStyle.Information)
                .TxtOutQty.Focus()
                Exit Sub
            End If

            If LTrim(RTrim(.TxtUnit.Text)) = "" Then
                MsgBox("Please Select Unit ???", MsgBoxStyle.Information)
                .TxtUnit.Focus()
                Exit Sub
            End If
            ' Rows = 1 is the header alone, the state left by the grid reset, so at least one
            ' input line is required.
            If .MSHFlexGrid1.Rows = 1 Then
                MsgBox("Please Enter RecipeIn Detail ???", MsgBoxStyle.Information)
                .TxtInProd.Focus()
                Exit Sub
            End If
            Dim rst As New ADODB.Recordset
            ' All stored input lines for this Sno are removed first, so the grid becomes the
            ' complete set; otherwise lines removed from the grid would remain in the table on an
            ' edit.
            rst.Open("Delete * From batchtabledetail1 Where Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
            For I = 1 To (.MSHFlexGrid1.Rows - 1)
                rst.Open("Select * From batchtabledetail1 Where Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                rst.AddNew()
                rst.Fields("Sno").Value = Val(.TxtSNo.Text)
                ' The product number comes from grid column 0; Val turns an empty cell into 0.
                rst.Fields("pno").Value = Val(.MSHFlexGrid1.get_TextMatrix(I, 0))
                rst.Fields("batchtablename").Value = LTrim(RTrim(.TxtOutProd.Text))
                rst.Fields("quantity").Value = Format(Val(.MSHFlexGrid1.get_TextMatrix(I, 2)), "########0.000##")
                rst.Update()
                If Not rst Is Nothing Then rst.Close()
            Next
            'UPDATING Batchtabledetail2
            I = 0
            ' With a static cursor RecordCount is exact: 0 means a new recipe (J = 1, logged as an
            ' entry), anything else an existing one (J = 2, logged as an edit).
            rst.Open("Select * From batchtabledetail2 Where Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            I = rst.RecordCount
            J = IIf(I = 0, 1, 2)
            ' For an existing recipe no new row is added, so the fields below overwrite the
            ' current, first matching row in place.
            If I = 0 Then rst.AddNew()
            If I = 0 Then rst.Fields("Sno").Value = Val(.TxtSNo.Text)
            rst.Fields("pno").Value = Val(.TxtOutPNo1.Text)
            rst.Fields("batchtablename").Value = LTrim(RTrim(.TxtOutProd.Text))
            rst.Fields("quantity").Value = Format((Val(.TxtOutQty.Text)), "########0.000##")
            rst.Fields("Unit").Value = .TxtUnit.Text
            ' A new row is committed with Update, while an existing row is sent with UpdateBatch
            ' limited to the current record.
            If I = 0 Then
                rst.Update()
            Else
                rst.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If I = 0 Then
                rst.Update()
            Else
                rst.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If Not rst Is Nothing Then rst.Close()
            I = 0
            ' The header follows the same insert-or-update pattern; fnoofitems records the number
            ' of input lines (grid rows minus the header) and snoofitems the single output line.
            rst.Open("Select * From batchtable Where Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            I = rst.RecordCount
            If I = 0 Then rst.AddNew()
            If I = 0 Then rst.Fields("Sno").Value = .TxtSNo.Text
            rst.Fields("batchtablename").Value = .TxtOutProd.Text
            rst.Fields("ProductNo").Value = .TxtOutPNo1.Text
            rst.Fields("fnoofitems").Value = .MSHFlexGrid1.Rows - 1
            rst.Fields("snoofitems").Value = 1
            If I = 0 Then
                rst.Update()
            Else
                rst.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If I = 0 Then
                rst.Update()
            Else
                rst.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If Not rst Is Nothing Then rst.Close()
            ' The action code J (1 entry, 2 edit) selects both the log text and the code passed
            ' on.
            WriteUserlog_Thread(IIf(J = 1, "Conversion Master Entry", "Conversion Master Edit"), .TxtSNo.Text.ToString.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, J, 0)

            ' After a new entry the form gets the next serial number from SK_NewMultiIntSNo, ready
            ' for another recipe; after a modify the same Sno stays.
            If .BtnAccept.Text = "&Accept" Then
                .TxtSNo.Text = SK_NewMultiIntSNo("Sno", "batchtable", G_Con, "", "")
                .TxtOutProd.Focus()
            Else
                .TxtSNo.Focus()
            End If
            rst = Nothing
        End With
        I = 0
        J = 0
        L = 0
        Exit Sub
Err_Handler:
        Dim st = New StackTrace(Err.GetException, True)
        Dim mline As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim mfunction As String
        mfunction = ""
        For Each sf As StackFrame In st.GetFrames()
            mfunction = sf.GetMethod.Name & vbCrLf
        Next
        createErrorLogDir()

        If (Err.Description.Contains("currently locked")) Or (Err.Description.Contains("Could not update")) Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            ' Unlike the other handlers, the user may cancel the retry; Cancel leaves the routine
            ' with whatever rows were already written.
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Clears the output and input boxes, resets the grid, then loads the recipe for the current
    ''' Sno: input lines into the grid and the output line into the boxes, with the button caption
    ''' showing whether the save will insert or modify.
    ''' </summary>
    Public Sub JK_GetRecipeMaster(ByVal JK_FrmRecipeMaster As Object)
        On Error GoTo Err_Handler
        Dim I As Integer
        Dim J As Integer
        With JK_FrmRecipeMaster
            .TxtOutProd.Text = ""
            .TxtOutQty.Text = ""
            .TxtUnit.Text = ""
            .TxtInProd.Text = ""
            .TxtInQty.Text = ""
            JK_ResizeRecipeInDetailgrid(JK_FrmRecipeMaster)
            Dim rst As New ADODB.Recordset
            ' The inner join matches batchtabledetail1.pno against Product.pno1 to get the product
            ' name, so only input lines whose number exists in Product are listed.
            rst.Open("SELECT Product.pname,batchtabledetail1.pno,batchtabledetail1.quantity FROM (product INNER JOIN batchtabledetail1 ON batchtabledetail1.pno = Product.pno1) Where batchtabledetail1.Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            I = rst.RecordCount
            If I > 0 Then
                Do While Not rst.EOF
                    ' Appends each record at index Rows, the same pattern used when lines are
                    ' added by hand.
                    J = .MSHFlexGrid1.Rows
                    .MSHFlexGrid1.Rows = J + 1
                    .MSHFlexGrid1.set_TextMatrix(J, 1, rst.Fields("pname").Value)
                    .MSHFlexGrid1.set_TextMatrix(J, 0, rst.Fields("pno").Value)
                    .MSHFlexGrid1.set_TextMatrix(J, 2, Format(Val(rst.Fields("quantity").Value.ToString), "########0.000##"))
                    rst.MoveNext()
                Loop
            End If
            If Not rst Is Nothing Then rst.Close()
            If .MSHFlexGrid1.Rows > 1 Then
                .MSHFlexGrid1.FixedRows = 1
            End If
            ' The output line and the header are read together, joined on Sno; both must exist for
            ' the recipe to count as stored.
            rst.Open("SELECT batchtable.*, batchtabledetail2.quantity ,batchtabledetail2.Unit FROM (batchtabledetail2 INNER JOIN batchtable ON batchtabledetail2.Sno = batchtable.Sno)  Where batchtabledetail2.Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            I = rst.RecordCount
            If I > 0 Then
                .TxtOutProd.Text = rst.Fields("batchtablename").Value
                .TxtOutPNo1.Text = rst.Fields("ProductNo").Value
                .TxtOutQty.Text = rst.Fields("quantity").Value
                .TxtUnit.Text = rst.Fields("Unit").Value
                ' The "&Modify" caption is what the accept routine checks to keep the current Sno
                ' after saving.
                .BtnAccept.Text = "&Modify"
            Else
                .BtnAccept.Text = "&Accept"
            End If
            If Not rst Is Nothing Then rst.Close()

            rst = Nothing
        End With
        I = 0
        J = 0
        Exit Sub
Err_Handler:
        Dim st = New StackTrace(Err.GetException, True)
        Dim mline As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim mfunction As String
        mfunction = ""
        For Each sf As StackFrame In st.GetFrames()
            mfunction = sf.GetMethod.Name & vbCrLf
        Next
        createErrorLogDir()

        If (Err.Description.Contains("currently locked")) Or (Err.Description.Contains("Could not update")) Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Moves the selected input line back into the entry boxes and deletes it from the grid, so a
    ''' line is edited by removing it and adding it again.
    ''' </summary>
    Public Sub JK_RemoveRecipeInDetailgridItem(ByVal JK_FrmRecipeMaster As Object)
        On Error Resume Next
        Dim I As Integer
        With JK_FrmRecipeMaster
            I = .MSHFlexGrid1.Row
            ' Row 0 is the header and is never removed.
            If I > 0 Then
                .TxtInProd.Text = .MSHFlexGrid1.get_TextMatrix(I, 1)
                .TxtInQty.Text = .MSHFlexGrid1.get_TextMatrix(I, 2)
                .TxtInPNo1.Text = .MSHFlexGrid1.get_TextMatrix(I, 0)
                ' The selected row is moved to the end and dropped by shrinking Rows: with Rows =
                ' 4 and row 2 selected, it moves to row 3, the old row 3 moves up to 2, and Rows
                ' becomes 3.
                .MSHFlexGrid1.set_RowPosition(I, .MSHFlexGrid1.Rows - 1)
                .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
                .TxtInProd.Focus()
            End If
            I = 0
        End With
    End Sub
    ''' <summary>
    ''' After a Yes answer, deletes the recipe from all three tables for the current Sno and logs
    ''' action code 3.
    ''' </summary>
    Public Sub JK_DeleteRecipeMaster(ByVal JK_FrmRecipeMaster As Object)
        ' Any failing delete or conversion is skipped and the routine carries on with the next
        ' statement.
        On Error Resume Next
        Dim Response As MsgBoxResult
        Dim I As Integer
        With JK_FrmRecipeMaster
            Response = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If Response = vbYes Then
                Dim rst As New ADODB.Recordset
                rst.Open("Delete * From batchtable Where Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                rst.Open("Delete * From batchtabledetail2 Where Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                rst.Open("Delete * From batchtabledetail1 Where Sno = (" & Val(.TxtSNo.Text) & ")", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                If Not rst Is Nothing Then rst.Close()
                WriteUserlog_Thread("Conversion Master Delete", .TxtSNo.Text.ToString.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
                ' The number is kept, the box is blanked and then refilled, so its text changes
                ' twice while the final Sno stays the same.
                I = .TxtSNo.Text
                .TxtSNo.Text = ""
                .TxtSNo.Text = I
                .TxtSNo.Focus()
                rst = Nothing
            End If
        End With
        Response = Nothing
        I = 0
    End Sub
    ''' <summary>
    ''' Opens the shared multi-column picker, new each call, next to P_Nbox, then writes the choice back to P_Nbox
    ''' and optionally a second column to P_Rbox.
    ''' </summary>
    Function Jk_AdittionalItemSelectionWindow(ByVal P_Nbox As Windows.Forms.Control, ByVal P_Sql As String, ByVal P_Con As ADODB.Connection, _
                             ByVal P_Sbox As Windows.Forms.Control, Optional ByVal P_Colheading As String = "", Optional ByVal P_ColWidth As String = "", _
                             Optional ByVal P_ColAlignment As String = "", Optional ByVal P_FocusCol As Long = 0, Optional ByVal P_ReturnCol As Long = 0, _
                             Optional ByVal P_MasterForm As Windows.Forms.Form = Nothing, Optional ByVal P_Header As String = "", Optional ByVal P_Sort As Long = 0, _
                             Optional ByVal P_Alt As Long = 0, Optional ByVal P_MSQL As String = "", Optional ByVal P_SendTab As Long = 0, _
                             Optional ByVal P_Fbox As Windows.Forms.Control = Nothing, Optional ByVal P_KeyDStr As String = "", _
                             Optional ByVal P_SeriesNoCol As String = "", Optional ByVal P_SeriesColSort As Long = 0, Optional ByVal P_CRSQL As String = "", _
                             Optional ByVal P_CRCOL As Long = 0, Optional ByVal P_Rbox As Windows.Forms.Control = Nothing, Optional ByVal P_RetCol As Long = 0) As Long
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        On Error GoTo Err_Handler
        ' A fresh picker form is created on each call and stored in
        ' common.SK_FrmMulticolSelection; RpoS points to the same instance, and both names are
        ' used below.
        common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim RpoS As SK_FrmMulticolSelectionJK = common.SK_FrmMulticolSelection
        Dim T_Splitstr As String
        Dim T_Stor1 As String
        Dim T_Str() As String
        Dim TStrsplitstore2() As String
        Dim I As Integer
        Dim J As Integer
        Dim In1Cnt As Integer
        Dim In2Cnt As Integer
        Dim In1Ar() As String
        Dim In2Ar() As String
        Dim ColCon() As String
        Dim Gp0 As Point
        With RpoS
            P_Rbox.Text = ""
            If Not P_SeriesNoCol = "" Then
                .Label13.Text = P_SeriesNoCol
            Else
                .Label13.Text = ""
            End If
            .Label13.Tag = P_SeriesColSort
            Dim Gp As Point
            Dim MulFInd As String = ""
            ' Gp0 is the default point (0, 0), so this gives the screen position of the box's
            ' parent origin, passed to the picker as text in Label14 and Label15.
            Gp = P_Nbox.Parent.PointToScreen(Gp0)
            .Label14.Text = Gp.Y
            .Label15.Text = Gp.X
            ' Check3 tells the picker whether a follow-up box was supplied, judged by that box
            ' having a non-blank name.
            MulFInd = P_Fbox.Name
            If Not LTrim(RTrim(MulFInd)) = "" Then
                .Check3.Checked = True
            Else
                .Check3.Checked = False
            End If
            ' The extra query and its column go to Label16, and Check1 marks that they are
            ' present.
            If Not LTrim(RTrim(P_CRSQL)) = "" Then
                .Label16.Text = P_CRSQL
                .Label16.Tag = P_CRCOL
                .Check1.Checked = True
            End If
            Sk_ModSelection.P_SelWndMForm = P_MasterForm
            .Label10.Text = P_Header
            Sk_ModSelection.P_MulticolParentBox = P_Nbox
            common.SK_FrmMulticolSelection.Text1.Text = ""
            common.SK_FrmMulticolSelection.Text2.Text = ""
            ' Label1 carries the box's current text, later used to position the grid when there is
            ' no remembered value.
            common.SK_FrmMulticolSelection.Label1.Text = P_Nbox.Text
            common.SK_FrmMulticolSelection.MSHFlexGrid1.Tag = P_Sql
            .Label11.Tag = P_MSQL
            .Label11.Text = ""
            ' Opens the picker at the box's top-left corner on screen.
            Gp = P_Nbox.PointToScreen(Gp0)
            common.SK_FrmMulticolSelection.Top = Gp.Y
            common.SK_FrmMulticolSelection.Left = Gp.X
            ' Shifts the picker left so its right edge ends 10 pixels inside the working area:
            ' Left 1800, Width 400 and a width of 1920 give an overflow of 280 and a new Left of
            ' 1510.
            If common.SK_FrmMulticolSelection.Left + common.SK_FrmMulticolSelection.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                common.SK_FrmMulticolSelection.Left = common.SK_FrmMulticolSelection.Left - ((common.SK_FrmMulticolSelection.Left + common.SK_FrmMulticolSelection.Width) - Screen.PrimaryScreen.WorkingArea.Width) - 10
            End If
            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.Cols = 7
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 0
            Dim RefFind As String
            Dim Psql1 As String
            Dim WhereClause As String
            RefFind = ""
            Psql1 = ""
            WhereClause = ""
            ' The box's Tag holds what was written there after the previous pick: value, SQL and
            ' filter joined by the whole string "[::]". For example "A12[::]SELECT ...[::]x=1"
            ' splits into "A12", the SQL and "x=1".
            If Not LTrim(RTrim(P_Nbox.Tag)) = "" Then
                T_Str = Split(P_Nbox.Tag, "[::]")
                RefFind = T_Str(0)
                Psql1 = T_Str(1)
                WhereClause = T_Str(2)
            End If
            ' A remembered SQL replaces P_Sql and is echoed into Label11, so it is saved again
            ' afterwards.
            If Not LTrim(RTrim(Psql1)) = "" Then
                P_Sql = Psql1
                .Label11.Text = Psql1
            End If
            Dim Rst As New ADODB.Recordset
            Rst.Open(P_Sql, P_Con, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)
            ' The recordset is bound to the grid only when it has rows.
            If Not Rst.EOF Then
                .MSHFlexGrid1.Recordset = Rst
            End If
            ' With a filter, only matching rows are kept: GetString produces tab-separated columns
            ' and CR-ended rows, which are pasted into the grid through Clip.
            If Not LTrim(RTrim(WhereClause)) = "" Then
                .Label11.Text = .Label11.Text & "[::]" & WhereClause
                Rst.Filter = WhereClause
                Rst.Filter = WhereClause
                T_Splitstr = Rst.GetString(, , vbTab, vbCr)
                TStrsplitstore2 = Split(T_Splitstr, Chr(13))

                ' Each row ends with CR, so n rows split into n + 1 parts and UBound equals n:
                ' three rows give In1Cnt = 3 and Rows = 4, the header plus three.
                In1Cnt = UBound(TStrsplitstore2)
                ' When no rows match, the grid keeps the unfiltered bound data.
                If In1Cnt > 0 Then
                    .MSHFlexGrid1.Clear()
                    .MSHFlexGrid1.Rows = In1Cnt + 1
                    .MSHFlexGrid1.FixedRows = 1
                    .MSHFlexGrid1.FixedCols = 0
                    .MSHFlexGrid1.Row = 1
                    .MSHFlexGrid1.Col = 0
                    ' Clip fills the current selection, so rows 1 to the end and every column are
                    ' selected first.
                    .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
                    .MSHFlexGrid1.ColSel = .MSHFlexGrid1.Cols - 1
                    .MSHFlexGrid1.Clip = T_Splitstr
                    .MSHFlexGrid1.Row = 1
                    .MSHFlexGrid1.Col = 0
                    .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColor
                End If

            End If
            If Not Rst Is Nothing Then Rst.Close()
            ' Every column starts at width 1200 with a left-aligned header; the comma lists below
            ' then override columns from 0 upward, so "800,3000" sets column 0 to 800 and column 1
            ' to 3000.
            In2Cnt = .MSHFlexGrid1.Cols
            For I = 0 To (In2Cnt - 1)
                .MSHFlexGrid1.set_ColWidth(I, 1200)
                .MSHFlexGrid1.Row = 0
                .MSHFlexGrid1.Col = I
                .MSHFlexGrid1.CellAlignment = 1
            Next
            If Not LTrim(RTrim(P_Colheading)) = "" Then
                In1Ar = Split(P_Colheading, ",")
            End If

            If Not LTrim(RTrim(P_ColWidth)) = "" Then
                In2Ar = Split(P_ColWidth, ",")
            End If

            If Not LTrim(RTrim(P_ColAlignment)) = "" Then
                ColCon = Split(P_ColAlignment, ",")
            End If

            For I = LBound(In1Ar) To UBound(In1Ar)
                .MSHFlexGrid1.set_TextMatrix(0, I, In1Ar(I))
            Next
            For I = LBound(In2Ar) To UBound(In2Ar)
                .MSHFlexGrid1.set_ColWidth(I, In2Ar(I))
            Next
            For I = LBound(ColCon) To UBound(ColCon)
                .MSHFlexGrid1.set_ColAlignment(I, Val(ColCon(I)))
            Next
            ' P_FocusCol is the column whose cell in the chosen row is remembered in the Tag
            ' afterwards; the return column goes to the picker through Label9.
            .MSHFlexGrid1.Col = P_FocusCol
            .Label9.Text = P_ReturnCol
            .MSHFlexGrid1.LeftCol = 0
            .Label8.Tag = P_Alt
            .MSHFlexGrid1.Row = 1
            ' When P_Sort is 0, the grid is positioned by the remembered value if there is one,
            ' otherwise by the box's current text.
            If LTrim(RTrim(RefFind)) = "" Then
                If P_Sort = 0 Then Call SK_Resetgridtext(common.SK_FrmMulticolSelection.MSHFlexGrid1, common.SK_FrmMulticolSelection.Label1.Text)
            Else
                If P_Sort = 0 Then Call SK_Resetgridtext(common.SK_FrmMulticolSelection.MSHFlexGrid1, RefFind)
            End If
            ' Label8 holds the number of data rows, excluding the header.
            .Label8.Text = (.MSHFlexGrid1.Rows - 1)
            .Label6.Tag = P_KeyDStr
            .MSHFlexGrid1.Focus()

            ' The dialog is modal; it reports back through Text1 (the chosen text) and Text2 (a
            ' mode code).
            RpoS.ShowDialog()

            ' Mode 0 writes the choice and moves on either to P_Sbox or with a Tab key, mode 10
            ' enables and focuses P_Fbox, and mode 20 refocuses the box and replays the keys held
            ' in Label12. An empty choice leaves the box unchanged.
            If Val(.Text2.Text) = 0 And Len(Trim(.Text1.Text)) > 0 Then
                P_Nbox.Text = .Text1.Text
                If P_SendTab = 0 Then
                    P_Sbox.Focus()
                Else
                    SendKeys.Send("{TAB}")
                End If
            ElseIf Val(.Text2.Text) = 10 And Len(Trim(.Text1.Text)) > 0 Then
                P_Fbox.TabStop = True
                P_Nbox.Text = .Text1.Text
                P_Fbox.Focus()
            ElseIf Val(.Text2.Text) = 20 And Len(Trim(.Text1.Text)) > 0 Then
                P_Nbox.Text = .Text1.Text
                P_Nbox.Focus()
                SendKeys.Send(.Label12.Text)
            End If
            J = .MSHFlexGrid1.Row
            T_Stor1 = .MSHFlexGrid1.get_TextMatrix(J, P_FocusCol)
            ' This runs for every outcome, so the Tag always keeps the focus-column value of the
            ' grid's current row, followed by the SQL and filter in Label11, for the next call.
            P_Nbox.Tag = T_Stor1 & "[::]" & .Label11.Text
            '-----------------------Return Col
            If Val(.Text2.Text) = 0 And Len(Trim(.Text1.Text)) > 0 Then
                ' The second column is copied only in mode 0, and only when a return box and a
                ' positive column are given.
                If Not IsNothing(P_Rbox) And P_RetCol > 0 Then
                    J = .MSHFlexGrid1.Row
                    P_Rbox.Text = .MSHFlexGrid1.get_TextMatrix(J, P_RetCol)
                End If
            End If

            Gp = Nothing
            Gp0 = Nothing
            MulFInd = Nothing
            Rst = Nothing
            ' Closes and releases the picker, so the next call builds a new one.
            RpoS.Close()
            RpoS = Nothing
            RefFind = Nothing
            Psql1 = Nothing
            WhereClause = Nothing
            T_Str = Nothing
            T_Splitstr = Nothing
            TStrsplitstore2 = Nothing
            In1Cnt = Nothing
            In2Cnt = Nothing
            I = Nothing
            In1Ar = Nothing
            In2Ar = Nothing
            ColCon = Nothing
            J = Nothing
            T_Stor1 = Nothing
        End With
        Exit Function
Err_Handler:
        Dim st = New StackTrace(Err.GetException, True)
        Dim mline As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim mfunction As String
        mfunction = ""
        For Each sf As StackFrame In st.GetFrames()
            mfunction = sf.GetMethod.Name & vbCrLf
        Next
        createErrorLogDir()

        If (Err.Description.Contains("currently locked")) Or (Err.Description.Contains("Could not update")) Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" & mline & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ")" & " Fun:" & mfunction & vbCrLf, False)
            Resume Next
        End If
    End Function
    ''' <summary>
    ''' Opens its own connection from G_Con's connection string and runs a parameterised query for
    ''' rows whose P_RName column equals P_Rvalue. It returns True only when the first match's
    ''' P_Intfield differs numerically from P_Intvalue: a name stored under Sno 5 gives False when
    ''' checking Sno 5 and True when checking Sno 6.
    ''' </summary>
    Public Function JK_DuplicateRecord(ByRef P_Intfield As String, ByRef P_RName As String, ByRef P_Tbl As String, ByRef P_Intvalue As String, ByRef P_Rvalue As String) As Boolean
        ' Any failure, including a failed connection, skips ahead and leaves the result False.
        On Error Resume Next
        Dim Rstck As New ADODB.Recordset
        Dim Tempcon As New ADODB.Connection
        Dim Cmd As New ADODB.Command
        Dim TempRecVal As String
        Dim I As Integer
        JK_DuplicateRecord = False
        Tempcon.ConnectionString = common.G_Con.ConnectionString
        Tempcon.Open()
        Cmd.ActiveConnection = Tempcon
        ' The table and column names are placed into the text as given by the caller; only the
        ' compared value goes through the parameter.
        Cmd.CommandText = "Select " & P_Intfield & " from " & P_Tbl & " Where " & P_RName & " = ?"
        ' The size is kept at least 1 because a variable-length parameter needs a positive size,
        ' so an empty name still binds; appending "" turns a Nothing value into an empty string.
        Cmd.Parameters.Append(Cmd.CreateParameter("P_Rvalue", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(P_Rvalue)), P_Rvalue & ""))
        Rstck.Open(Cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        I = Rstck.RecordCount
        If I > 0 Then
            TempRecVal = Rstck.Fields(0).Value
            If Not Val(TempRecVal) = Val(P_Intvalue) Then
                JK_DuplicateRecord = True
            End If
        End If
        If Not Rstck Is Nothing Then Rstck.Close()

        ' The private connection is closed before returning, leaving G_Con untouched.
        Tempcon.Close()

        TempRecVal = Nothing
        I = Nothing
        Rstck = Nothing
        Tempcon = Nothing
        Cmd = Nothing
    End Function
End Module
