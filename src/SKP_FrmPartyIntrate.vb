' Keeps a list of interest rates per bank party, each with a serial number, party code, optional
' from and to dates, and a rate. The user fills the input boxes, and a chain of validators checks
' them against the interestrate table through ADO on the shared G_Con connection. The record is
' then saved and shown in DataGridView1. Enter or a double-click on a grid row moves that row back
' into the boxes for editing and deletes its stored record, so the next save writes it again. The
' hidden Gridindex box remembers which grid row the save should overwrite. Option Compare Text
' makes the string comparisons in this class ignore case.
Option Compare Text

Imports ADODB

Public Class SKP_FrmPartyIntrate


    ''----------------     Bank Interest Rate Section Start    --------###

    Public Sub SK_FillPartyIntGrid()

        ' Checks the boxes in a fixed order and stops at the first failure, showing a message and
        ' moving focus to the box at fault. The checks are: serial number present, nonzero and
        ' unused; party chosen; rate nonzero; dates in order; dates given if the party already has
        ' records; and no overlap with another period. Only then does it save, write the grid row,
        ' clear the boxes and propose the next serial number. Runtime errors jump to fillGridErr.
        On Error GoTo fillGridErr

        Dim mFlag As Int32

        If Text1.Text = "" Then
            MsgBox("Please Enter No. ???", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If

        If Text1.Text = "0" Then
            MsgBox("No. Cannot Be Zero ???", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If


        ' A serial number counts as a duplicate when any stored record has it. An entry being
        ' edited passes this check, because SK_RemovePartyIntgridItem has already deleted its
        ' record.
        If Sk_InValidPinterestSno() = True Then
            MsgBox("Duplicate No. Not Allowed ???", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If

        If Combo1.Text = "" Then
            MsgBox("Please Enter/Select Party ???", MsgBoxStyle.Information)
            Combo1.Focus()
            Exit Sub
        End If


        ' Only the exact texts "0" and "0.00" count as a missing rate. Text2's LostFocus handler
        ' formats every entry to two decimals, so a blank or non-numeric rate already reads "0.00"
        ' here.
        If (Text2.Text = "0.00") Or (Text2.Text = "0") Then
            MsgBox("Please Enter Rate ???", MsgBoxStyle.Information)
            Text2.Focus()
            Exit Sub
        End If
        ' True only when both dates are filled and To is earlier than From. Equal dates pass.
        ' SK_DPlDateperiodFordate below depends on this order being checked first.
        If Sk_WrongDate() = True Then
            MsgBox("To Date Must Be Greater Than From Date ???", MsgBoxStyle.Information)
            MaskEdBox2.Focus()
            Exit Sub
        End If
        ' mFlag comes back as 1 for a missing From date or 2 for a missing To date. When both are
        ' blank the second assignment wins, so the user is asked for the To date first.
        If Sk_Dateperiod(mFlag) Then
            If mFlag = 1 Then
                MsgBox("Please Enter From Date ???", MsgBoxStyle.Information)
                MaskEdBox1.Focus()
                Exit Sub
            Else
                MsgBox("Please Enter To Date ???", MsgBoxStyle.Information)
                MaskEdBox2.Focus()
                Exit Sub
            End If
        End If
        Dim mMsg As String
        ' mMsg comes back holding the whole message text, which names the serial number of the
        ' conflicting record.
        If SK_DPlDateperiodFordate(mMsg) Then
            MsgBox(mMsg, MsgBoxStyle.Information)
            MaskEdBox1.Focus()
            Exit Sub
        End If

        Dim I As Integer
        ' The record is written to the table before the grid row is filled. A record the table
        ' refused is shown and stays in the boxes and out of the grid.
        Sk_SavePartyInterestSno()
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "Product Conversion") : Exit Sub
        ' An empty Gridindex means a new entry, appended as the last row. Otherwise it holds the
        ' row index stored by SK_RemovePartyIntgridItem, and that row is overwritten in place. For
        ' example, editing the third row leaves "2" in Gridindex, so I = 2.
        If Gridindex.Text = "" Then
            With DataGridView1
                .Rows.Add()
                I = .RowCount - 1
            End With
        Else
            I = Val(Gridindex.Text)
        End If
        ' The column layout is shared with SK_GetAllInterestPartyDetail and
        ' SK_RemovePartyIntgridItem: 0 serial, 1 party name, 2 from date, 3 to date, 4 rate, 5
        ' party code.
        DataGridView1(0, I).Value = Text1.Text
        DataGridView1(1, I).Value = Combo1.Text
        DataGridView1(2, I).Value = MaskEdBox1.Text
        DataGridView1(3, I).Value = MaskEdBox2.Text
        DataGridView1(4, I).Value = Format(Val(Text2.Text), "########0.00")
        DataGridView1(5, I).Value = ComboTag.Text
        Text1.Text = ""
        Text2.Text = ""
        Combo1.Text = ""

        ' The mask is removed before clearing and then restored, so the box is left fully empty.
        ' Its blank text then reduces to "//", which the date checks treat as no date.
        MaskEdBox1.Mask = ""
        MaskEdBox1.Text = ""
        MaskEdBox1.Mask = "##/##/####"
        MaskEdBox2.Mask = ""
        MaskEdBox2.Text = ""
        MaskEdBox2.Mask = "##/##/####"

        ComboTag.Text = ""
        Gridindex.Text = ""
        ' Proposes the next serial number from the sno column of interestrate, ready for the next
        ' entry.
        Text1.Text = SK_NewMultiIntSNo("sno", "interestrate", G_Con, "", "")
        Combo1.Focus()
        I = 0
        mFlag = 0
        mMsg = Nothing

        Exit Sub
fillGridErr:

        ' Builds a log line from the last eight characters of the stack trace text and a method
        ' name. The loop overwrites fn on each pass, so only the last frame's name remains.
        Dim st As New StackTrace(Err.GetException, True)
        Dim ln As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim sf As StackFrame
        Dim fn As String = ""


        Dim frames As StackFrame() = st.GetFrames
        For Each sf In frames
            fn = sf.GetMethod.Name & vbCrLf
        Next

        createErrorLogDir()
        ' On a lock or update-conflict error, the line is logged, the code waits two seconds, and
        ' Resume retries the failing statement, with no limit on retries. Any other error is
        ' logged, and Resume Next continues after the failing statement.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\PartyIntRateSaveError.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fn & vbNewLine, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\PartyIntRateSaveError.txt", "  LN: -" & ln & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & fn & vbNewLine, True)
        Resume Next


    End Sub

    ''' <summary>
    ''' Moves the current grid row into the boxes for editing. It stores the row index in Gridindex,
    ''' deletes the stored record with that serial number, copies the six cells into the boxes, then
    ''' blanks the cells. Until the next save, the entry lives only in the boxes. The blank row
    ''' keeps its place so the save can refill it.
    ''' </summary>
    Public Sub SK_RemovePartyIntgridItem()
        On Error Resume Next
        Dim mMasterno As Int32
        Dim ij As Int32
        Dim datav As Int32 = 0
        ij = DataGridView1.CurrentRow.Index
        ' Rows whose first cell is blank or zero are ignored, because Val("") is 0. This includes
        ' rows already blanked by an earlier edit.
        If Val(DataGridView1(0, ij).Value) = 0 Then Exit Sub
        With DataGridView1
            ij = DataGridView1.CurrentRow.Index
            Gridindex.Text = ""
            Gridindex.Text = ij

            If Not IsDBNull(DataGridView1(0, ij).Value) Then
                mMasterno = DataGridView1(0, ij).Value
            Else
                mMasterno = 0
            End If
            Sk_RemovePartyInterestSno(mMasterno)

            If Not IsDBNull(DataGridView1(0, ij).Value) Then
                Text1.Text = DataGridView1(0, ij).Value
            Else
                Text1.Text = ""
            End If
            If Not IsDBNull(DataGridView1(1, ij).Value) Then
                Combo1.Text = DataGridView1(1, ij).Value
            Else
                Combo1.Text = ""
            End If
            If Not IsDBNull(DataGridView1(2, ij).Value) Then
                MaskEdBox1.Text = DataGridView1(2, ij).Value
            Else
                MaskEdBox1.Text = ""
            End If
            If Not IsDBNull(DataGridView1(3, ij).Value) Then
                MaskEdBox2.Text = DataGridView1(3, ij).Value
            Else
                MaskEdBox2.Text = ""
            End If
            If Not IsDBNull(DataGridView1(4, ij).Value) Then
                Text2.Text = DataGridView1(4, ij).Value
            Else
                Text2.Text = ""
            End If
            If Not IsDBNull(DataGridView1(5, ij).Value) Then
                ComboTag.Text = DataGridView1(5, ij).Value
            Else
                ComboTag.Text = ""
            End If


            ' Blanking all six cells keeps the row at its index for the save to refill. It also
            ' makes a second Enter on the same row do nothing, through the zero check above.
            Dim dd As Int32 = 0
            For dd = 0 To 5
                DataGridView1(dd, ij).Value = ""
            Next
            Combo1.Focus()
            mMasterno = 0
            ij = 0
            datav = 0
            dd = 0
        End With
    End Sub

    ''' <summary>
    ''' Inserts or updates the record whose sno equals Text1. The open uses a static cursor (3) and
    ''' pessimistic locking (2). With no match it calls AddNew and sets sno; otherwise it edits the
    ''' found record and leaves sno as it is. The user log records entry type 1 for an insert and 2
    ''' for an edit.
    ''' </summary>
    Public Sub Sk_SavePartyInterestSno()
        On Error Resume Next
        Dim Rs1 As New Recordset
        Dim st As Int32 = 0
        Dim str As String = ""

        str = "Select * from [interestrate] where sno=" & Val(Text1.Text)
        Rs1.Open(str, G_Con, 3, 2)
        st = Rs1.RecordCount
        If st = 0 Then
            Rs1.AddNew()
        End If

        If st = 0 Then Rs1.Fields("sno").Value = Val(Text1.Text)
        ' A date box with no digits reads as slashes and spaces, such as "  /  /    ", which
        ' reduces to "//". It is stored as DBNull so the period stays open-ended.
        If Replace(Trim(MaskEdBox1.Text), " ", "") = "//" Then
            Rs1.Fields("fdate").Value = DBNull.Value
        Else
            Rs1.Fields("fdate").Value = MaskEdBox1.Text
        End If
        If Replace(Trim(MaskEdBox2.Text), " ", "") = "//" Then
            Rs1.Fields("tdate").Value = DBNull.Value
        Else
            Rs1.Fields("tdate").Value = MaskEdBox2.Text
        End If
        ' The party code from ComboTag is stored, not the name shown in Combo1. The name is looked
        ' up again each time the grid is reloaded.
        Rs1.Fields("pcode").Value = ComboTag.Text
        Rs1.Fields("rate").Value = Val(Text2.Text)
        If st = 0 Then
            Rs1.Update()
        Else
            Rs1.UpdateBatch(AffectEnum.adAffectCurrent)
        End If

        If st = 0 Then
            Rs1.Update()
        Else
            Rs1.UpdateBatch(AffectEnum.adAffectCurrent)
        End If
        ' A failed open, field write or update is not logged; its error goes back to the caller.
        If Err.Number <> 0 Then Exit Sub

        If Not Rs1 Is Nothing Then Rs1.Close()
        WriteUserlog_Thread(IIf(st = 0, "Bank Interest Rate Entry", "Bank Interest Rate Edit"), Text1.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(st = 0, 1, 2), 0)
        Rs1 = Nothing
        str = Nothing
        st = 0
    End Sub
    ''' <summary>
    ''' Deletes the record whose sno equals Val(P_Sno); with no match nothing is deleted. A blank
    ''' argument becomes serial 0. This function has no error handler, so a failed open or delete is
    ''' raised to the caller. That is how Sk_DeletePintSno finds it in Err.
    ''' </summary>
    Public Function Sk_RemovePartyInterestSno(ByVal P_Sno) As Object

        Dim Rs1 As New Recordset
        Dim str As String
        Dim st As Int32 = 0
        Dim D As Int32 = 0

        st = DataGridView1.CurrentCell.ColumnIndex
        D = DataGridView1.CurrentRow.Index

        str = "Select * from [interestrate] where sno=" & Val(P_Sno) & ""
        Rs1.Open(str, G_Con, 3, 2)
        Dim a As Int32 = Rs1.RecordCount
        If a > 0 Then Rs1.Delete(ADODB.AffectEnum.adAffectCurrent)
        If Not Rs1 Is Nothing Then Rs1.Close()
        str = Nothing

        Rs1 = Nothing
        st = 0
        D = 0
        a = 0

    End Function
    ''' <summary>
    ''' Asks for confirmation, then deletes the current row's record by serial number. It logs the
    ''' delete with entry type 3 and reloads the whole grid from the table. Answering No changes
    ''' nothing.
    ''' </summary>
    Public Function Sk_DeletePintSno() As Object
        On Error Resume Next

        Dim qe As Int32
        qe = 0
        Dim rt As Int32 = 0
        Dim st As Int32 = 0
        Dim p_err As MsgBoxResult
        qe = DataGridView1.CurrentRow.Index
        st = DataGridView1.CurrentCell.ColumnIndex
        If qe < 0 Then Exit Function

        p_err = MsgBox("Delete ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If p_err = MsgBoxResult.Yes Then


            If Not IsDBNull(DataGridView1(0, qe).Value) Then
                rt = Val(DataGridView1(0, qe).Value)
            Else
                rt = 0
            End If
            ' Clearing Err first means the check after the call reflects only this delete, not an
            ' earlier error left over from On Error Resume Next.
            Err.Clear()
            Sk_RemovePartyInterestSno(rt)
            ' A delete the table refused is shown, and neither logged nor taken out of the list.
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "Product Conversion") : Exit Function
            WriteUserlog_Thread("Bank Interest Rate Delete", rt.ToString, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
            SK_GetAllInterestPartyDetail()
            Combo1.Focus()
        End If
        qe = 0
        rt = 0
        st = 0
        p_err = 0
    End Function
    ''' <summary>
    ''' Returns False whenever either date is blank. Otherwise both texts go through CDate, which
    ''' parses them by the system date settings.
    ''' </summary>
    Public Function Sk_WrongDate() As Boolean
        On Error Resume Next

        Sk_WrongDate = False
        If Replace(MaskEdBox1.Text, " ", "") = "//" Then
        ElseIf Replace(MaskEdBox2.Text, " ", "") = "//" Then
        Else
            If CDate(MaskEdBox2.Text) < CDate(MaskEdBox1.Text) Then Sk_WrongDate = True : Exit Function
        End If
    End Function
    ''' <summary>
    ''' Requires both dates only when the selected party already has at least one rate record, so a
    ''' party's first entry may leave either date open. Mn is never assigned, so Val(Mn) is 0. The
    ''' inner test therefore holds for any nonzero serial number, and SK_FillPartyIntGrid already
    ''' demands one.
    ''' </summary>
    Public Function Sk_Dateperiod(ByRef P_MSG) As Boolean
        On Error Resume Next

        Sk_Dateperiod = False
        Dim mm As String = ""
        Dim Rs1 As New Recordset
        Dim cmd As New Command
        mm = "Select * from [interestrate] Where Val(Pcode) = ?"
        ' The party code is sent as a text parameter through SK_ParamCommand. The query compares
        ' it with Val(Pcode), so codes are matched by numeric value.
        Rs1.Open(SK_ParamCommand(G_Con, mm, ComboTag.Text), , 3, 2)
        Dim k As Int32
        Dim Mn As Object
        Dim a As Int32 = Rs1.RecordCount
        k = a

        If k > 0 Then

            If Not Val(Text1.Text) = Val(Mn) Then

                If Replace(MaskEdBox1.Text, " ", "") = "//" Then
                    P_MSG = 1
                    Sk_Dateperiod = True
                End If
                If Replace(MaskEdBox2.Text, " ", "") = "//" Then
                    P_MSG = 2
                    Sk_Dateperiod = True
                End If
            End If

        End If
        mm = Nothing
        If Not Rs1 Is Nothing Then Rs1.Close()
        Rs1 = Nothing
        k = 0
        Mn = Nothing
        a = 0
    End Function
    ''' <summary>
    ''' Runs two checks for the selected party, and only when the party has records. First, another
    ''' record with no To date blocks the new entry. Second, the new period is walked one day at a
    ''' time, and any record whose from-to range covers that day is reported. The first hit sets
    ''' P_MSG and returns True.
    ''' </summary>
    Public Function SK_DPlDateperiodFordate(ByRef P_MSG) As Boolean
        On Error Resume Next

        Dim Rs1 As New Recordset
        Dim Rs2 As New Recordset
        SK_DPlDateperiodFordate = False
        Dim ss As Int32
        Dim mm As String = ""
        Dim Rs3 As New Recordset
        Dim cmd As New Command
        Dim a As Int32

        mm = "Select * from [interestrate] Where Val(Pcode) = ?"
        Rs3.Open(SK_ParamCommand(G_Con, mm, ComboTag.Text), , 3, 2)
        ss = Rs3.RecordCount
        Dim k, fn As Int32
        Dim Mn As String
        Dim d1, d2 As Date
        Dim fs As String
        Dim gh As String
        Dim s3 As String
        Dim s1 As String
        Dim uu As String
        If ss > 0 Then

            s3 = "Select * from [interestrate] Where Val(Pcode) = ?"
            Rs2.Open(SK_ParamCommand(G_Con, s3, ComboTag.Text), , 3, 2)
            a = Rs2.RecordCount

            If a > 0 Then

                ' An open-ended record (Tdate null) belonging to another serial number must be
                ' closed before a new period is added. The entry being edited is excused because
                ' its serial number matches Text1.
                s1 = "Select * from [interestrate] Where Val(Pcode) = ? And Tdate Is Null"
                Rs1.Open(SK_ParamCommand(G_Con, s1, ComboTag.Text), , 3, 2)
                k = Rs1.RecordCount

                If k > 0 Then
                    Mn = Rs1.Fields("Sno").Value
                    If Not Val(Mn) = Val(Text1.Text) Then
                        P_MSG = "Please Enter To Date For S.No. " & Mn & " ???"
                        SK_DPlDateperiodFordate = True
                        Exit Function
                    End If
                End If
                If Not Rs1 Is Nothing Then Rs1.Close()

                ' The loop stops when d1 reaches the day after the To date. For example, 01/03 to
                ' 03/03 gives d2 = 04/03, and three single-day queries run. It relies on
                ' Sk_WrongDate having rejected a To date earlier than the From date. Otherwise d1
                ' would step past d2 and never equal it.
                d1 = MaskEdBox1.Text
                d2 = DateAdd("d", 1, CDate(MaskEdBox2.Text))
                Do While d1 <> d2
                    ' Each day is written as MM/dd/yyyy inside # delimiters, because Access reads
                    ' date literals month first.
                    gh = Format(d1, "MM/dd/yyyy")


                    uu = "Select * from [interestrate] Where Val(Pcode) = ? And Cdate(Fdate) <= #" & gh & "# And Cdate(Tdate) >= #" & gh & "#"
                    Rs1.Open(SK_ParamCommand(G_Con, uu, ComboTag.Text), , 3, 2)
                    fn = Rs1.RecordCount

                    If fn > 0 Then
                        Mn = Rs1.Fields("Sno").Value
                        If (Not Mn.Trim.ToUpper = fs.Trim.ToUpper) Then
                            P_MSG = "Date Period Conflicting With S.No. " & Mn & " ???"
                            SK_DPlDateperiodFordate = True
                            Exit Function
                        End If

                    End If
                    If Not Rs1 Is Nothing Then Rs1.Close()
                    d1 = DateAdd("d", 1, d1)
                Loop

            End If
            If Not Rs3 Is Nothing Then Rs3.Close()
        End If
        Rs1 = Nothing
        If Not Rs2 Is Nothing Then Rs2.Close()
        Rs2 = Nothing
        ss = 0
        mm = Nothing
        If Rs3.State = 1 Then Rs3.Close()
        Rs3 = Nothing
        cmd = Nothing
        k = 0
        a = 0
        Mn = Nothing
        d1 = Nothing
        d2 = Nothing
        fn = 0
        fs = Nothing
        gh = Nothing
        s3 = Nothing
        s1 = Nothing
        uu = Nothing
    End Function
    ''' <summary>
    ''' Rebuilds the grid from interestrate joined with Party, ordered by Sno, so a record whose
    ''' party code has no Party row is not listed. The record whose serial number equals Text1 is
    ''' skipped. For example, while Text1 holds 12, Sno 12 stays out of the grid.
    ''' </summary>
    Public Sub SK_GetAllInterestPartyDetail()

        On Error Resume Next

        ' DataSource is cleared before Rows.Clear because a DataGridView refuses Rows.Clear while
        ' it is data-bound.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        Dim str As String = ""
        Dim Rs1 As New Recordset
        Dim a As Int32 = 0
        Dim gg As Int32
        Dim mMasterno As String = 0

        str = "Select interestrate.Sno As Sno,Party.Pname As Party , interestrate.fdate As FDate , interestrate.tdate As TDate, " & _
              " interestrate.rate As Rate,Party.Pcode As Pcode" & _
              " From interestrate INNER JOIN Party On interestrate.Pcode = Party.Pcode order by Sno"

        Rs1.Open(str, G_Con, 3, 2)
        a = Rs1.RecordCount
        If a > 0 Then
            Do While Rs1.EOF = False
                mMasterno = Val(Text1.Text)
                If mMasterno <> Rs1.Fields(0).Value Then


                    With DataGridView1
                        .Rows.Add()
                        gg = .RowCount - 1
                        gg = .RowCount - 1
                        .Item(0, gg).Value = Rs1.Fields("sno").Value

                        ' The party name comes from a separate lookup by pcode through
                        ' AS_BankCopy_GetValue, not from the joined Party column.
                        .Item(1, gg).Value = AS_BankCopy_GetValue("party", "pname", "pcode", Rs1.Fields("pcode").Value, G_Con, "N")
                        .Item(5, gg).Value = Rs1.Fields("pcode").Value
                        If Not IsDBNull(Rs1.Fields("fdate").Value) Then
                            ' Dates are shown as dd/MM/yyyy with a trailing space, and blank dates
                            ' as empty cells. SK_RemovePartyIntgridItem copies these texts back
                            ' into the masked boxes.
                            .Item(2, gg).Value = Format(CDate(Rs1.Fields("fdate").Value), "dd/MM/yyyy ")
                        Else
                            .Item(2, gg).Value = ""
                        End If
                        If Not IsDBNull(Rs1.Fields("tdate").Value) Then
                            .Item(3, gg).Value = Format(CDate(Rs1.Fields("tdate").Value), "dd/MM/yyyy ")
                        Else
                            .Item(3, gg).Value = ""
                        End If
                        .Item(4, gg).Value = Format(Val(Rs1.Fields("rate").Value.ToString), "########0.00")
                    End With
                End If
                Rs1.MoveNext()
            Loop
        End If
        str = Nothing
        If Rs1.State = 1 Then Rs1.Close()
        Rs1 = Nothing
        a = 0
        gg = 0
        mMasterno = Nothing
    End Sub
    ''' <summary>
    ''' Deletes every interestrate record one at a time through G_Con. It then reloads the grid,
    ''' which is now empty, and proposes a new serial number.
    ''' </summary>
    Public Sub SK_DeleteAllinterestPartydetail()

        On Error Resume Next
        Dim i As Int32
        Dim str As String
        Dim conn As New ADODB.Connection
        Dim Rs1 As New Recordset
        conn.Open(ADOStrcnn)
        str = "Select * From interestrate "
        Rs1.Open(str, G_Con, 3, 2)
        i = Rs1.RecordCount
        If i > 0 Then
            Do While Rs1.EOF = False
                Rs1.Delete(ADODB.AffectEnum.adAffectCurrent)
                Rs1.MoveNext()
            Loop
        End If
        If Not Rs1 Is Nothing Then Rs1.Close()
        If conn.State = 1 Then conn.Close()
        SK_GetAllInterestPartyDetail()
        Text1.Text = SK_NewMultiIntSNo("sno", "interestrate", G_Con, "", "")
        Combo1.Focus()
        i = 0
        conn = Nothing
        Rs1 = Nothing
        str = Nothing
    End Sub
    ''' <summary>
    ''' Counts the records whose Val(Sno) matches Text1, using a connection opened here from
    ''' ADOStrcnn with an unspecified lock type (-1). Any match means the number is taken. If the
    ''' open fails, the count stays 0 and the result stays False.
    ''' </summary>
    Public Function Sk_InValidPinterestSno() As Boolean
        On Error Resume Next
        Sk_InValidPinterestSno = False
        Dim cn As New ADODB.Connection
        cn.Open(ADOStrcnn)
        Dim a As Int32
        Dim rs As New ADODB.Recordset
        Dim str As String = "Select * From interestrate Where Val(Sno) = ?"
        rs.Open(SK_ParamCommand(cn, str, Text1.Text), , 3, -1)
        a = rs.RecordCount
        If a > 0 Then Sk_InValidPinterestSno = True
        a = 0
        If rs.State = 1 Then rs.Close()
        If cn.State = 1 Then cn.Close()
        cn = Nothing
        rs = Nothing
    End Function

    ''' <summary>
    ''' Builds a command on P_Con with one positional ? parameter per value, in the order given.
    ''' Each is sent as text of up to 255 characters. Callers pass this command as the Recordset
    ''' source and omit the connection, because the command already carries it.
    ''' </summary>
    Private Function SK_ParamCommand(ByVal P_Con As Connection, ByVal P_Sql As String, ByVal ParamArray P_Values() As Object) As Command
        Dim mCmd As New Command
        mCmd.ActiveConnection = P_Con
        mCmd.CommandText = P_Sql
        For Each mValue As Object In P_Values
            mCmd.Parameters.Append(mCmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, mValue))
        Next
        Return mCmd
    End Function

    ''' <summary>
    ''' Each input box selects its text and turns lime when focused, then reverts when left, so the
    ''' active field stands out.
    ''' </summary>
    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = 27 Then DataGridView1.Focus()
        ' CheckBox1 is passed to SK_SerialNoValidate on each key press. When it ends up checked,
        ' the next key down here, or leaving Text1, reloads the grid and unchecks it.
        If CheckBox1.Checked = True Then SK_GetAllInterestPartyDetail() : CheckBox1.Checked = False
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidate(e)
    End Sub
    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.LostFocus
        On Error Resume Next
        Text1.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Opens a selection window listing party names with accounttype 17. SK_Strvalidate then turns
    ''' the chosen name into its pcode in ComboTag.
    ''' </summary>
    Private Sub Combo1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.DoubleClick
        On Error Resume Next
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim strl As String = "Select pname As B From party where accounttype=17 Order By pname"
        Sk_Selectionwindow(Combo1, strl, "Bank List", G_Con, MaskEdBox1, Nothing, Nothing)
        SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "Party", G_Con, "")
        strl = Nothing
    End Sub

    Private Sub Combo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.GotFocus
        On Error Resume Next
        Combo1.SelectAll()
        Combo1.BackColor = Color.Lime
    End Sub

    Private Sub Combo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Combo1.KeyDown
        On Error Resume Next
        ' Ctrl+A (65) or F9 (120) moves to the grid, but only when it has rows. A plain A is typed.
        If (e.Control And e.KeyCode = 65) Or e.KeyCode = 120 Then
            If DataGridView1.RowCount > 0 Then DataGridView1.Focus()
        End If
        ' Text1 is taken out of the tab order at load. Any key in Combo1 puts it back.
        Text1.TabStop = True
    End Sub

    Private Sub Combo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress
        On Error Resume Next
        ' Lower-case letters a to z (codes 97 to 122) are changed to upper case as they are typed.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper

        ' Enter on a blank or unknown party name opens the selection list instead of moving on. A
        ' known name lets KeyF handle the Enter. Escape (27) jumps to the add button.
        If Asc(e.KeyChar) = 13 Then
            If Combo1.Text.ToString.Trim = "" Or Not SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "Party", G_Con, "") = True Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Dim strl As String = "Select pname As B From party where accounttype=17 Order By pname"
                Sk_Selectionwindow(Combo1, strl, "Bank List", G_Con, MaskEdBox1, Nothing, Nothing)
                SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "Party", G_Con, "")
                strl = Nothing
            Else
                KeyF(e)
            End If
        End If
        If Asc(e.KeyChar) = 27 Then Command1.Focus()

    End Sub

    Private Sub Combo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.LostFocus
        On Error Resume Next
        Combo1.BackColor = Color.FromArgb(255, 255, 192)
    End Sub

    Private Sub MaskEdBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.GotFocus
        On Error Resume Next
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = Color.Lime
    End Sub

    Private Sub MaskEdBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub
    Private Sub MaskEdBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        On Error Resume Next
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub MaskEdBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1.LostFocus
        On Error Resume Next
        MaskEdBox1.BackColor = Color.White
    End Sub

    Private Sub MaskEdBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox2.GotFocus
        On Error Resume Next
        MaskEdBox2.SelectAll()
        MaskEdBox2.BackColor = Color.Lime
    End Sub

    Private Sub MaskEdBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox2.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub MaskEdBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox2.KeyPress
        On Error Resume Next
        KeyF(e)
        KeyValidate(e)
    End Sub
    Private Sub MaskEdBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox2.LostFocus
        On Error Resume Next
        MaskEdBox2.BackColor = Color.White
    End Sub

    Private Sub Text2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.GotFocus
        On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        KeyValidate(e)
        KeyF(e)

    End Sub
    Private Sub Text2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.LostFocus
        On Error Resume Next
        Text2.BackColor = Color.White
        ' The rate is reformatted on leaving the box. For example, "7.5" becomes "7.50", and "abc"
        ' becomes "0.00" because Val gives 0.
        Text2.Text = Format(Val(Text2.Text), "########0.00")
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' This handler has no error trap of its own; SK_FillPartyIntGrid handles its own errors.
        SK_FillPartyIntGrid()
    End Sub

    Private Sub Command1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
        On Error Resume Next
        Command1.BackColor = Color.Orange
    End Sub
    Private Sub Command1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        If e.KeyCode = 27 Then DataGridView1.Focus()
    End Sub

    Private Sub Command1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        On Error Resume Next
        Command1.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' After a Yes, xxxClear removes the xxx entry for this serial number and table. AutoValidate
    ''' is then disabled so that no Validating handler can block the close.
    ''' </summary>
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        Dim p_err As MsgBoxResult
        p_err = MsgBox("Close ???" + Chr(13) + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If p_err = MsgBoxResult.Yes Then
            xxxClear(Me, Text1, "interestrate", G_Con)
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        p_err = 0
    End Sub

    ''' <summary>
    ''' Deletes at most the first record in table xxx whose No equals the text box's text and whose
    ''' Name equals ST. Both values are sent as text parameters.
    ''' </summary>
    Public Sub xxxClear(ByVal frm As Form, ByVal n_o As TextBox, ByVal ST As String, ByVal G_Con As Connection)
        On Error Resume Next
        Dim St_k As String
        Dim Rs_k As New Recordset
        Dim Co_k As Int32
        St_k = "select * from xxx where [No]=? and Name=?"
        Rs_k.Open(SK_ParamCommand(G_Con, St_k, n_o.Text, ST), , 3, 2)
        Co_k = Rs_k.RecordCount
        If Co_k > 0 Then Rs_k.Delete(AffectEnum.adAffectCurrent)
        If Not Rs_k Is Nothing Then Rs_k.Close()
        St_k = Nothing
        Co_k = 0
    End Sub

    Private Sub Command4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.GotFocus
        On Error Resume Next
        Command4.BackColor = Color.Orange
    End Sub

    Private Sub Command4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        On Error Resume Next
        If e.KeyCode = 27 Then Combo1.Focus()
    End Sub

    Private Sub Command4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command4.LostFocus
        On Error Resume Next
        Command4.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Keeps focus in Combo1 until its text resolves to a known party. Command4 has
    ''' CausesValidation off, so Close can still be reached.
    ''' </summary>
    Private Sub Combo1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Combo1.Validating
        On Error Resume Next

        If SK_Strvalidate(Combo1, ComboTag, "pcode", "pname", "Party", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' An empty date box passes when Sk_IsNullMskDate reports it empty. Any other text must pass
    ''' IsDate, which follows the system date settings.
    ''' </summary>
    Private Sub MaskEdBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
        On Error Resume Next

        If Sk_IsNullMskDate(MaskEdBox1, 0) Then
            Exit Sub
        End If
        If Not IsDate(MaskEdBox1.Text) Then
            MsgBox("Not A Valid Date")
            e.Cancel = True
            MaskEdBox1.Focus()
        End If

    End Sub

    Private Sub MaskEdBox2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskEdBox2.Validating
        On Error Resume Next

        If Sk_IsNullMskDate(MaskEdBox2, 0) Then
            Exit Sub
        End If
        If Not IsDate(MaskEdBox2.Text) Then
            MsgBox("Not A Valid Date")
            e.Cancel = True
            MaskEdBox2.Focus()
        End If
    End Sub


    ''' <summary>
    ''' A or F9 moves to Combo1, and no Ctrl is needed here. Enter is suppressed so the grid does
    ''' not move down a row before the current row is loaded for editing. Delete runs the confirmed
    ''' delete and then a removal with an empty value, which Val turns into serial 0. Escape moves
    ''' to the close button.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        On Error Resume Next
        Dim l As String = ""

        If e.KeyCode = 65 Or e.KeyCode = 120 Then
            Combo1.Focus()
        End If

        If e.KeyCode = 13 Then
            e.SuppressKeyPress = True
            SK_RemovePartyIntgridItem()
        End If
        If e.KeyCode = Keys.Delete Then
            Sk_DeletePintSno()
            Sk_RemovePartyInterestSno(l)
        End If
        If e.KeyCode = 27 Then Command4.Focus()
        l = Nothing
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.MouseDoubleClick
        On Error Resume Next
        ' SK_CheckMultiStrSno is run with the proposed serial number before the clicked row
        ' replaces it in the boxes.
        SK_CheckMultiStrSno(Text1, Textbox1, "sno", " ", "interestrate", G_Con)
        SK_RemovePartyIntgridItem()
    End Sub

    Private Sub SKP_FrmPartyIntrate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form closes only when SK_UnloadForm, given CheckBox1 and the "Reject ???" prompt,
        ' returns True. Otherwise the close is cancelled.
        If SK_UnloadForm(Me.CheckBox1, "Reject ???") = True Then
            SK_CheckMultiStrSno(Text1, Textbox1, "sno", " ", "interestrate", G_Con)
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub SKP_FrmPartyIntrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next

        ' And binds tighter than Or, so this reads (Alt and R) or (Alt and C). Both shortcuts run
        ' the confirmed close.
        If (e.Alt = True) And (e.KeyCode = Keys.R) Or e.Alt = True And e.KeyCode = Keys.C Then Command4_Click(sender, Nothing)

    End Sub

    Private Sub SKP_FrmPartyIntrate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' On load, proposes the first free serial number, fills the grid, and sets up the tab
        ' order and validation exceptions used by the handlers above.
        Text1.Text = SK_NewMultiIntSNo("sno", "interestrate", G_Con, "", "")
        SK_GetAllInterestPartyDetail()
        Text1.TabStop = False
        Command4.CausesValidation = False

    End Sub
    ''----------------     Bank Interest Rate  Section End    --------###
    Public Function SKP_NewIntTempNo(ByVal Fd As String, ByVal Tbl As String) As Object
        ' Returns one more than the highest Val of field Fd in table Tbl; for example, a maximum
        ' of 41 gives 42. On an empty table Max returns Null, the assignment to En fails and is
        ' skipped, and En stays 0, so the result is 1. Fd and Tbl are placed directly into the SQL
        ' text.
        On Error Resume Next
        Dim Rs As New Recordset
        Dim St As String = ""
        Dim En As Integer = 0

        St = "Select max(val(" & Fd & ")) as sv From " & Tbl & " "
        Rs.Open(St, G_Con, 3, 2)
        En = Rs.Fields(0).Value
        En = En + 1
        If En > 0 Then
            SKP_NewIntTempNo = En
        Else
            En = 1
            SKP_NewIntTempNo = En
        End If
        If Not Rs Is Nothing Then Rs.Close()
        En = 0
        Rs = Nothing
        St = Nothing

    End Function

    ''' <summary>
    ''' Closes the given connection if it is open (state 1). It then rebuilds ADOStrcnn for the
    ''' Access ACE provider, using File plus ".accdb", and returns a newly opened connection. G_Con
    ''' is passed ByVal, so the caller's variable changes only if it assigns the returned value.
    ''' </summary>
    Public Function asOpenDB(ByVal G_Con As Connection) As Connection
        On Error Resume Next
        If G_Con.State = 1 Then G_Con.Close()
        ADOStrcnn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & File & ".accdb;Persist Security Info=False"
        G_Con = New Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function

    ''' <summary>
    ''' Returns its argument unchanged.
    ''' </summary>
    Public Function asCloseDB(ByVal G_Con) As ADODB.Connection
        On Error Resume Next
        Return G_Con
    End Function

    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        ' Leaving Text1 applies the same reload-and-uncheck rule as its KeyDown handler.
        If CheckBox1.Checked = True Then SK_GetAllInterestPartyDetail() : CheckBox1.Checked = False
    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs FlushMem on a new jkMemoryCleaner once the form has closed.
        Dim recover As New jkMemoryCleaner
        recover.FlushMem()
    End Sub

End Class
