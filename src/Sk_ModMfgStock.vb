' Maintains manufacturing stock entries: a master row in MfgStock, keyed by serial number and
' date, with its detail lines in MfgStockdetail. A form passed in as a late-bound Object holds the
' header boxes, a line-entry area and the detail grid dg. Lines go into the grid through
' Sk_FillMfgStockSnoGrid and come back out through Sk_RemoveMfgStockdetailGridItem.
' SK_GetMfgStockSno loads a serial into the grid, and SK_AcceptMfgStockSno writes the whole grid
' back. Detail rows whose converted quantity (grid column 11) is above zero lock editing and
' deletion. Every routine except Sk_DelPermission runs under On Error Resume Next, so a failing
' statement is skipped silently.
Option Compare Text
Imports System.Data.OleDb
Module Sk_ModMfgStock

    ''' <summary>
    ''' Readies the form for a new entry by putting today's date in the header date box and asking
    ''' SK_NewMultiIntSNo for the next serial on that date.
    ''' </summary>
    Public Sub SK_PrepareMfgStockForm(ByVal FRM As Object)
        On Error Resume Next
        'Display New Serial Number
        Dim SK_M As New ADODB.Connection
        SK_M.Open(PmsConMfg)
        FRM.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        ' The serial is computed after the date is set because the date text and the Sdate column
        ' name are passed in with it.
        FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "MfgStock", SK_M, FRM.MaskEdBox1.Text, "Sdate")
        SK_M.Close()
        '-----------------------------------------------------
    End Sub
    ''' <summary>
    ''' Normalises the In/Out box in place: "I" or "IN" becomes "IN", and "O", "OU" or "OUT" becomes
    ''' "OUT". Both return True, as does a blank box; anything else returns False. Option Compare
    ''' Text makes these comparisons case-insensitive, so "in" is also accepted.
    ''' </summary>
    Function Sk_InOutValidate(ByRef P_Nbox As TextBox) As Boolean
        On Error Resume Next
        'to validate diffrent transaction type "IN" and "OUT"
        'if found validate it return true else return false
        If LTrim(RTrim(P_Nbox.Text)) <> "" Then
            Sk_InOutValidate = False
            'IN VALIDATION
            If LTrim(RTrim(P_Nbox.Text)) = "I" Or LTrim(RTrim(P_Nbox.Text)) = "IN" Then
                P_Nbox.Text = "IN"
                Sk_InOutValidate = True
            End If
            'OUT VALIDATION
            If LTrim(RTrim(P_Nbox.Text)) = "O" Or LTrim(RTrim(P_Nbox.Text)) = "OU" Or LTrim(RTrim(P_Nbox.Text)) = "OUT" Then
                P_Nbox.Text = "OUT"
                Sk_InOutValidate = True
            End If
        Else
            'BLANK VALIDATION
            Sk_InOutValidate = True
        End If
    End Function
    ''' <summary>
    ''' Adds one detail line from the entry boxes to the grid. It checks the required fields in a
    ''' fixed order, and on the first failure it shows a message, focuses that box and exits with
    ''' nothing added. Nothing is written to the database here; SK_AcceptMfgStockSno saves the grid
    ''' later.
    ''' </summary>
    Sub Sk_FillMfgStockSnoGrid(ByVal frm As Object)
        On Error Resume Next
        'NULL VALIDATION
        If frm.Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'NULL DATE VALIDATION
        If frm.MaskEdBox1.Text.ToString.Trim = "/  /" Then
            MsgBox("Please Enter The Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'NULL VALIDATION
        If frm.Text8.Text.Trim = "" Then
            MsgBox("Please Enter In/Out Type ???", MsgBoxStyle.Information)
            frm.Text8.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------

        'NULL VALIDATION
        If frm.Text5.Text.Trim = "" Then
            MsgBox("Please Enter Particulars ???", MsgBoxStyle.Information)
            frm.Text5.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'NULL DATE VALIDATION
        If frm.MaskEdBox2.Text.ToString.Trim = "/  /" Then
            MsgBox("Please Enter Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox2.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'NULL VALIDATION
        If frm.Text2.Text.Trim = "" Then
            MsgBox("Please Enter Protocol Name ???", MsgBoxStyle.Information)
            frm.Text2.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'ZERO QTY VALIDATION
        If Val(frm.Text9.Text) <= "0" Then
            MsgBox("Zero Qty Not Allowed ???", MsgBoxStyle.Information)
            frm.Text9.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'NULL VALIDATION
        If frm.Text7.Text.Trim = "" Then
            MsgBox("Please Enter Batch No. ???", MsgBoxStyle.Information)
            frm.Text7.Focus()
            'EXIT THIS ROUTINE,IF FOUND BLANK PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------

        'EXPIRY DATE VALIDATION
        If Sk_ValidMfgStockExpdate(frm.MaskEdBox2, frm.MaskEdBox3) = 0 Then
            MsgBox("Expdate Cannot Be Less Than Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox3.Focus()
            'EXIT THIS ROUTINE,IF FOUND INVALID PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'DUPLICATE PARTICULAR NAME VALIDATION
        If RkDuplicateMfgProductName(frm) = True Then
            MsgBox("Duplicate Particulars Name Not Allowed ???", MsgBoxStyle.Information)
            frm.Text5.Focus()
            'EXIT THIS ROUTINE,IF FOUND DUPLICATE PARAMETER
            Exit Sub
            '-------------------------------------------------
        End If
        '----------------------------------------------
        'VALID CONDITTION,NOW RECORD/DISPLAY IN GRID
        frm.dg.Rows.Add()
        Dim I As Integer
        I = frm.dg.RowCount - 1


        frm.dg.Item(0, I).Value = frm.Text8.Text
        frm.dg.Item(1, I).Value = frm.Text5.Text
        frm.dg.Item(2, I).Value = frm.MaskEdBox2.Text
        frm.dg.Item(3, I).Value = frm.Text2.Text
        frm.dg.Item(4, I).Value = Val(frm.Text9.Text)
        frm.dg.Item(5, I).Value = frm.Text7.Text
        ' An empty MM/yyyy mask trims to "/", and in that case the expiry cell is left empty; the
        ' save code later turns an empty cell into a NULL expdate.
        If frm.MaskEdBox3.Text.trim <> "/" Then
            frm.dg.Item(6, I).Value = frm.MaskEdBox3.Text
        End If
        frm.dg.Item(7, I).Value = Format(Val(frm.Text11.Text), "########0.00")
        frm.dg.Item(8, I).Value = Format(Val(frm.Text13.Text), "########0.00")
        frm.dg.Item(9, I).Value = Val(frm.Text6.Text)
        frm.dg.Item(10, I).Value = Val(frm.Text3.Text)

        'NOW BLANKING ITEM TEXT BOXES TO USE NEXT ITEM
        frm.Text9.Text = ""
        frm.Text7.Text = ""
        frm.Text11.Text = ""
        frm.Text13.Text = ""
        frm.Text2.Text = ""
        frm.Text3.Text = ""
        ' The mask is removed before the text is cleared and then put back, which empties the box
        ' and restores its input pattern for the next line.
        frm.MaskEdBox2.Mask = ""
        frm.MaskEdBox2.Text = ""
        frm.MaskEdBox2.Mask = "##/##/####"
        frm.MaskEdBox3.Mask = ""
        frm.MaskEdBox3.Text = ""
        frm.MaskEdBox3.Mask = "##/####"
        frm.Text5.Text = ""
        frm.Text5.Focus()
        '---------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Pulls the selected grid row back into the entry boxes and deletes it from the grid, so
    ''' editing a line means removing it and adding it again with Sk_FillMfgStockSnoGrid.
    ''' </summary>
    Sub Sk_RemoveMfgStockdetailGridItem(ByVal frm As Object)
        On Error Resume Next

        Dim I As Integer
        I = frm.dg.CurrentRow.Index
        If I >= 0 Then
            ' Column 11 holds ConvQty from the database. Val of an empty cell is 0, so new,
            ' unsaved rows can always be taken back.
            If Val(frm.dg.Item(11, I).Value) = "0" Then
                frm.Text8.Text = frm.dg.Item(0, I).Value
                frm.Text5.Text = frm.dg.Item(1, I).Value
                frm.MaskEdBox2.Text = frm.dg.Item(2, I).Value
                frm.Text2.Text = frm.dg.Item(3, I).Value
                frm.Text9.Text = frm.dg.Item(4, I).Value

                frm.Text7.Text = frm.dg.Item(5, I).Value

                If LTrim(RTrim(frm.dg.Item(6, I).Value)) <> "" Then
                    frm.MaskEdBox3.Text = frm.dg.Item(6, I).Value
                End If

                frm.Text11.Text = frm.dg.Item(7, I).Value
                frm.Text13.Text = frm.dg.Item(8, I).Value
                frm.Text6.Text = frm.dg.Item(9, I).Value
                frm.Text3.Text = frm.dg.Item(10, I).Value
                ' The row is removed only after all of its values have been copied to the boxes,
                ' so no data is lost in the move.
                frm.dg.Rows.RemoveAt(I)
                frm.Text2.Focus()


            Else
                MsgBox("Modification After Conversion Not Allowed ???", MsgBoxStyle.Information)
                frm.Text2.Focus()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Saves the current serial after the header checks and a Yes/No confirmation. It deletes every
    ''' stored detail row for the serial and inserts one row per grid line, so the grid fully
    ''' replaces what was stored. It then adds or updates the MfgStock master row. The ADODB
    ''' connection serves the master record, and the OleDb connection held in scon serves the detail
    ''' commands; both are closed on every exit path.
    ''' </summary>
    Public Sub SK_AcceptMfgStockSno(ByVal frm As Object)
        On Error Resume Next
        Dim sql_str As String = String.Empty
        Dim Sk_m As New ADODB.Connection
        Dim com As String
        Sk_m.Open(PmsConMfg)
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        '-----------------------------------------------------
        'NULL VALIDATION
        If frm.Text1.Text.trim = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            '----------------------------------------------
            'NULL DATE VALIDATION
        ElseIf frm.MaskEdBox1.Text = "  /  /    " Then
            MsgBox("Please Enter Serial Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
            '----------------------------------------------
            'DETAIL VALIDATION
        ElseIf frm.dg.Rows.Count = 0 Then
            MsgBox("Please Enter Detail ???", MsgBoxStyle.Information)
            frm.Text8.Focus()
            '----------------------------------------------
        Else
            Dim temp As String = CStr(frm.Command2.Text.Trim)
            ' Mid$ from position 2 drops the leading "&" of the caption, so the message reads
            ' "Accept !!!" or "Modify !!!". Nothing is saved before the answer.
            Dim com1 = Space(4) & Mid$(temp, 2, temp.Length) & " !!! " & vbCr & "Are You Sure ?"
            Dim Ask As MsgBoxResult
            Ask = MsgBox(com1, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Production Ledger Entry")
            If Ask = vbYes Then
            Else
                Sk_m.Close()
                scon.Close()
                Exit Sub
            End If

            ' Val(Sno) compares numerically, so a stored serial of " 12" and a typed "12" are
            ' treated as the same serial.
            sql_str = "Delete * From MfgStockdetail where Val(Sno) = ?"
            Using cmd As New OleDb.OleDbCommand()
                cmd.Connection = scon
                cmd.CommandText = sql_str
                cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                cmd.ExecuteNonQuery()
            End Using

            Dim inout As String
            Dim Trndate As String

            Dim I As Integer
            I = frm.dg.RowCount - 1
            For Y As Integer = 0 To I
                ' Grid types come back from Sk_InOutValidate as "IN" or "OUT" and are stored as
                ' the single letters "I" or "O".
                If frm.dg.Item(0, Y).Value.ToString.ToUpper = "IN" Then
                    inout = "I"
                End If
                If frm.dg.Item(0, Y).Value.ToString.ToUpper = "OUT" Then
                    inout = "O"
                End If

                ' Dates are built as #...# literals for the database. An empty cell becomes the
                ' bare word NULL, which is inserted unquoted. The transaction date uses
                ' month-day-year order; the expiry carries only month and year.
                If frm.dg.Item(6, Y).Value.ToString.trim = "" Then
                    Trndate = "NULL"
                Else
                    Trndate = "#" & Format(CDate(frm.dg.Item(6, Y).Value), "MM-yyyy") & "#"
                End If
                If frm.dg.Item(2, Y).Value.ToString.Trim = "" Then
                    com = "NULL"
                Else
                    com = "#" & Format(CDate(frm.dg.Item(2, Y).Value), "MM-dd-yyyy") & "#"
                End If
                ' Numeric fields are placed into the text through Val, so non-numeric cells are
                ' saved as 0. Protocol and batch number are the two ? placeholders and travel as
                ' parameters.
                sql_str = "INSERT INTO MfgStockdetail(Sno,Pno1,Type,[Date],Protocol,qty,Batchno,expdate,Rate,Amount,ProtocolSno) " & _
                          " Values(" & Val(frm.Text1.Text.Trim) & "," & Val(frm.dg.Item(9, Y).Value.ToString) & ",'" & _
                          inout & "'," & com & ",?," & Val(frm.dg.Item(4, Y).Value.ToString) & ", ?," & _
                          Trndate & "," & Val(frm.dg.Item(7, Y).Value.ToString) & ", " & Val(frm.dg.Item(8, Y).Value.ToString) & "," & Val(frm.dg.Item(10, Y).Value.ToString) & ")"

                Using cmd1 As New OleDb.OleDbCommand()
                    cmd1.Connection = scon
                    cmd1.CommandText = sql_str
                    ' OleDb binds ? placeholders by position, not by name, so these two calls must
                    ' stay in the same order as the placeholders in the INSERT: protocol first,
                    ' then batch number.
                    cmd1.Parameters.AddWithValue("@Protocol", frm.dg.Item(3, Y).Value.ToString)
                    cmd1.Parameters.AddWithValue("@Batchno", frm.dg.Item(5, Y).Value.ToString)
                    cmd1.ExecuteNonQuery()
                End Using

            Next
            '-----------------------------------------------------
            'saving data in mfg stock (master)
            Dim sk_rs As New ADODB.Recordset
            Dim rs As String = String.Empty
            Dim Added As Integer

            sk_rs = New ADODB.Recordset
            ' Quotes in the serial are doubled before it is placed between quotes. A RecordCount
            ' of 0 means this is a new master row.
            rs = "Select * From MfgStock where val(Sno) = '" & Replace(frm.Text1.Text, "'", "''") & "'"
            sk_rs.Open(rs, Sk_m, ADODB.CursorTypeEnum.adOpenStatic, _
                      ADODB.LockTypeEnum.adLockPessimistic)
            Added = sk_rs.RecordCount
            ' For a new master, AddNew runs once and the key field Sno is set only then; an
            ' existing row keeps its serial.
            If Added = 0 Then
                sk_rs.AddNew()
            End If
            If Added = 0 Then
                sk_rs.Fields("Sno").Value = frm.Text1.Text
            End If
            If frm.MaskEdBox1.Text <> "  /  /    " Then
                sk_rs.Fields("Sdate").Value = frm.MaskEdBox1.Text
            End If
            ' noofitem is the number of grid lines saved; for example, three grid rows store 3.
            sk_rs.Fields("noofitem").Value = frm.dg.RowCount - 0
            If Added = 0 Then
                sk_rs.Update()
            Else
                sk_rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If Added = 0 Then
                sk_rs.Update()
            Else
                sk_rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            sk_rs.Close()
            '----------------------------------------------------

            If frm.Command2.Text = "&Accept" Then
                frm.Text1.Text = SK_NewMultiIntSNo("Sno", "MfgStock", Sk_m, frm.MaskEdBox1.Text, "Sdate")
                frm.Text8.Focus()
            Else
                frm.Text1.Focus()
            End If
            '-------------------------------------------------------------------
        End If
        '------------------------------------------------------
        Sk_m.Close()
        scon.Close()

    End Sub
    ''' <summary>
    ''' Deletes a whole serial, master and details. It is refused when Sk_DelPermission finds any
    ''' grid row with a converted quantity.
    ''' </summary>
    Public Sub SK_DeleteMfgStockSno(ByVal frm As Object)
        On Error Resume Next
        Dim sql_str As String = String.Empty
        Dim pre_sno As String
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()

        If Sk_DelPermission(frm) = True Then

            Dim AskDel As MsgBoxResult
            AskDel = MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If AskDel = vbYes Then

                ' Detail rows go first, then the master, each matched numerically on Val(Sno).
                sql_str = "Delete * From MfgStockdetail where Val(Sno) = ?"
                Using cmd As New OleDb.OleDbCommand()
                    cmd.Connection = scon
                    cmd.CommandText = sql_str
                    cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                    cmd.ExecuteNonQuery()
                End Using
                sql_str = "Delete * From MfgStock where Val(Sno) = ?"
                Using cmd2 As New OleDb.OleDbCommand()
                    cmd2.Connection = scon
                    cmd2.CommandText = sql_str
                    cmd2.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                    cmd2.ExecuteNonQuery()
                End Using

                ' The box is cleared and then given the same serial back, so its text changes
                ' twice and any handler attached to Text1 runs again for this serial.
                pre_sno = frm.Text1.Text
                frm.Text1.Text = ""
                frm.Text1.Text = pre_sno

                frm.Text1.Focus()

            End If
        Else
            MsgBox("Permission Denied ! Some or All Are Converted ???", MsgBoxStyle.OkOnly)
        End If
        scon.Close()
    End Sub
    ''' <summary>
    ''' Loads a serial into the form. It clears every line box, the list grid dgF2 and the detail
    ''' grid, fills dg from MfgStockdetail, and then reads the MfgStock master for the date. It sets
    ''' the save button's caption, which SK_AcceptMfgStockSno checks later.
    ''' </summary>
    Public Sub SK_GetMfgStockSno(ByVal frm As Object)

        On Error Resume Next


        Dim sql_str As String = String.Empty
        Dim Added As Integer

        Dim Sk_m As New ADODB.Connection
        Sk_m.Open(PmsConMfg)
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()

        frm.Text5.Text = ""
        frm.Text6.Text = ""
        frm.Text8.Text = ""

        frm.Check1.Checked = 0
        frm.Text2.Text = ""

        frm.Text3.Text = ""
        frm.Text9.Text = ""
        frm.Text7.Text = ""
        frm.Text11.Text = ""
        frm.Text13.Text = ""

        'refresh datagridmain

        frm.dgF2.DataSource = Nothing
        frm.dg.Rows.Clear()
        frm.MaskEdBox2.Mask = ""
        frm.MaskEdBox2.Text = ""
        frm.MaskEdBox2.Mask = "##/##/####"
        frm.MaskEdBox3.Mask = ""
        frm.MaskEdBox3.Text = ""
        frm.MaskEdBox3.Mask = "##/####"

        '--------------------------------------------------

        '''''''''''''''''''''filling detail
        Dim strsql As String = String.Empty
        ' The serial is bound as a parameter and matched through Val, so text such as "007" finds
        ' serial 7.
        strsql = "Select MfgStockdetail.* From MfgStockdetail where VAl(MfgStockdetail.Sno) = ?"
        Dim da As New OleDbDataAdapter()
        da = New OleDbDataAdapter(strsql, scon)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        Dim dt As New DataTable()

        da.Fill(dt)
        Dim row As DataRow
        'fill all records in grid
        For Each row In dt.Rows
            Dim appen As Integer
            frm.dg.Rows.Add()
            appen = frm.dg.RowCount - 1
            ' Stored single-letter types are shown as "IN" or "OUT", the forms that
            ' Sk_InOutValidate produces.
            If row("Type") = "I" Then
                frm.dg.Item(0, appen).Value = "IN"
            End If
            If row("Type") = "O" Then
                frm.dg.Item(0, appen).Value = "OUT"
            End If
            ' dt.Rows(appen) points at the same record as row only because dg was emptied above,
            ' so grid index and table index stay in step. The particulars name is looked up in
            ' Product from Pno1.
            frm.dg.Item(1, appen).Value = SK_CodeStr("Pname", "Pno1", dt.Rows(appen).Item("Pno1"), "Product", Sk_m)
            frm.dg.Item(2, appen).Value = Format(row("date"), "dd/MM/yyyy")
            frm.dg.Item(3, appen).Value = row("Protocol")
            frm.dg.Item(4, appen).Value = Format(row("Qty"), "########0.00##")
            frm.dg.Item(5, appen).Value = row("Batchno")
            frm.dg.Item(6, appen).Value = Format(row("Expdate"), "MM/yyyy")
            frm.dg.Item(7, appen).Value = Format(row("Rate"), "########0.00")
            frm.dg.Item(8, appen).Value = Format(row("Amount"), "########0.00")
            frm.dg.Item(9, appen).Value = row("Pno1")
            frm.dg.Item(10, appen).Value = row("ProtocolSno")
            ' ConvQty goes into column 11, which is the column checked by the edit lock and the
            ' delete permission.
            frm.dg.Item(11, appen).Value = row("ConvQty")
        Next
        dt.Dispose()
        'NOW READ DATA FROM MASTER FILE
        Dim sk_rs As New ADODB.Recordset
        Dim rs As String = String.Empty
        sk_rs = New ADODB.Recordset
        rs = "Select * From MfgStock where Val(Sno) = '" & Replace(frm.Text1.Text, "'", "''") & "'"
        sk_rs.Open(rs, Sk_m, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Added = sk_rs.RecordCount
        ' An existing master shows "&Modify"; a new serial shows "&Accept".
        If Added > 0 Then
            If sk_rs.Fields("Sdate").Value.ToString <> "" Then
                frm.MaskEdBox1.Text = Format(sk_rs.Fields("Sdate").Value, "dd/MM/yyyy")
            End If
            frm.Command2.Text = "&Modify"
        Else
            frm.Command2.Text = "&Accept"
        End If
        sk_rs.Close()

        Sk_m.Close()
        scon.Close()
        '-----------------------------------------------------
    End Sub
    ''' <summary>
    ''' Checks an expiry box in MM/yy or MM/yyyy form and rewrites valid input as MM/yyyy. An empty
    ''' mask, which strips to "/", counts as valid. On invalid input it returns False and writes the
    ''' original trimmed text back.
    ''' </summary>
    Public Function Sk_ValidMSKDateMMYY(ByRef P_Nbox As MaskedTextBox) As Boolean
        On Error Resume Next
        'to validate confirm mmYY textBox date on expiry
        'Month year yy
        Dim SK_Val_Mm As Integer
        Dim SK_Val_Yy As Integer
        Dim SK_Val_Date As String
        Dim Sk_Mm_Yy As String
        Dim SK_Len_Date As Integer
        If Replace(P_Nbox.Text.Trim, " ", "") <> "/" Then
            SK_Val_Date = P_Nbox.Text.Trim
            Sk_Mm_Yy = SK_Val_Date.Trim
            SK_Len_Date = Len(Sk_Mm_Yy.Trim)
            ' The only accepted lengths are 5 ("03/25") and 7 ("03/2025"), and the first two
            ' characters are taken as the month.
            If Val(SK_Len_Date) = 5 Or Val(SK_Len_Date) = 7 Then
                Sk_ValidMSKDateMMYY = True
                SK_Val_Mm = Left(Sk_Mm_Yy, 2)
                If SK_Len_Date = 5 Then
                    SK_Val_Yy = Right(Sk_Mm_Yy, 2)
                Else
                    SK_Val_Yy = Right(Sk_Mm_Yy, 4)
                End If
                If SK_Val_Mm <= 0 Or SK_Val_Mm > 12 Then
                    Sk_ValidMSKDateMMYY = False
                    P_Nbox.Text = SK_Val_Date
                Else
                    If Val(SK_Val_Yy) < 0 Then
                        Sk_ValidMSKDateMMYY = False
                        P_Nbox.Text = SK_Val_Date
                    Else
                        ' DateSerial builds the first day of the month. For example, "03/2025"
                        ' gives 1 March 2025, which is shown again as "03/2025".
                        Sk_Mm_Yy = DateSerial(SK_Val_Yy, SK_Val_Mm, 1)
                        P_Nbox.Text = Format(CDate(Sk_Mm_Yy), "MM/yyyy")
                    End If
                End If
            Else
                Sk_ValidMSKDateMMYY = False
                P_Nbox.Text = SK_Val_Date
            End If
        Else
            Sk_ValidMSKDateMMYY = True
        End If
    End Function
    ''' <summary>
    ''' Fills dgF2 with every master row, ordered by date and then serial, showing serial, date as
    ''' dd-MM-yyyy and number of items.
    ''' </summary>
    Public Sub Sk_MfgStockSnoGrid(ByVal FRM As Object)
        On Error Resume Next
        '--------------------------------------------------------
        Dim sk_sno As String = String.Empty
        Dim sk_f As String = String.Empty
        Dim I As Integer
        Dim RowPos As Integer
        FRM.dgF2.DataSource = Nothing
        FRM.dgF2.Rows.Clear()

        Dim rs As ADODB.Recordset
        Dim sk_rs As New ADODB.Connection
        sk_rs.Open(PmsConMfg)
        rs = New ADODB.Recordset
        sk_f = "Select MfgStock.Sno , MfgStock.Sdate ,MfgStock.noofitem As noofitem " & _
              "from MfgStock order By MfgStock.Sdate,MfgStock.Sno"
        rs.Open(sk_f, sk_rs, ADODB.CursorTypeEnum.adOpenStatic, _
                   ADODB.LockTypeEnum.adLockUnspecified)
        I = rs.RecordCount

        If I > 0 Then
            Do While Not rs.EOF
                FRM.dgF2.Rows.Add()
                RowPos = FRM.dgF2.RowCount - 1 ' To get current Row 

                'For SNo
                If IsDBNull(rs.Fields("Sno").Value) = False Then
                    FRM.dgF2.Item(0, RowPos).Value = rs.Fields("Sno").Value
                Else
                    FRM.dgF2.Item(0, RowPos).Value = 0
                End If

                'For Date
                If IsDBNull(rs.Fields("Sdate").Value) = False Then
                    FRM.dgF2.Item(1, RowPos).Value = Format(CDate(rs.Fields("Sdate").Value), "dd-MM-yyyy")
                Else
                    FRM.dgF2.Item(1, RowPos).Value = 0
                End If


                'no of item
                If IsDBNull(rs.Fields("noofitem").Value) = False Then
                    FRM.dgF2.Item(2, RowPos).Value = rs.Fields("noofitem").Value
                Else
                    FRM.dgF2.Item(2, RowPos).Value = 0
                End If

                rs.MoveNext()

                If rs.EOF Then
                    Exit Do
                End If

                RowPos = 0
            Loop
        End If
        rs.Close()
        sk_rs.Close()
    End Sub

    ''' <summary>
    ''' Returns True when the expiry box is empty or its date comes after the line date, and False
    ''' otherwise. Both boxes are parsed with CDate.
    ''' </summary>
    Public Function Sk_ValidMfgStockExpdate(ByRef P_Msk1 As MaskedTextBox, ByRef P_Msk2 As MaskedTextBox) As Boolean
        On Error Resume Next
        '-------------------sk_validMfgStock Expdate----------------------------
        Sk_ValidMfgStockExpdate = True
        If P_Msk2.Text.Trim <> "/" Then
            ' The test uses <=, so an expiry equal to the line date is also rejected.
            If CDate(P_Msk2.Text) <= CDate(P_Msk1.Text) Then
                Sk_ValidMfgStockExpdate = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns False as soon as any grid row has a converted quantity above zero; with an empty
    ''' grid it returns True.
    ''' </summary>
    Function Sk_DelPermission(ByVal frm As Object) As Boolean
        Sk_DelPermission = True
        For I = 0 To frm.dg.RowCount - 1
            If Val(frm.dg.Item(11, I).Value) > 0 Then
                Sk_DelPermission = False
                Exit For
            End If
        Next

    End Function
    ''' <summary>
    ''' Returns True when the trimmed particulars text matches column 1 of any grid row. The loop
    ''' keeps going after a match, which does not change the result.
    ''' </summary>
    Public Function RkDuplicateMfgProductName(ByVal frm As Object) As Boolean
        On Error Resume Next

        'Checking Existence of Particulars Name Already in Grid
        RkDuplicateMfgProductName = False
        Dim A As String
        A = LTrim(RTrim(frm.Text5.Text))
        Dim V As Integer
        For V = 0 To frm.dg.RowCount - 1 'First Record To Present Record

            ' Option Compare Text makes this comparison case-insensitive, so "Salt" and "SALT"
            ' count as duplicates.
            If frm.dg.Item(1, V).Value = A Then

                RkDuplicateMfgProductName = True

            End If
        Next

        '------------------------------------------------------
    End Function
End Module
