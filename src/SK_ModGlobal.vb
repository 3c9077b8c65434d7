Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
''' <summary>
''' Option Compare Text above makes every string = and &lt;&gt; in this module ignore letter case,
''' and the computer-name checks, prefix checks and blank-mask tests all depend on that. The
''' serial-number functions share a table named XXX. Each of its rows holds Sno (the target table
''' name followed by the number or prefixed number), No, Name (the table) and CL (the computer
''' name). A number is handed out only after such a row is written, and the gap finders treat a
''' number reserved there as taken.
''' </summary>
Module SK_ModGlobal
    Public Frmname As Object
    Public Ctlname As Object
    Public P_StatusBar As System.Windows.Forms.StatusStrip
    '--------------------------------------------------------------------------------------
    Public Function KeyValidate(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer

        On Error Resume Next
        Dim AllowChar As String
        ' Allowed keys are the digits, the decimal point, Backspace (Chr 8) and Enter (Chr 13).
        ' For any other key InStr returns 0 and KeyChar is replaced with Chr(0), so the box gets a
        ' null character instead. For example, "7" is found at position 8 and passes, while "a" is
        ' blanked. No result is ever assigned, so callers always get 0.
        AllowChar = "0123456789." & Chr(8) & Chr(13)
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) = 0 Then
            Intkeyvalue.KeyChar = Chr(0)
        End If
    End Function

    '--------------------------------------------------------------------------------------
    Public Function KeyValidateOtherAdj(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer

        On Error Resume Next
        Dim AllowChar As String
        ' Same filter as KeyValidate with "-", "+" and "q" added. Because the search uses
        ' CompareMethod.Text, an upper-case "Q" is accepted as well.
        AllowChar = "0123456789.-+" & Chr(8) & Chr(13) & "q"
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) = 0 Then
            Intkeyvalue.KeyChar = Chr(0)
        End If
    End Function
    '--------------------------------------------------------------------------------------
    Public Function KeyValidateCreteria(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer

        On Error Resume Next
        Dim AllowChar As String
        ' Only upper-case letters are listed, but the text comparison lets lower-case letters
        ' through too. Digits, ".", ":" and "/" are also accepted, together with Backspace and
        ' Enter.
        AllowChar = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789.:/" & Chr(8) & Chr(13)
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) = 0 Then
            Intkeyvalue.KeyChar = Chr(0)
        End If
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function KeyValidateSpecialChar(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer
        On Error Resume Next
        Dim AllowChar As String
        AllowChar = "'"
        ' This filter works the other way round from the others: only the apostrophe is blanked
        ' and every other key passes unchanged.
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) > 0 Then
            Intkeyvalue.KeyChar = Chr(0)
        End If
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_Resetgridtext1(ByVal P_Tgt, ByVal P_Tx) As Integer

        On Error Resume Next
        ' The grid is late bound, so the object passed must expose CellBackColor, Rows,
        ' TextMatrix, RowPosition, Row and Col. The current cell's colour is reset before any rows
        ' are moved.
        P_Tgt.CellBackColor = &H80000005
        Dim P_I As Object
        Dim P_G As Object
        P_G = P_Tgt.Rows()
        Dim P_No As Object
        P_No = 0
        Dim p_len As Object
        Dim p_str1 As Object
        Dim p_str2 As Object
        Dim p_str3 As Object
        ' Rows 1 to Rows-2 are scanned, so row 0 and the last row are never compared. For each
        ' row, the first Len(Trim(P_Tx)) characters of column 0 are compared upper-cased with the
        ' trimmed text, so "CO" matches both "Coffee" and "cola". A matching row is moved to
        ' position 1. With several matches, the one moved last ends up first, and rows scanned
        ' afterwards are read in the rearranged order.
        For P_I = 1 To P_G - 2
            p_len = Len(Trim(P_Tx))
            p_str2 = P_Tgt.TextMatrix(P_I, 0)
            p_str1 = Trim(P_Tx)
            p_str3 = Left(p_str2, p_len)
            If UCase(p_str1) = UCase(p_str3) Then
                P_Tgt.RowPosition(P_I) = 1
            End If
        Next
        ' After the moves, cell (1, 3) becomes the current cell and gets the highlight colour,
        ' which marks the row now at the top.
        P_Tgt.Row = 1
        P_Tgt.Col = 3
        P_Tgt.CellBackColor = &HC0FFFF

    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_StrSnoExist(ByVal P_No As String, ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        ' Only P_No has its apostrophes doubled; Fd and Tbl go into the SQL exactly as passed, so
        ' they must be real column and table names. Cursor type 3 (static) is used so that
        ' RecordCount holds the actual row count.
        Rs.Open("Select *  from " & Tbl & " Where " & Fd & " = '" & Replace(P_No, "'", "''") & "'", P_Cnn, 3, -1)
        Dim RCount As Long
        ' If the query failed, Resume Next skips this assignment, RCount stays 0 and the function
        ' reports False.
        RCount = Rs.RecordCount
        If RCount > 0 Then
            SK_StrSnoExist = True
        Else
            SK_StrSnoExist = False
        End If
        Rs.Close()
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_NewMultiIntSNo(ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection, Optional ByVal P_Date As String = "", Optional ByVal DFd As String = "") As Object
        ' Finds a free integer for Fd in Tbl and reserves it in XXX before returning it. It asks
        ' the gap finders first: by date when DFd and a valid P_Date are given, otherwise over the
        ' whole table. It then falls back to max+1 and retries from L0 or L1 until a reservation
        ' row is written. For example, BillNo values 1, 2 and 4 with an empty XXX give 3 and a row
        ' with Sno "Bill3" when Tbl is "Bill". On an error other than the one handled at L1, the
        ' result is left as Nothing.
        On Error Resume Next


        Dim Rs As New ADODB.Recordset
        Dim CompName As String
        CompName = System.Windows.Forms.SystemInformation.ComputerName
        Dim Newno As Long
        Dim NewSno As String
        Dim Rs0 As Long
        Dim T_Flag As Long
        Dim P_DDDate As DateTime

        ' On the dated path, the latest DFd value in Tbl replaces P_Date when it is later, so the
        ' gap search runs on the most recent day that has records.
        If LTrim(RTrim(DFd)) <> "" Then
            If IsDate(P_Date) Then

                Rs.Open("Select Max(" & DFd & ") as Sdate From " & Tbl & "", P_Cnn, 3, -1)
                If Rs.Fields("Sdate").Value <> "" Then
                    ' Format produces text that is converted back into a DateTime, which relies on
                    ' the current culture reading dd/MM/yyyy.
                    P_DDDate = Format(Rs.Fields("Sdate").Value, "dd/MM/yyyy")
                End If
                Rs.Close()
                ' If P_DDDate was never set, it holds DateTime's default value, which is earlier
                ' than any real P_Date, so P_Date is kept.
                If IsDate(P_DDDate) Then
                    If CDate(P_DDDate) > CDate(P_Date) Then
                        P_Date = CStr(P_DDDate)
                    End If
                End If
                If Newno = 0 Then
                    ' SK_MissingIntSno returns 0 when the day has no gap, and that 0 sends control
                    ' to the max+1 fallback below.
                    Newno = SK_MissingIntSno(P_Date, DFd, Fd, Tbl, P_Cnn)
                End If
            End If
        Else
            If Newno = 0 Then
                ' Without a date field, the gap is searched across the whole table.
                Newno = SK_MissingIntSnoWD(Fd, Tbl, P_Cnn)
            End If
        End If
        '---------------------------------
        If Newno = 0 Then
            ' Fallback is the highest numeric value of Fd plus 1: stored values 1 to 9 give 10,
            ' and an empty table gives 1. T_Flag = 1 records that max+1 has been used, so later
            ' retries step upward instead of reading the max again.
            Rs.Open("Select max(val(" & Fd & ")) as sv From " & Tbl & " ", P_Cnn, 3, -1)
            If Rs.Fields(0).Value <> "" Then
                Newno = Rs.Fields(0).Value
            Else
                Newno = 0
            End If
            Newno = Newno + 1
            Rs.Close()
            T_Flag = 1
        End If
        NewSno = Tbl & Newno
        ' Lock type 2 (pessimistic) is used because the reservation row is added through this
        ' recordset. The Sno joins the table name directly to the number, so "Bill" and 12 give
        ' "Bill12".
        Rs.Open("Select * from XXX Where Sno = '" & NewSno & "'", P_Cnn, 3, 2)
        Dim rcount As Long
        rcount = Rs.RecordCount
        If rcount = 0 Then
            Rs.AddNew()
            Rs.Fields("Sno").Value = NewSno
            Rs.Fields("No").Value = Newno
            Rs.Fields("Name").Value = Tbl
            Rs.Fields("CL").Value = CompName
            ' A second, separate query checks XXX again just before Update, to catch a reservation
            ' written by another session since this recordset was opened. If one exists, the new
            ' row is cancelled and a higher number is tried from L0.
            If SK_StrSnoExist(NewSno, "Sno", "XXX", P_Cnn) = False Then
                ' From here on, an Update failure jumps to L1 instead of being skipped, so a
                ' rejected insert is retried rather than reported as success.
                On Error GoTo L1
                Rs.Update()
                SK_NewMultiIntSNo = Newno
                Rs.Close()
                Exit Function
            Else
                Rs.CancelUpdate()
                Rs.Close()
            End If
        Else
            Rs.Close()
        End If
' Retry point. When the first candidate came from a gap (T_Flag 0), the next attempt switches to
' max+1. Otherwise the number is increased until SK_StrSnoExist finds no XXX row for it. Kg is
' only a loop flag, so the probe has no upper limit.
L0:


        '---------------------------------
        If T_Flag = 0 Then
            Rs.Open("Select max(val(" & Fd & ")) as sv From " & Tbl & " ", P_Cnn, 3, -1)
            If Rs.Fields(0).Value <> "" Then
                Newno = Rs.Fields(0).Value
            Else
                Newno = 0
            End If
            Newno = Newno + 1
            Rs.Close()
            T_Flag = 1
        Else
            Dim Kg As Long
            Kg = 5
            Newno = Newno + 1
            Do While Kg <> 0
                NewSno = Tbl & Newno
                If SK_StrSnoExist(NewSno, "Sno", "XXX", P_Cnn) = False Then
                    Kg = 0
                Else
                    Newno = Newno + 1
                End If
            Loop
        End If
        NewSno = Tbl & Newno
        Rs.Open("Select * from XXX Where Sno = '" & NewSno & "'", P_Cnn, 3, 2)

        rcount = Rs.RecordCount
        If rcount = 0 Then
            Rs.AddNew()
            Rs.Fields("Sno").Value = NewSno
            Rs.Fields("No").Value = Newno
            Rs.Fields("Name").Value = Tbl
            Rs.Fields("CL").Value = CompName
            If SK_StrSnoExist(NewSno, "Sno", "XXX", P_Cnn) = False Then
                On Error GoTo L1
                Rs.Update()
                SK_NewMultiIntSNo = Newno
                Rs.Close()
                Exit Function
            Else
                Rs.CancelUpdate()
                Rs.Close()
                ' Every failed reservation jumps back to L0, so the cycle repeats until an insert
                ' succeeds.
                GoTo L0
            End If
        Else
            Rs.Close()
            GoTo L0
        End If
L1:
        ' Only this error code is retried. The pending row is cancelled and the next candidate is
        ' chosen as at L0, except that the step-up case does not add 1 first, so the current
        ' number is probed again. The insert is then tried once more. Any other error cancels the
        ' row, closes the recordset and leaves the result unset.
        If Err.Number = -2147217887 Then

            Rs.CancelUpdate()
            Rs.Close()
            '---------------------------------
            If T_Flag = 0 Then
                Rs.Open("Select max(val(" & Fd & ")) as sv From " & Tbl & " ", P_Cnn, 3, -1)
                If Rs.Fields(0).Value <> "" Then
                    Newno = Rs.Fields(0).Value
                Else
                    Newno = 0
                End If
                Newno = Newno + 1
                Rs.Close()
                T_Flag = 1
            Else

                Dim Kg As Long
                Kg = 5

                Do While Kg <> 0
                    NewSno = Tbl & Newno
                    If SK_StrSnoExist(NewSno, "Sno", "XXX", P_Cnn) = False Then
                        Kg = 0
                    Else
                        Newno = Newno + 1
                    End If
                Loop
            End If
            NewSno = Tbl & Newno
            Rs.Open("Select * from XXX Where Sno = '" & NewSno & "'", P_Cnn, 3, 2)

            rcount = Rs.RecordCount
            If rcount = 0 Then
                Rs.AddNew()
                Rs.Fields("Sno").Value = NewSno
                Rs.Fields("No").Value = Newno
                Rs.Fields("Name").Value = Tbl
                Rs.Fields("CL").Value = CompName
                If SK_StrSnoExist(NewSno, "Sno", "XXX", P_Cnn) = False Then
                    On Error GoTo L1

                    Rs.Update()
                    SK_NewMultiIntSNo = Newno
                    Rs.Close()
                    Exit Function
                Else
                    Rs.CancelUpdate()
                    Rs.Close()
                    GoTo L0
                End If
            Else
                Rs.Close()
                GoTo L0
            End If
        Else
            Rs.CancelUpdate()
            Rs.Close()
        End If
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_MissingIntSno(ByVal P_Date As DateTime, ByVal DFd As String, ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Long
        ' Returns the lowest number between the smallest and largest Fd values of rows dated
        ' P_Date that is neither in Tbl nor reserved in XXX, or 0 when there is none. It first
        ' checks whether the whole range is full, then halves the range while at least 5 numbers
        ' remain, and finally scans what is left one number at a time.
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        Dim NewSno As String
        Dim VNo As Long
        Dim VNo1 As Long
        Dim Rcount As Long
        Dim T_Flag As Long
        Dim Rcount1 As Long
        Dim Rno As Long
        Dim Rno1 As Long
        Dim Pno As Long
        Dim Prevno As Long
        Dim Fcount As Long
        Dim Rcount2 As Long
        Dim Rcount3 As Long
        Dim lencount As Long
        Dim likeno As Long
        Dim len3 As String
        ' The date match compares Format(DFd, 'dd/mm/yyyy') with P_Date as text, so the string
        ' form of P_Date must use the same layout. Min and Max of Val(Fd) give the range, for
        ' example 1 and 20.
        Rs.Open("Select Min(val(" & Fd & ")) as sv,Max(val(" & Fd & ")) as sv1 From " & Tbl & " Where Format(" & DFd & ",'dd/mm/yyyy') = '" & P_Date & "'", P_Cnn, 3, -1)
        If Rs.Fields(0).Value <> "" Then
            VNo = Rs.Fields(0).Value
            VNo1 = Rs.Fields(1).Value
        Else
            Rs.Close()
            ' When no rows exist on that date, Rcount is still 0 at this point, so 0 is returned.
            SK_MissingIntSno = Rcount
            Exit Function
        End If
        Rs.Close()
        ' Span of the range: 1 to 20 gives 20.
        Rcount = VNo1 - VNo + 1

        Rs.Open("Select * From " & Tbl & " Where Format(" & DFd & ",'dd/mm/yyyy') = '" & P_Date & "' And Val(" & Fd & ") Between " & VNo & " And " & VNo1 & "", P_Cnn, 3, -1)
        Rcount1 = Rs.RecordCount
        Rs.Close()
        ' If the number of rows in the range equals its span, the range is treated as full and
        ' Fcount, still 0, is returned. With 19 rows over a span of 20, the search continues.
        If Val(Rcount1) = Val(Rcount) Then
            SK_MissingIntSno = Fcount
            Exit Function
        End If
        len3 = LTrim(RTrim(Tbl)) + "%"
        lencount = Len(Trim(Tbl))
        lencount = lencount + 1
        ' Narrowing loop. likeno is VNo plus half the span; the division result goes through Val
        ' and is then rounded into a Long. The range [VNo, likeno] is counted in Tbl, plus the XXX
        ' reservations whose Sno starts with Tbl and whose digits after it fall in that range. If
        ' the count fills that half, the search moves to [likeno, VNo1], so likeno sits in both
        ' halves; otherwise it keeps [VNo, likeno]. The loop stops when fewer than 5 numbers
        ' remain.
        Do While Not Rcount < 5
            Rno = VNo
            ' Worked example, with 1 to 20 used except 13. The range [1,11] is full, so the search
            ' moves to [11,20]. [11,16] holds 5 of 6, so it is kept. [11,14] holds 3 of 4, so it
            ' is kept. A span of 4 ends the loop.
            likeno = Val(Rcount / 2)
            likeno = Val(likeno)
            likeno = Val(VNo) + Val(likeno)
            Rcount = Val(likeno) - Val(Rno) + 1

            Rs.Open("Select * From " & Tbl & " Where Format(" & DFd & ",'dd/mm/yyyy') = '" & P_Date & "' And Val(" & Fd & ") Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount1 = Rs.RecordCount
            Rs.Close()
            ' lencount is Len(Tbl)+1, the position where the number starts inside a Sno. Tbl
            ' "Bill" gives 5, so "Bill13" is read as 13.
            Rs.Open("Select * From XXX Where Sno Like '" & len3 & "' And Val(Mid(Sno," & lencount & ")) Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount2 = Rs.RecordCount
            Rs.Close()
            Rcount3 = Val(Rcount1) + Val(Rcount2)
            If Val(Rcount3) = Val(Rcount) Then
                VNo = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            Else
                VNo = Rno
                VNo1 = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            End If
        Loop
        ' The final scan from VNo to VNo1 returns the first number with no row in Tbl and no XXX
        ' row. In the example above, 11 and 12 are taken and 13 is returned. This check covers the
        ' whole table, not only P_Date, and if every number is taken the result stays 0.
        Do While Not Val(VNo) > Val(VNo1)
            NewSno = Tbl & VNo
            Pno = 0
            Prevno = 0
            Rs.Open("Select * From " & Tbl & " Where Val(" & Fd & ")" & " = '" & VNo & "'", P_Cnn, 3, -1)
            Pno = Rs.RecordCount
            Rs.Close()
            Rs.Open("Select * From XXX Where Sno = '" & NewSno & "'", P_Cnn, 3, -1)
            Prevno = Rs.RecordCount
            Rs.Close()
            If Pno = 0 And Prevno = 0 Then
                SK_MissingIntSno = VNo
                Exit Do
            End If
            VNo = VNo + 1
        Loop
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_MissingIntSnoWD(ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Long
        ' Same search as SK_MissingIntSno but over the whole table, with no date filter. A full
        ' range returns 0; otherwise the halving loop and the final scan pick the lowest number
        ' missing from both Tbl and XXX.
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        Dim NewSno As String
        Dim VNo As Long
        Dim VNo1 As Long
        Dim Rcount As Long
        Dim T_Flag As Long
        Dim Rcount1 As Long
        Dim Rno As Long
        Dim Rno1 As Long
        Dim Pno As Long
        Dim Prevno As Long
        Dim Fcount As Long
        Dim Rcount2 As Long
        Dim Rcount3 As Long
        Dim lencount As Long
        Dim likeno As Long
        Dim len3 As String
        Rs.Open("Select Min(val(" & Fd & ")) as sv,Max(val(" & Fd & ")) as sv1 From " & Tbl & "", P_Cnn, 3, -1)
        If Rs.Fields(0).Value <> "" Then
            VNo = Rs.Fields(0).Value
            VNo1 = Rs.Fields(1).Value
        Else
            Rs.Close()
            SK_MissingIntSnoWD = Rcount
            Exit Function
        End If
        Rs.Close()
        ' The span here is taken over every row of Tbl, so a table holding 3, 4, 5 and 7 has a
        ' span of 5 and a row count of 4, which starts the search.
        Rcount = VNo1 - VNo + 1

        Rs.Open("Select * From " & Tbl & " Where Val(" & Fd & ")" & " Between " & VNo & " And " & VNo1 & "", P_Cnn, 3, -1)
        Rcount1 = Rs.RecordCount
        Rs.Close()
        If Val(Rcount1) = Val(Rcount) Then
            SK_MissingIntSnoWD = Fcount
            Exit Function
        End If
        len3 = LTrim(RTrim(Tbl)) + "%"
        lencount = Len(Trim(Tbl))
        lencount = lencount + 1
        Do While Not Rcount < 5
            Rno = VNo
            likeno = Val(Rcount / 2)
            likeno = Val(likeno)
            likeno = Val(VNo) + Val(likeno)
            Rcount = Val(likeno) - Val(Rno) + 1

            Rs.Open("Select * From " & Tbl & " Where Val(" & Fd & ")" & " Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount1 = Rs.RecordCount
            Rs.Close()

            Rs.Open("Select * From XXX Where Sno Like '" & len3 & "' And Val(Mid(Sno," & lencount & ")) Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount2 = Rs.RecordCount
            Rs.Close()
            Rcount3 = Val(Rcount1) + Val(Rcount2)
            If Val(Rcount3) = Val(Rcount) Then
                VNo = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            Else
                VNo = Rno
                VNo1 = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            End If
        Loop
        Do While Not Val(VNo) > Val(VNo1)
            NewSno = Tbl & VNo
            Pno = 0
            Prevno = 0
            Rs.Open("Select * From " & Tbl & " Where Val(" & Fd & ")" & " = '" & VNo & "'", P_Cnn, 3, -1)
            Pno = Rs.RecordCount
            Rs.Close()
            Rs.Open("Select * From XXX Where Sno = '" & NewSno & "'", P_Cnn, 3, -1)
            Prevno = Rs.RecordCount
            Rs.Close()
            If Pno = 0 And Prevno = 0 Then
                SK_MissingIntSnoWD = VNo
                Exit Do
            End If
            VNo = VNo + 1
        Loop
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function SK_IntSnoExist(ByVal P_No As Integer, ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        ' Val(Fd) is compared with the number in quotes, leaving the type conversion to the
        ' database engine. The result is True when at least one row has that numeric value, and
        ' False when none does or the query fails.
        Rs.Open("Select *  from " & Tbl & " Where Val(" & Fd & ") = '" & P_No & "'", P_Cnn, 3, -1)
        Dim RCount As Long
        RCount = Rs.RecordCount
        If RCount > 0 Then
            SK_IntSnoExist = True
        Else
            SK_IntSnoExist = False
        End If
        Rs.Close()
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function SK_PrevMultiIntSno(ByVal KeyCode As System.Windows.Forms.KeyEventArgs, ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal Fd1 As String, ByVal Fd2 As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection, Optional ByVal P_Date As DateTime = #1/4/1890#, Optional ByVal DFd As String = "") As Long

        ' Handles navigation keys for an integer number box. Page Up (33) and Page Down (34) show
        ' the previous or next Fd1 value in Fd1 order, and Insert (45) fills the box with a newly
        ' reserved number from SK_NewMultiIntSNo. Other keys do nothing, and the function always
        ' returns 0.
        On Error Resume Next
        Dim Rs0 As New ADODB.Recordset
        Dim CurRow0 As String
        Select Case KeyCode.KeyCode
            Case 33
                Rs0 = New ADODB.Recordset
                Rs0.Open("Select * From " & Tbl & " Order By " & Fd1 & "", P_Cnn, 3, -1)
                CurRow0 = Replace(P_Nbox.Text, "'", "''")
                ' Find with skip 0 and direction 1 searches forward from the first row for the
                ' value matching the box text, and MovePrevious then steps back one row. At the
                ' first row this moves before the start, the field read fails under Resume Next,
                ' and the box keeps its text.
                Rs0.Find(Fd1 & " Like '" & CurRow0 & "'", 0, 1)
                Rs0.MovePrevious()
                P_Nbox.Text = Rs0.Fields(Fd1).Value
                Rs0.Close()


            Case 34
                Rs0 = New ADODB.Recordset
                Rs0.Open("Select * From " & Tbl & " Order By " & Fd1 & "", P_Cnn, 3, -1)
                CurRow0 = Replace(P_Nbox.Text, "'", "''")
                Rs0.Find(Fd1 & " Like '" & CurRow0 & "'", 0, 1)
                Rs0.MoveNext()
                P_Nbox.Text = Rs0.Fields(Fd1).Value
                Rs0.Close()
            Case 45
                ' A field named NO is wrapped in brackets before being passed on, so the generated
                ' SQL reads it as a column name.
                If UCase(Fd1) = "NO" Then
                    Fd1 = "[NO]"
                End If
                P_Nbox.Text = SK_NewMultiIntSNo(Fd1, Tbl, P_Cnn, P_Date, DFd)
        End Select
    End Function
    '-------------------------------------------------------------------------------
    Public Function SK_NewMultiSeriesNo(ByVal P_Prf As String, ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection, ByVal P_Date As String, ByVal DFd As String, Optional ByVal P_Startno As Long = 0) As Object
        ' Produces the next prefixed number, such as "A4" for prefix "A", and reserves it in XXX
        ' under Tbl followed by that text. Candidates are tried in this order: a gap found by
        ' SK_MissingStrSno or SK_MissingStrSnoWD, then P_Startno when no prefixed numbers exist
        ' yet, then the highest number after the prefix plus 1. Conflicts are retried from L0 or
        ' L1 as in SK_NewMultiIntSNo, and the prefixed string is returned.
        On Error Resume Next
        Dim CompName As String
        Dim Newno As Long
        Dim Rs As New ADODB.Recordset
        Dim Newno1 As String
        Dim T_Flag As Long
        Dim A_No As String
        Dim L_No As Long
        Dim DChkVar As String
        DChkVar = ""
        Dim Kg As Long
        Dim P_DFdDate As DateTime
        CompName = System.Windows.Forms.SystemInformation.ComputerName
        ' A_No is the LIKE pattern for values starting with the prefix, and L_No is where the
        ' digits begin. Prefix "INV" gives "INV%" and 4, so Mid("INV27", 4) is "27".
        A_No = LTrim(RTrim(P_Prf)) + "%"
        L_No = Len(Trim(P_Prf))
        L_No = L_No + 1
        If LTrim(RTrim(DFd)) <> "" Then
            If IsDate(P_Date) Then
                ' Only rows with this prefix are considered when picking the latest date.
                Rs.Open("Select Max(" & DFd & ") as Sdate From " & Tbl & " Where " & Fd & " Like '" & A_No & "'", P_Cnn, 3, -1)
                If Not IsDBNull(Rs.Fields("Sdate").Value) Then
                    P_DFdDate = Rs.Fields("Sdate").Value
                End If
                Rs.Close()
                If IsDate(P_DFdDate) Then
                    If CDate(P_DFdDate) > CDate(P_Date) Then
                        P_Date = P_DFdDate
                    End If
                End If

                If LTrim(RTrim(DChkVar)) = "" Then
                    DChkVar = SK_MissingStrSno(P_Date, DFd, P_Prf, Fd, Tbl, P_Cnn)
                End If
            End If
        Else
            If LTrim(RTrim(DChkVar)) = "" Then
                DChkVar = SK_MissingStrSnoWD(P_Prf, Fd, Tbl, P_Cnn)
            End If
        End If
        ' A gap result whose part after the prefix reads as 0, including an empty result, is
        ' discarded so that the max+1 path runs.
        If Val(Mid(DChkVar, Len(P_Prf) + 1)) = 0 Then
            DChkVar = ""
        End If
        ' P_Startno applies only while no value with this prefix has a number yet. A max of 0
        ' starts the series at P_Startno, so 100 gives "A100"; once numbers exist, the gap or
        ' max+1 path is used instead.
        If P_Startno > 0 Then
            Rs.Open("Select Max(Val(Mid(" & Fd & "," & L_No & "))) as sv From " & Tbl & " Where " & Fd & " Like '" & A_No & "'", P_Cnn, 3, -1)
            If Rs.Fields(0).Value <> "" Then
                Newno = Rs.Fields(0).Value
            Else
                Newno = 0
            End If
            Rs.Close()
            If Newno = 0 Then
                Newno = P_Startno
                DChkVar = P_Prf & Newno
            End If
        End If
        ' Max+1 fallback: stored A1, A2 and A3 give A4. Setting T_Flag to 1 makes any retry step
        ' upward.
        If LTrim(RTrim(DChkVar)) = "" Then
            Rs.Open("Select Max(Val(Mid(" & Fd & "," & L_No & "))) as sv From " & Tbl & " Where " & Fd & " Like '" & A_No & "'", P_Cnn, 3, -1)
            If Not IsDBNull(Rs.Fields(0).Value) Then
                Newno = Rs.Fields(0).Value
            Else
                Newno = 0
            End If


            Newno = Newno + 1
            Rs.Close()
            T_Flag = 1
            DChkVar = P_Prf & Newno
        End If
        ' The reservation key joins the table name, prefix and number, so "Sales" and "A4" give
        ' "SalesA4", while No stores just "A4".
        Newno1 = Tbl & DChkVar
        Rs.Open("Select * from XXX Where Sno = '" & Newno1 & "'", P_Cnn, 3, 2)
        Dim rcount As Long
        rcount = Rs.RecordCount
        If rcount = 0 Then
            Rs.AddNew()
            Rs.Fields("Sno").Value = Newno1
            Rs.Fields("No").Value = DChkVar
            Rs.Fields("Name").Value = Tbl
            Rs.Fields("CL").Value = CompName
            If SK_StrSnoExist(Newno1, "Sno", "XXX", P_Cnn) = False Then
                On Error GoTo L1
                Rs.Update()
                SK_NewMultiSeriesNo = DChkVar
                Rs.Close()
                Exit Function
            Else
                Rs.CancelUpdate()
                Rs.Close()
            End If
        Else
            Rs.Close()
        End If
' Retry point. The first retry after a gap or start-number attempt switches to max+1; later
' retries add 1 and skip numbers already reserved in XXX.
L0:
        If Val(T_Flag) = 0 Then
            Rs.Open("Select Max(Val(Mid(" & Fd & "," & L_No & "))) as sv From " & Tbl & " Where " & Fd & " Like '" & A_No & "'", P_Cnn, 3, -1)
            If Rs.Fields(0).Value <> "" Then
                Newno = Rs.Fields(0).Value
            Else
                Newno = 0
            End If
            Newno = Newno + 1
            Rs.Close()
            T_Flag = 1
        Else
            Kg = 5
            Newno = Newno + 1
            Do While Kg <> 0
                DChkVar = P_Prf & Newno
                Newno1 = Tbl & DChkVar
                If SK_StrSnoExist(Newno1, "Sno", "XXX", P_Cnn) = False Then
                    Kg = 0
                Else
                    Newno = Newno + 1
                End If
            Loop
        End If
        DChkVar = P_Prf & Newno
        Newno1 = Tbl & DChkVar

        Rs.Open("Select * from XXX Where Sno = '" & Newno1 & "'", P_Cnn, 3, 2)
        rcount = Rs.RecordCount
        If rcount = 0 Then
            Rs.AddNew()
            Rs.Fields("Sno").Value = Newno1
            Rs.Fields("No").Value = DChkVar
            Rs.Fields("Name").Value = Tbl
            Rs.Fields("CL").Value = CompName
            If SK_StrSnoExist(Newno1, "Sno", "XXX", P_Cnn) = False Then
                On Error GoTo L1
                Rs.Update()
                SK_NewMultiSeriesNo = DChkVar
                Rs.Close()
                Exit Function
            Else
                Rs.CancelUpdate()
                Rs.Close()
                GoTo L0
            End If
        Else
            Rs.Close()
            GoTo L0
        End If
L1:
        ' On this error code the pending row is cancelled and the next candidate is tried. In the
        ' step-up branch the current number is probed again before any increase. Other errors
        ' cancel the row and return Nothing.
        If Err.Number = -2147217887 Then
            Rs.CancelUpdate()
            Rs.Close()
            If Val(T_Flag) = 0 Then
                Rs.Open("Select Max(Val(Mid(" & Fd & "," & L_No & "))) as sv From " & Tbl & " Where " & Fd & " Like '" & A_No & "'", P_Cnn, 3, -1)
                If Rs.Fields(0).Value <> "" Then
                    Newno = Rs.Fields(0).Value
                Else
                    Newno = 0
                End If
                Newno = Newno + 1
                Rs.Close()
                T_Flag = 1
            Else

                Kg = 5
                Do While Kg <> 0
                    DChkVar = P_Prf & Newno
                    Newno1 = Tbl & DChkVar
                    If SK_StrSnoExist(Newno1, "Sno", "XXX", P_Cnn) = False Then
                        Kg = 0
                    Else
                        Newno = Newno + 1
                    End If
                Loop
            End If
            DChkVar = P_Prf & Newno
            Newno1 = Tbl & DChkVar

            Rs.Open("Select * from XXX Where Sno = '" & Newno1 & "'", P_Cnn, 3, 2)

            rcount = Rs.RecordCount
            If rcount = 0 Then

                Rs.AddNew()
                Rs.Fields("Sno").Value = Newno1
                Rs.Fields("No").Value = DChkVar
                Rs.Fields("Name").Value = Tbl
                Rs.Fields("CL").Value = CompName
                If SK_StrSnoExist(Newno1, "Sno", "XXX", P_Cnn) = False Then
                    On Error GoTo L1


                    Rs.Update()
                    SK_NewMultiSeriesNo = DChkVar
                    Rs.Close()
                    Exit Function
                Else
                    Rs.CancelUpdate()
                    Rs.Close()
                    GoTo L0
                End If
            Else
                Rs.Close()
                GoTo L0

            End If
        Else
            Rs.CancelUpdate()
            Rs.Close()
        End If
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_MissingStrSno(ByVal P_Date As String, ByVal DFd As String, ByVal P_Prf As String, ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As String
        ' Text-number version of the gap search. Among values of Fd that start with P_Prf on date
        ' P_Date, it finds the lowest number between the smallest and largest that is free in both
        ' Tbl and XXX. It returns that number with the prefix, such as "A13", or "" when there is
        ' none.
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        Dim A_No0, A_No1 As String
        Dim L_No0 As Long
        Dim A_No2, A_No3 As String
        Dim L_No2 As Long
        Dim VNo, VNo1 As Long
        Dim Rcount As Long
        Dim NewSno As String
        Dim NewSno1 As String
        Dim Rcount1 As Long
        Dim Rno, Rno1 As Long
        Dim Pno As Long
        Dim Prevno As Long
        Dim Fcount As Long
        Dim Rcount2 As Long
        Dim Rcount3 As Long
        Dim lencount As Long
        Dim likeno As Long
        Dim len3 As Long
        Dim CurrentLength1 As Long
        CurrentLength1 = 9
        A_No0 = LTrim(RTrim(P_Prf)) + "%"
        L_No0 = Len(Trim(P_Prf))
        L_No0 = L_No0 + 1
        A_No2 = LTrim(RTrim(Tbl)) + "%"
        L_No2 = Len(Trim(Tbl))
        ' L_No2 is where the digits start inside an XXX Sno: Len(Tbl) plus Len(P_Prf) plus 1. Tbl
        ' "Sales" with prefix "A" gives 7, so "SalesA12" is read as 12. The XXX pattern A_No2
        ' matches on the table name only.
        L_No2 = L_No0 + L_No2
        Rs.Open("Select Min(Val(Mid(" & Fd & "," & L_No0 & "))) as sv,Max(Val(Mid(" & Fd & "," & L_No0 & "))) as sv1 From " & Tbl & " Where Format(" & DFd & ",'dd/mm/yyyy') = '" & P_Date & "' And " & Fd & " Like '" & A_No0 & "'", P_Cnn, 3, -1)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            VNo = Rs.Fields(0).Value
            VNo1 = Rs.Fields(1).Value
        Else
            Rs.Close()
            SK_MissingStrSno = ""
            Exit Function
        End If
        Rs.Close()
        Rcount = VNo1 - VNo + 1

        ' Same full-range test as the integer version: if the rows in range equal the span, "" is
        ' returned.
        Rs.Open("Select * From " & Tbl & " Where Format(" & DFd & ",'dd/mm/yyyy') = '" & P_Date & "' And " & Fd & " Like '" & A_No0 & "' And Val(Mid(" & Fd & "," & L_No0 & ")) Between " & VNo & " And " & VNo1 & "", P_Cnn, 3, -1)
        Rcount1 = Rs.RecordCount
        Rs.Close()
        If Val(Rcount1) = Val(Rcount) Then
            SK_MissingStrSno = ""
            Exit Function
        End If
        ' Halving works as in SK_MissingIntSno. Numbers are read from the text after the prefix in
        ' Tbl, and from the text after the table name plus prefix in XXX.
        Do While Not Rcount < 5
            Rno = VNo
            likeno = Val(Rcount / 2)
            likeno = Val(likeno)
            likeno = Val(VNo) + Val(likeno)
            Rcount = Val(likeno) - Val(Rno) + 1

            Rs.Open("Select * From " & Tbl & " Where Format(" & DFd & ",'dd/mm/yyyy') = '" & P_Date & "' And " & Fd & " Like '" & A_No0 & "' And Val(Mid(" & Fd & "," & L_No0 & ")) Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount1 = Rs.RecordCount
            Rs.Close()

            Rs.Open("Select * From XXX Where Sno Like '" & A_No2 & "' And Val(Mid(Sno," & L_No2 & ")) Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount2 = Rs.RecordCount
            Rs.Close()
            Rcount3 = Val(Rcount1) + Val(Rcount2)
            If Val(Rcount3) = Val(Rcount) Then
                VNo = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            Else
                VNo = Rno
                VNo1 = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            End If
        Loop
        ' The final scan looks for the exact text of prefix plus number, so a stored "A013" does
        ' not count as using 13. This check is not limited to P_Date, and the result stays "" when
        ' every number is taken.
        Do While VNo <> VNo1 + 1
            A_No1 = P_Prf & VNo
            NewSno = Tbl & A_No1
            Pno = 0
            Prevno = 0
            Rs.Open("Select * From " & Tbl & " Where " & Fd & " = '" & A_No1 & "'", P_Cnn, 3, -1)
            Pno = Rs.RecordCount
            Rs.Close()
            Rs.Open("Select * From XXX Where Sno = '" & NewSno & "'", P_Cnn, 3, -1)
            Prevno = Rs.RecordCount
            Rs.Close()
            If Pno = 0 And Prevno = 0 Then
                SK_MissingStrSno = A_No1
                Exit Do
            End If
            VNo = VNo + 1
        Loop
    End Function
    Public Function SK_MissingStrSnoWD(ByVal P_Prf As String, ByVal Fd As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As String
        ' Same as SK_MissingStrSno without the date filter, covering all values of Fd that start
        ' with P_Prf.
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        Dim A_No0, A_No1 As String
        Dim L_No0 As Long
        Dim A_No2, A_No3 As String
        Dim L_No2 As Long
        Dim VNo, VNo1 As Long
        Dim Rcount As Long
        Dim NewSno As String
        Dim NewSno1 As String
        Dim Rcount1 As Long
        Dim Rno, Rno1 As Long
        Dim Pno As Long
        Dim Prevno As Long
        Dim Fcount As Long
        Dim Rcount2 As Long
        Dim Rcount3 As Long
        Dim lencount As Long
        Dim likeno As Long
        Dim len3 As Long
        Dim CurrentLength1 As Long
        CurrentLength1 = 9
        A_No0 = LTrim(RTrim(P_Prf)) + "%"
        L_No0 = Len(Trim(P_Prf))
        L_No0 = L_No0 + 1
        A_No2 = LTrim(RTrim(Tbl)) + "%"
        L_No2 = Len(Trim(Tbl))
        L_No2 = L_No0 + L_No2
        Rs.Open("Select Min(Val(Mid(" & Fd & "," & L_No0 & "))) as sv,Max(Val(Mid(" & Fd & "," & L_No0 & "))) as sv1 From " & Tbl & " Where " & Fd & " Like '" & A_No0 & "'", P_Cnn, 3, -1)
        If Rs.Fields(0).Value <> "" Then
            VNo = Rs.Fields(0).Value
            VNo1 = Rs.Fields(1).Value
        Else
            Rs.Close()
            SK_MissingStrSnoWD = ""
            Exit Function
        End If
        Rs.Close()
        Rcount = VNo1 - VNo + 1


        Rs.Open("Select * From " & Tbl & " Where " & Fd & " Like '" & A_No0 & "' And Val(Mid(" & Fd & "," & L_No0 & ")) Between " & VNo & " And " & VNo1 & "", P_Cnn, 3, -1)
        Rcount1 = Rs.RecordCount
        Rs.Close()
        If Val(Rcount1) = Val(Rcount) Then
            SK_MissingStrSnoWD = ""
            Exit Function
        End If
        Do While Not Rcount < 5
            Rno = VNo
            likeno = Val(Rcount / 2)
            likeno = Val(likeno)
            likeno = Val(VNo) + Val(likeno)
            Rcount = Val(likeno) - Val(Rno) + 1

            Rs.Open("Select * From " & Tbl & " Where " & Fd & " Like '" & A_No0 & "' And Val(Mid(" & Fd & "," & L_No0 & ")) Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount1 = Rs.RecordCount
            Rs.Close()

            Rs.Open("Select * From XXX Where Sno Like '" & A_No2 & "' And Val(Mid(Sno," & L_No2 & ")) Between " & Rno & " And " & likeno & "", P_Cnn, 3, -1)
            Rcount2 = Rs.RecordCount
            Rs.Close()
            Rcount3 = Val(Rcount1) + Val(Rcount2)
            If Val(Rcount3) = Val(Rcount) Then
                VNo = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            Else
                VNo = Rno
                VNo1 = likeno
                Rcount = Val(VNo1) - Val(VNo) + 1
            End If
        Loop
        Do While VNo <> VNo1 + 1
            A_No1 = P_Prf & VNo
            NewSno = Tbl & A_No1
            Pno = 0
            Prevno = 0
            Rs.Open("Select * From " & Tbl & " Where " & Fd & " = '" & A_No1 & "'", P_Cnn, 3, -1)
            Pno = Rs.RecordCount
            Rs.Close()
            Rs.Open("Select * From XXX Where Sno = '" & NewSno & "'", P_Cnn, 3, -1)
            Prevno = Rs.RecordCount
            Rs.Close()
            If Pno = 0 And Prevno = 0 Then
                SK_MissingStrSnoWD = A_No1
                Exit Do
            End If
            VNo = VNo + 1
        Loop
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function SK_PrevMultiStrSno(ByVal KeyCode As System.Windows.Forms.KeyEventArgs, ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal P_Prf As String, ByVal Fd1 As String, ByVal Fd2 As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection, Optional ByVal P_Date As String = "", Optional ByVal DFd As String = "", Optional ByVal P_Startno As Long = 0) As String

        ' Key handler for a prefixed number box. Page Up or Up (33, 38) shows the previous value
        ' with this prefix, Page Down or Down (34, 40) shows the next, and Insert (45) reserves a
        ' new one through SK_NewMultiSeriesNo. The result is always "".
        On Error Resume Next
        SK_PrevMultiStrSno = ""
        Dim Rs0 As New ADODB.Recordset
        Dim P_Len As Integer
        Dim P_Tx As String
        Dim P_Tx1 As String
        Select Case KeyCode.KeyCode
            Case 33, 38
                P_Len = Len(Trim(P_Prf))
                P_Tx = Replace(P_Prf, "'", "''") & "%"
                ' Ordering by length first and then by text puts "A9" before "A10", which gives
                ' numeric order within one prefix.
                Rs0.Open("Select * From " & Tbl & " Where " & Fd1 & " Like '" & P_Tx & "' Order By len(" & Fd1 & ")," & Fd1 & "", P_Cnn, 3, -1)
                P_Tx1 = Replace(P_Nbox.Text, "'", "''") & "%"
                ' The box text plus "%" finds the first value that starts with what is typed.
                ' After the step, the neighbour is shown only when it still starts with the
                ' prefix, so the box never jumps into another series.
                Rs0.Find(Fd1 & " Like '" & P_Tx1 & "'", 0, 1)
                Rs0.MovePrevious()
                If Left(UCase(Rs0.Fields(Fd1).Value), P_Len) = UCase(P_Prf) Then
                    P_Nbox.Text = Rs0.Fields(Fd1).Value
                End If
                Rs0.Close()


            Case 34, 40
                P_Tx = Replace(P_Prf, "'", "''") & "%"
                P_Len = Len(Trim(P_Prf))
                Dim CurRow1 As Integer
                CurRow1 = 1
                Rs0.Open("Select " & Fd1 & " From " & Tbl & " Where " & Fd1 & " Like '" & P_Tx & "'  Order By len(" & Fd1 & ")," & Fd1 & "", P_Cnn, 3, -1)
                P_Tx1 = Replace(P_Nbox.Text, "'", "''") & "%"
                Rs0.Find(Fd1 & " Like '" & P_Tx1 & "'", 0, 1)
                Rs0.MoveNext()
                If Left(UCase(Rs0.Fields(Fd1).Value), P_Len) = UCase(P_Prf) Then
                    P_Nbox.Text = Rs0.Fields(Fd1).Value
                End If
                Rs0.Close()

            Case 45
                P_Nbox.Text = SK_NewMultiSeriesNo(P_Prf, Fd1, Tbl, P_Cnn, P_Date, DFd, P_Startno)
        End Select
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_SavemultiIntSno(ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal Fd1 As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Boolean

        ' Reserves a number typed by hand. When the text is above 0, has no XXX row and is not
        ' already in Tbl, a row carrying this computer's name is added. Every path returns True
        ' except an Update failure, which goes to L0 and returns False; existing records and
        ' existing reservations both count as success.
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        Dim Rs0 As Integer
        Dim CompName As String
        CompName = System.Windows.Forms.SystemInformation.ComputerName
        Dim NewSno As String
        NewSno = Tbl & P_Nbox.Text
        If Val(P_Nbox.Text) > 0 Then
            Rs.Open("Select *  from XXX Where Sno = '" & Replace(NewSno, "'", "''") & "'", P_Cnn, 3, 2)
            Rs0 = Rs.RecordCount
            If Rs0 = 0 Then
                ' CInt requires the typed number to fit in an Integer.
                If SK_IntSnoExist(CInt(P_Nbox.Text), Fd1, Tbl, P_Cnn) = False Then
                    On Error GoTo L0
                    Rs.AddNew()
                    Rs.Fields("Sno").Value = NewSno
                    Rs.Fields("No").Value = P_Nbox.Text
                    Rs.Fields("Name").Value = Tbl
                    Rs.Fields("CL").Value = CompName
                    Rs.Update()
                    SK_SavemultiIntSno = True
                Else
                    SK_SavemultiIntSno = True
                End If
            Else
                SK_SavemultiIntSno = True
            End If
            Rs.Close()
        Else
            SK_SavemultiIntSno = True
        End If
        Exit Function
L0:
        Rs.CancelUpdate()
        Rs.Close()
        SK_SavemultiIntSno = False
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_SavemultiStrSno(ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal Fd1 As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Object

        ' Text version of SK_SavemultiIntSno. Any non-blank box text is reserved as Tbl plus the
        ' text, with the same True/False results, returned as Object.
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        Dim Rs0 As Integer
        Dim CompName As String
        CompName = System.Windows.Forms.SystemInformation.ComputerName
        Dim NewSno As String
        If LTrim(RTrim(P_Nbox.Text)) <> "" Then
            NewSno = Tbl & P_Nbox.Text
            Rs.Open("Select *  from XXX Where Sno = '" & Replace(NewSno, "'", "''") & "'", P_Cnn, 3, 2)
            Rs0 = Rs.RecordCount
            If Rs0 = 0 Then
                If SK_StrSnoExist(P_Nbox.Text, Fd1, Tbl, P_Cnn) = False Then
                    On Error GoTo L0
                    Rs.AddNew()
                    Rs.Fields("Sno").Value = NewSno
                    Rs.Fields("No").Value = P_Nbox.Text
                    Rs.Fields("Name").Value = Tbl
                    Rs.Fields("CL").Value = CompName
                    Rs.Update()
                    SK_SavemultiStrSno = True
                Else
                    SK_SavemultiStrSno = True
                End If
            Else
                SK_SavemultiStrSno = True
            End If
            Rs.Close()
        Else
            SK_SavemultiStrSno = True
        End If
        Exit Function
L0:
        Rs.CancelUpdate()
        Rs.Close()
        SK_SavemultiStrSno = False
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function SK_CheckMultiIntSno(ByVal Nbox As System.Windows.Forms.TextBox, ByVal P_Sbox As System.Windows.Forms.TextBox, ByVal Fd1 As String, ByVal Fd2 As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Integer

        ' Releases the number previously held in P_Sbox. Its XXX row is deleted only when the
        ' trimmed CL equals this computer's name, so another machine's reservation is left alone.
        ' P_Sbox then takes Nbox's text, so the next call releases the new number. Returns 0.
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        Dim Rs0 As Integer
        Dim CName As String
        Dim CompName As String
        Dim OldSno As String
        Dim P_Ssno As String
        P_Ssno = ""
        CompName = System.Windows.Forms.SystemInformation.ComputerName
        OldSno = Tbl & P_Sbox.Text
        Rs = New ADODB.Recordset
        ' Lock type 2 is needed because the row may be deleted through this recordset.
        Rs.Open("Select * from XXX Where Sno = '" & Replace(OldSno, "'", "''") & "'", P_Cnn, 3, 2)
        Rs0 = Rs.RecordCount
        If Rs0 > 0 Then
            If Rs.Fields("CL").Value <> "" Then
                P_Ssno = LTrim(RTrim(Rs.Fields("CL").Value))
            End If
            If LTrim(RTrim(P_Ssno)) = LTrim(RTrim(CompName)) Then
                Rs.Delete()
            End If
        End If
        P_Sbox.Text = Nbox.Text
        Rs.Close()
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_CheckMultiStrSno(ByVal Nbox As System.Windows.Forms.TextBox, ByVal P_Sbox As System.Windows.Forms.TextBox, ByVal Fd1 As String, ByVal Fd2 As String, ByVal Tbl As String, ByVal P_Cnn As ADODB.Connection) As Integer

        ' Same release step as SK_CheckMultiIntSno; the key is built from the box text in the same
        ' way for text numbers.
        On Error Resume Next

        Dim Rs As New ADODB.Recordset
        Dim Rs0 As Integer
        Dim CName As String
        Dim CompName As String
        Dim OldSno As String
        Dim P_Ssno As String
        P_Ssno = ""
        CompName = System.Windows.Forms.SystemInformation.ComputerName
        OldSno = Tbl & P_Sbox.Text
        Rs = New ADODB.Recordset
        Rs.Open("Select * from XXX Where Sno = '" & Replace(OldSno, "'", "''") & "'", P_Cnn, 3, 2)
        Rs0 = Rs.RecordCount
        If Rs0 > 0 Then
            If Rs.Fields("CL").Value <> "" Then
                P_Ssno = LTrim(RTrim(Rs.Fields("CL").Value))
            End If
            If LTrim(RTrim(P_Ssno)) = LTrim(RTrim(CompName)) Then
                Rs.Delete()
            End If
        End If
        P_Sbox.Text = Nbox.Text
        Rs.Close()
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function Sk_MultiIntNoCreatable(ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal P_Fd1 As String, ByVal P_Fd2 As String, ByVal P_Tbl As String, ByVal P_Cnn As ADODB.Connection, ByVal P_CL As String) As Boolean
        ' Tells whether the number in the box may be used on this computer. A value of 0 or less,
        ' a number already in the table, or a reservation made by this computer all give True.
        ' Only an XXX row held by another computer gives False: "Bill12" reserved with CL "PC2"
        ' and checked from "PC1" returns False.
        On Error Resume Next
        Dim P_Ret As Boolean
        Dim P_Rc As Long
        Dim P_CompName As String, P_Sno As String
        Dim P_Str As String
        P_Str = ""
        P_CompName = System.Windows.Forms.SystemInformation.ComputerName

        P_Ret = True
        If Val(P_Nbox.Text) > 0 Then
            Dim Rs As New ADODB.Recordset
            Rs.Open("Select * From  " & P_Tbl & " Where VAl(" & P_Fd1 & ") = '" & Replace(P_Nbox.Text, "'", "''") & "'", P_Cnn, 3, -1)
            P_Rc = Rs.RecordCount
            Rs.Close()
            If P_Rc = 0 Then
                P_Sno = P_Tbl & P_Nbox.Text
                Rs.Open("Select * From  XXX Where Sno = '" & Replace(P_Sno, "'", "''") & "'", P_Cnn, 3, -1)
                P_Rc = Rs.RecordCount
                If P_Rc > 0 Then
                    If Rs.Fields("CL").Value <> "" Then
                        P_Str = Rs.Fields("CL").Value
                    End If
                    If LTrim(RTrim(P_Str)) <> LTrim(RTrim(P_CompName)) Then
                        P_CL = P_Str
                        P_Ret = False
                    End If
                End If
                Rs.Close()
            End If
        Else
            P_Ret = True
        End If
        Sk_MultiIntNoCreatable = P_Ret
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function Sk_MultiStrNoCreatable(ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal P_Fd1 As String, ByVal P_Fd2 As String, ByVal P_Tbl As String, ByVal P_Cnn As ADODB.Connection, ByVal P_CL As String) As Boolean
        ' Text version of Sk_MultiIntNoCreatable. Blank text returns True, and the table is
        ' matched on exact text rather than on Val.
        On Error Resume Next
        Dim P_CompName As String
        P_CompName = System.Windows.Forms.SystemInformation.ComputerName
        Dim P_No As String
        Dim P_Rc As Long
        Dim P_Ret As Boolean
        Dim P_Str As String
        P_Str = ""
        P_Ret = True
        If LTrim(RTrim(P_Nbox.Text)) <> "" Then
            Dim Rs As New ADODB.Recordset
            Rs.Open("Select * From  " & P_Tbl & " Where " & P_Fd1 & " = '" & Replace(P_Nbox.Text, "'", "''") & "'", P_Cnn, 3, -1)
            P_Rc = Rs.RecordCount
            Rs.Close()
            If P_Rc = 0 Then
                P_No = P_Tbl & P_Nbox.Text
                Rs.Open("Select * From  XXX Where Sno = '" & Replace(P_No, "'", "''") & "'", P_Cnn, 3, -1)
                P_Rc = Rs.RecordCount
                If P_Rc > 0 Then
                    If Rs.Fields("CL").Value <> "" Then
                        P_Str = Rs.Fields("CL").Value
                    End If
                    If LTrim(RTrim(P_Str)) <> LTrim(RTrim(P_CompName)) Then
                        P_CL = P_Str
                        P_Ret = False
                    End If
                End If
                Rs.Close()
            End If
        Else
            P_Ret = True
        End If
        Sk_MultiStrNoCreatable = P_Ret
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function SK_SerialNoValidate(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs, ByVal P_Chk As System.Windows.Forms.CheckBox) As Integer
        On Error Resume Next
        Dim AllowChar As String
        ' Any letter, digit or listed punctuation ticks P_Chk. Space, Backspace and Enter are not
        ' in the list and leave the box unchanged, and the box is never cleared here.
        ' SK_UnloadForm later reads that box to decide whether to ask before closing.
        AllowChar = "ABCDEFGHIJKLMNOPQRSTUVWXYZ123456789,./?';:]}=+\|-_)(*&^%$#@!`~0"
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) > 0 Then
            P_Chk.Checked = True
        End If
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function Sk_RefreshXXX(ByVal P_Cnn As ADODB.Connection, Optional ByVal P_Type As Long = 0) As Integer
        ' Clears reservations. Type 0 deletes only rows whose trimmed CL equals this computer's
        ' name; any other type empties XXX. There is no error handler, so a failure reaches the
        ' caller.
        Dim P_CL As String
        Dim Rs As New ADODB.Recordset
        P_CL = System.Windows.Forms.SystemInformation.ComputerName
        If P_Type = 0 Then
            ' Recordset.Open runs the DELETE as a command, so no rows come back.
            Rs.Open("Delete * From XXX Where Ltrim(rtrim(CL)) = '" & Replace(P_CL, "'", "''") & "'", P_Cnn, 2, -1)
        Else
            Rs.Open("Delete * From XXX ", P_Cnn, 2, -1)
        End If
    End Function
    '-----------------------------------------------------------------------------------------
    Public Function SK_DplRecord(ByVal P_Intfield As String, ByVal P_RName As String, ByVal P_Tbl As String, ByVal P_Intvalue As String, ByVal P_Rvalue As String, ByVal P_Cnn1 As ADODB.Connection) As Boolean
        ' Duplicate-name check. Returns True when a row whose trimmed P_RName equals the trimmed
        ' value has a code different from P_Intvalue. For example, editing code 5 as "Tea" while
        ' code 7 is already "Tea" gives True, but the record matching itself gives False. Only the
        ' first matching row is compared. Errors show the message and return False.
        On Error GoTo L0

        SK_DplRecord = False
        Dim Rs As New ADODB.Recordset
        Rs.Open("Select " & P_Intfield & " from " & P_Tbl & " Where Ltrim(Rtrim(" & P_RName & ")) = '" & Replace(LTrim(RTrim(P_Rvalue)), "'", "''") & "'", P_Cnn1, 3, -1)
        Dim Rcount, Rsvalue As Long
        Rcount = Rs.RecordCount
        If Rcount > 0 Then
            Rsvalue = Rs.Fields(0).Value
            If Val(Rsvalue) <> Val(P_Intvalue) Then
                SK_DplRecord = True
            End If
        End If
        Rs.Close()
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information)

    End Function

    '------------------------------------------------------------------------------------------------
    Public Function SK_Strvalidate(ByVal P_Tbox As System.Windows.Forms.TextBox, ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal P_Intfield As String, ByVal P_Strfield As String, ByVal P_Tbl As String, ByVal ConS As ADODB.Connection, Optional ByVal P_OField As String = "") As Boolean
        ' Turns what was typed into a name/code pair. Numeric text is first looked up as a code,
        ' then the text is tried as an exact name, then as a value of P_OField when that is given.
        ' The first hit writes the name into P_Tbox and the code into P_Nbox and returns True.
        ' Blank text returns True untouched; no match returns False and leaves both boxes as they
        ' were.
        On Error Resume Next
        If LTrim(RTrim(P_Tbox.Text)) <> "" Then
            Dim rs As New ADODB.Recordset
            SK_Strvalidate = False
            Dim rcount As Long

            ' Typing "12" finds the row with code 12 and replaces the text with that row's name.
            ' Numeric text that is not a code still goes on to the name lookup.
            If IsNumeric(P_Tbox.Text) Then
                rs.Open("Select " & P_Strfield & " , " & P_Intfield & " From " & P_Tbl & " Where val(" & P_Intfield & ") = '" & Replace(P_Tbox.Text, "'", "''") & "'", ConS, 3, -1)
                rcount = rs.RecordCount
                If rcount > 0 Then
                    P_Tbox.Text = rs.Fields(0).Value
                    P_Nbox.Text = rs.Fields(1).Value
                    SK_Strvalidate = True
                    Exit Function
                Else
                    rs.Close()
                End If
            End If
            rcount = 0
            rs.Open("Select " & P_Strfield & " , " & P_Intfield & " From " & P_Tbl & " Where " & P_Strfield & " = '" & Replace(P_Tbox.Text, "'", "''") & "'", ConS, 3, -1)
            rcount = rs.RecordCount
            If rcount > 0 Then
                P_Tbox.Text = rs.Fields(0).Value
                P_Nbox.Text = rs.Fields(1).Value
                SK_Strvalidate = True
            Else
                rs.Close()
                rcount = 0
                If LTrim(RTrim(P_OField)) <> "" Then
                    rs.Open("Select " & P_Strfield & " , " & P_Intfield & " From " & P_Tbl & " Where " & P_OField & " = '" & Replace(P_Tbox.Text, "'", "''") & "'", ConS, 3, -1)
                    rcount = rs.RecordCount
                    If rcount > 0 Then
                        P_Tbox.Text = rs.Fields(0).Value
                        P_Nbox.Text = rs.Fields(1).Value
                        SK_Strvalidate = True
                    Else
                        rs.Close()

                    End If
                End If
            End If
        Else
            SK_Strvalidate = True
        End If

    End Function

    '------------------------------------------------------------------------------------------------
    Public Function JK_GetGuestName(ByVal P_Tbox As System.Windows.Forms.TextBox, ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal P_Intfield As String, ByVal P_Strfield As String, ByVal P_Tbl As String, ByVal ConS As ADODB.Connection, ByVal P_OField As String, ByVal P_Ovalue As String) As Boolean
        ' Same lookup as SK_Strvalidate, except that both the code search and the name search also
        ' require P_OField to equal P_Ovalue, and there is no third lookup.
        On Error Resume Next
        If LTrim(RTrim(P_Tbox.Text)) <> "" Then
            Dim rs As New ADODB.Recordset
            JK_GetGuestName = False
            Dim rcount As Long

            If IsNumeric(P_Tbox.Text) Then
                rs.Open("Select " & P_Strfield & " , " & P_Intfield & " From " & P_Tbl & " Where val(" & P_Intfield & ") = '" & Replace(P_Tbox.Text, "'", "''") & "' And " & P_OField & " = '" & Replace(P_Ovalue, "'", "''") & "'", ConS, 3, -1)
                rcount = rs.RecordCount
                If rcount > 0 Then
                    P_Tbox.Text = rs.Fields(0).Value
                    P_Nbox.Text = rs.Fields(1).Value
                    JK_GetGuestName = True
                    Exit Function
                Else
                    rs.Close()
                End If
            End If
            rcount = 0
            rs.Open("Select " & P_Strfield & " , " & P_Intfield & " From " & P_Tbl & " Where " & P_Strfield & " = '" & Replace(P_Tbox.Text, "'", "''") & "' And " & P_OField & " = '" & Replace(P_Ovalue, "'", "''") & "'", ConS, 3, -1)
            rcount = rs.RecordCount
            If rcount > 0 Then
                P_Tbox.Text = rs.Fields(0).Value
                P_Nbox.Text = rs.Fields(1).Value
                JK_GetGuestName = True
            Else
                rs.Close()
                rcount = 0

            End If
        Else
            JK_GetGuestName = True
        End If

    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_CodeStr(ByVal P_Strfield As String, ByVal P_Intfield As String, ByVal P_Intvalue As String, ByVal P_Tblname As String, ByVal P_Cnn As ADODB.Connection) As String
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        ' Returns the P_Strfield value of the first row whose numeric P_Intfield equals
        ' P_Intvalue, or "" when none matches. A failed query also gives "", because Rcount stays
        ' 0.
        Rs.Open("Select " & P_Strfield & " , " & P_Intfield & " from " & P_Tblname & " Where Val( " & P_Intfield & " ) = '" & Replace(P_Intvalue, "'", "''") & "' ", P_Cnn, 3, -1)
        Dim Rcount As Long
        Rcount = Rs.RecordCount
        If Rcount > 0 Then
            SK_CodeStr = Rs.Fields(0).Value
        Else
            SK_CodeStr = ""
        End If
        Rs.Close()
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function SK_SNamevalidate(ByVal P_Nbox As System.Windows.Forms.TextBox, ByVal P_Strfield As String, ByVal P_Tbl As String, ByVal ConS As ADODB.Connection) As Boolean
        On Error Resume Next

        ' True when the box is blank or some row holds exactly this text in P_Strfield; False only
        ' when a non-blank name is not found.
        If LTrim(RTrim(P_Nbox.Text)) <> "" Then
            Dim rs As New ADODB.Recordset
            SK_SNamevalidate = False
            Dim rcount As Integer
            rs.Open("Select * From " & P_Tbl & " Where " & P_Strfield & " = '" & Replace(P_Nbox.Text, "'", "''") & "'", ConS, 3, -1)
            rcount = rs.RecordCount
            If rcount > 0 Then
                SK_SNamevalidate = True
            End If
            rs.Close()
        Else
            SK_SNamevalidate = True
        End If


    End Function
    '------------------------------------------------------------------------------------------------
    Public Function KeyValidateSpecialChar(ByVal Intkeyvalue As Integer) As Integer
        On Error Resume Next
        Dim AllowChar As String
        AllowChar = "'"
        ' Integer overload: returns 0 for the apostrophe's character code and the code unchanged
        ' otherwise, leaving the caller to apply the result.
        If InStr(AllowChar, Chr(Intkeyvalue), CompareMethod.Text) > 0 Then
            Intkeyvalue = 0
        End If
        KeyValidateSpecialChar = Intkeyvalue
        Exit Function

    End Function

    '------------------------------------------------------------------------------------------------
    Public Function Sk_SpcCharVerification(ByVal P_Fld As String, ByVal P_FindChar As String, ByVal P_Cnn As ADODB.Connection, Optional ByVal P_Tbl As String = "", Optional ByVal P_RplChar As String = "", Optional ByVal P_Type As Long = 0) As Integer

        ' Replaces every P_FindChar in field P_Fld with P_RplChar and trims the result, so
        ' "Room's" with "'" and "" becomes "Rooms". P_Type 0 works on P_Tbl only. A positive
        ' P_Type reopens the same database through DAO and treats every table that has a field
        ' named P_Fld, ignoring case.
        On Error Resume Next
        If P_RplChar = "" Then
            P_RplChar = ""
        End If
        Dim Rs As New ADODB.Recordset
        Dim P_Str As String
        Dim P_Str1 As String
        If P_Type > 0 Then
            Dim db As New Microsoft.Office.Interop.Access.Dao.DBEngine
            Dim db1 As Microsoft.Office.Interop.Access.Dao.Database
            Dim P_GDBFile As String
            Dim P_GDBPwd As String
            ' The database path and password are read from two of the ADO connection's properties
            ' by position and passed to DAO's OpenDatabase.
            P_GDBFile = P_Cnn.Properties(7).Value
            P_GDBPwd = P_Cnn.Properties(53).Value
            db1 = db.Workspaces(0).OpenDatabase(P_GDBFile, False, False, ";pwd=" & P_GDBPwd & "")
            Dim i As Integer
            Dim P_cnt As Integer
            Dim P_cnt1 As Long
            P_cnt1 = 0
            Dim P_fldname As String
            Dim P_Tblname As String
            For i = 0 To db1.TableDefs.Count - 1
                P_cnt1 = 0
                For P_cnt = 0 To db1.TableDefs.Item(i).Fields.Count - 1
                    P_fldname = db1.TableDefs.Item(i).Fields.Item(P_cnt).Name
                    If UCase(P_fldname) = UCase(P_Fld) Then
                        P_cnt1 = 5
                        Exit For
                    End If
                Next
                If P_cnt1 > 0 Then
                    P_Tblname = db1.TableDefs.Item(i).Name
                    ' Cursor type 2 with lock type 2 gives an updatable recordset, so each row is
                    ' changed as it is visited.
                    Rs.Open("Select * From " & P_Tblname & "", P_Cnn, 2, 2)
                    Do Until Rs.EOF = True
                        ' Appending "" turns a Null field into an empty string, so InStr can test
                        ' it.
                        P_Str = Rs.Fields(P_Fld).Value & ""
                        If InStr(P_Str, P_FindChar) > 0 Then
                            P_Str1 = Replace(P_Str, P_FindChar, P_RplChar)
                            Rs.Fields(P_Fld).Value = LTrim(RTrim(P_Str1))
                            Rs.UpdateBatch()
                            Rs.UpdateBatch()
                        End If
                        Rs.MoveNext()
                    Loop
                    Rs.Close()
                End If
            Next
            db1.Close()


        Else
            ' With P_Type 0, P_Tbl names the only table processed.
            Rs.Open("Select * From " & P_Tbl & "", P_Cnn, 2, 2)

            Do Until Rs.EOF = True
                P_Str = Rs.Fields(P_Fld).Value & ""
                If InStr(P_Str, P_FindChar) > 0 Then
                    P_Str1 = Replace(P_Str, P_FindChar, P_RplChar)
                    Rs.Fields(P_Fld).Value = LTrim(RTrim(P_Str1))
                    Rs.UpdateBatch()
                    Rs.UpdateBatch()
                End If
                Rs.MoveNext()
            Loop
            Rs.Close()
        End If

    End Function

    '------------------------------------------------------------------------------------------------
    Public Function Sk_ResetMultiLineText(ByVal P_Nbox As System.Windows.Forms.TextBox) As Integer
        On Error Resume Next

        Dim AllowChar0 As String
        Dim P_Str As String
        Dim P_Len As Long
        Dim P_Str1 As String
        Dim Ctr As Long
        ' Removes trailing characters that are not in the allowed list, such as line breaks and
        ' tabs after the last word. The loop walks back from the end, cutting one character each
        ' time, and stops at the first allowed one: "Note" followed by two CR/LF pairs becomes
        ' "Note". Case is ignored, so lower-case letters count as allowed.
        If LTrim(RTrim(P_Nbox.Text)) <> "" Then
            AllowChar0 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ123456789,./?';:]}=+\|-_)(*&^%$#@!`~0"
            P_Str = LTrim(RTrim(P_Nbox.Text))
            P_Len = Len(P_Str)
            P_Str1 = P_Str
            For Ctr = P_Len To 1 Step -1
                If InStr(AllowChar0, Mid(P_Str, Ctr, 1), CompareMethod.Text) = 0 Then
                    P_Str1 = Microsoft.VisualBasic.Left(P_Str, Ctr - 1)
                Else
                    Exit For
                End If
            Next
            P_Nbox.Text = P_Str1
        End If

    End Function

    Public Function RejectValidate(ByVal K As System.Windows.Forms.KeyPressEventArgs, ByVal P_Chk As System.Windows.Forms.CheckBox) As Integer
        On Error Resume Next
        Dim AllowChar As String
        AllowChar = "ABCDEFGHIJKLMNOPQRSTUVWXYZ123456789,./?';:]}=+\|-_)(*&^%$#@!`~0"
        ' Same as SK_SerialNoValidate. The key is upper-cased first, which makes no difference
        ' under the text comparison.
        If InStr(AllowChar, UCase(K.KeyChar), CompareMethod.Text) > 0 Then
            P_Chk.Checked = True
        End If
    End Function
    '------------------------------------------------------------------------------------------------

    Public Function SK_UnloadForm(ByRef P_Chk As System.Windows.Forms.CheckBox, Optional ByVal MSG As String = "Reject ???") As Boolean
        On Error Resume Next
        ' A ticked box shows MSG followed by "Are You Sure ?" and returns True only on Yes. An
        ' unticked box returns True without asking.
        If P_Chk.CheckState = CheckState.Checked Then
            Dim Msg1
            Msg1 = MsgBox(MSG + vbCr + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If Msg1 = MsgBoxResult.Yes Then
                SK_UnloadForm = True
            Else
                SK_UnloadForm = False
            End If
        Else
            SK_UnloadForm = True
        End If
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function SK_AddCombo(ByVal P_Ncombo As System.Windows.Forms.ComboBox, ByVal P_Strfield As String, ByVal P_Intfield As String, ByVal P_Tblname As String)
        On Error Resume Next
        Dim Rs As New ADODB.Recordset
        ' Uses G_Con rather than a connection parameter. The list is cleared and refilled with the
        ' first selected column, P_Strfield, in the order the query returns; P_Intfield is
        ' selected but not shown. If the query fails, the list is left empty.
        Rs.Open("Select " & P_Strfield & " , " & P_Intfield & " from " & P_Tblname & " ", G_Con, 3, -1)
        Dim Rcount As Object
        Rcount = Rs.RecordCount
        P_Ncombo.Items.Clear()
        Dim z As Object
        z = 0
        If Rcount > 0 Then
            Do While Rs.EOF = False
                P_Ncombo.Items.Add(Rs.Fields(0).Value)
                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
    End Function
    '------------------------------------------------------------------------------------------------
    '-----Enter Key and Up Key----------------------------------
    Public Function KeyF(ByVal K As System.Windows.Forms.KeyPressEventArgs) As Integer
        On Error Resume Next
        ' Enter (13) sends a Tab keystroke, which moves focus to the next control in tab order.
        ' The Enter character itself is not cancelled here.
        If Asc(K.KeyChar) = 13 Then
            System.Windows.Forms.SendKeys.Send("	")
        End If
    End Function

    Public Function Keyb(ByVal K As System.Windows.Forms.KeyEventArgs) As Integer
        On Error Resume Next
        ' Up arrow (38) sends Shift+Tab ("+" means Shift in SendKeys), which moves focus to the
        ' previous control.
        If K.KeyCode = 38 Then
            System.Windows.Forms.SendKeys.Send("+	")
        End If
    End Function

    '---------------------------------------------------------------------
    Public Function Sk_Fulldate(ByVal P_Dbox As System.Windows.Forms.MaskedTextBox) As Integer
        On Error Resume Next
        ' Fills in the missing parts of a dd/MM/yyyy masked date from today's date. An empty box
        ' is left alone.
        If Sk_IsNullMskDate(P_Dbox) = False Then
            Dim P_Dd As Long
            Dim P_Mm As Long
            Dim P_Yy As Long
            Dim P_Date As Date
            Dim p_Curdate As Date
            ' An empty part fails conversion to Long, Resume Next leaves it at 0, and it is then
            ' taken from today. So "05" with a blank month and year becomes the 5th of the current
            ' month and year.
            P_Dd = LTrim(RTrim(Microsoft.VisualBasic.Mid(P_Dbox.Text, 1, 2)))
            P_Mm = LTrim(RTrim(Microsoft.VisualBasic.Mid(P_Dbox.Text, 4, 2)))
            P_Yy = LTrim(RTrim(Microsoft.VisualBasic.Mid(P_Dbox.Text, 7, 4)))
            ' The Mid positions below assume that today's date reads back in dd/MM/yyyy layout
            ' under the current culture.
            p_Curdate = Format(Date.Now, "dd/MM/yyyy")
            If Val(P_Dd) = 0 Then
                P_Dd = Microsoft.VisualBasic.Mid(p_Curdate, 1, 2)
            End If
            If Val(P_Mm) = 0 Then
                P_Mm = Microsoft.VisualBasic.Mid(p_Curdate, 4, 2)
            End If
            If Val(P_Yy) = 0 Then
                P_Yy = Microsoft.VisualBasic.Mid(p_Curdate, 7, 4)
            End If
            ' DateSerial rolls over out-of-range parts, so day 31 in a 30-day month becomes the
            ' first of the next month.
            P_Date = DateSerial(P_Yy, P_Mm, P_Dd)
            P_Dbox.Text = Format(P_Date, "dd/MM/yyyy")
        End If
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function RCutting(ByVal P_Tx As String) As String
        On Error Resume Next
        RCutting = ""
        Dim strText, mtStr As String
        Dim ctr As Integer
        Dim Max As Integer
        Dim Max1 As Integer
        strText = P_Tx
        Max = Len(strText)
        ' Scans from the end for the last space and returns what follows it: "Room 101 A" gives
        ' "A". With no space, the result stays "".
        For ctr = Max To 1 Step -1
            mtStr = Mid(strText, ctr, 1)
            If mtStr = " " Then
                RCutting = Microsoft.VisualBasic.Right(strText, Max - ctr)
                Exit For
            End If
        Next
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function LCutting(ByVal P_Tx As String) As String
        On Error Resume Next
        LCutting = ""
        Dim strText, mtStr As String
        Dim ctr, Max, Max1 As Integer
        strText = P_Tx
        Max = Len(strText)
        ' Returns the text before the last space: "Room 101 A" gives "Room 101". With no space,
        ' the result is "".
        For ctr = Max To 1 Step -1
            mtStr = Mid(strText, ctr, 1)
            If mtStr = " " Then
                LCutting = Microsoft.VisualBasic.Left(strText, ctr - 1)
                Exit For
            End If
        Next
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function Sk_IsNullMskDate(ByVal P_Msk As System.Windows.Forms.MaskedTextBox, Optional ByVal P_Type As Long = 0) As Boolean
        On Error Resume Next
        Sk_IsNullMskDate = False
        ' Setting Mask puts TextMaskFormat back to its default on Mono; the box's own format is kept.
        Dim P_Fmt As System.Windows.Forms.MaskFormat = P_Msk.TextMaskFormat
        ' Tells whether the box holds only the empty mask. It saves the text, clears and
        ' re-applies a fixed mask ("##:## >??" for type 1, "##/##/####" otherwise), and reads the
        ' blank text that mask produces. It then puts the saved text back and returns True when
        ' the two match. The box keeps the fixed mask afterwards.
        If P_Type = 1 Then
            Dim P_Var As Object
            Dim P_Var1 As Object
            P_Var = P_Msk.Text
            P_Msk.Mask = ""
            P_Msk.Text = ""
            P_Msk.Mask = "##:## >??"
            P_Msk.TextMaskFormat = P_Fmt
            P_Var1 = P_Msk.Text
            P_Msk.Text = P_Var
            If P_Var = P_Var1 Then
                Sk_IsNullMskDate = True
            End If
        Else
            Dim P_Var As Object
            Dim P_Var1 As Object
            P_Var = P_Msk.Text
            P_Msk.Mask = ""
            P_Msk.Text = ""
            P_Msk.Mask = "##/##/####"
            P_Msk.TextMaskFormat = P_Fmt
            P_Var1 = P_Msk.Text
            P_Msk.Text = P_Var
            If P_Var = P_Var1 Then
                Sk_IsNullMskDate = True
            End If
        End If

    End Function

    '------------------------------------------------------------------------------------------------
    Public Function Sk_MskDateValidate(ByVal P_Msk As System.Windows.Forms.MaskedTextBox, Optional ByVal P_Type As Long = 0) As Boolean

        On Error Resume Next
        Sk_MskDateValidate = True
        ' A blank box counts as valid. Otherwise the text must parse as a date, or a message
        ' appears and False is returned. With type 1 the date must also lie between YearFrom and
        ' Yearto of the first Company row, both ends included.
        If Sk_IsNullMskDate(P_Msk) = False Then
            Dim Rs As New ADODB.Recordset
            Dim P_Rcount As Integer
            Dim P_Date1 As Date
            Dim P_Date2 As Date
            If Not IsDate(P_Msk.Text) Then
                MsgBox("Not A Valid Date ???", MsgBoxStyle.Information)
                Sk_MskDateValidate = False
                Exit Function
            Else
                If P_Type = 1 Then
                    Rs.Open("Select * From Company", G_Con, 3, -1)
                    P_Rcount = Rs.RecordCount
                    If P_Rcount > 0 Then
                        P_Date1 = Format(Rs.Fields("YearFrom").Value, "dd/MM/yyyy")
                        P_Date2 = Format(Rs.Fields("Yearto").Value, "dd/MM/yyyy")
                        If CDate(P_Msk.Text) < P_Date1 Or CDate(P_Msk.Text) > P_Date2 Then
                            MsgBox("                  PLEASE !!!" & Chr(13) & "Date In Range of Financial Year.", MsgBoxStyle.OkOnly)
                            Sk_MskDateValidate = False
                        End If
                    End If
                    Rs.Close()
                End If
            End If

        End If

    End Function
    '------------------------------------------------------------------------------------------------
    Public Function Sk_MskDateValidate_2(ByVal P_Msk As System.Windows.Forms.MaskedTextBox, Optional ByVal P_Type As Long = 0) As Boolean

        On Error Resume Next
        Sk_MskDateValidate_2 = True
        ' Same as Sk_MskDateValidate, but the financial-year range check is always applied.
        If Sk_IsNullMskDate(P_Msk) = False Then
            Dim Rs As New ADODB.Recordset
            Dim P_Rcount As Integer
            Dim P_Date1 As Date
            Dim P_Date2 As Date
            If Not IsDate(P_Msk.Text) Then
                MsgBox("Not A Valid Date ???", MsgBoxStyle.Information)
                Sk_MskDateValidate_2 = False
                Exit Function
            Else

                Rs.Open("Select * From Company", G_Con, 3, -1)
                P_Rcount = Rs.RecordCount
                If P_Rcount > 0 Then
                    P_Date1 = Format(Rs.Fields("YearFrom").Value, "dd/MM/yyyy")
                    P_Date2 = Format(Rs.Fields("Yearto").Value, "dd/MM/yyyy")
                    If CDate(P_Msk.Text) < P_Date1 Or CDate(P_Msk.Text) > P_Date2 Then
                        MsgBox("                  PLEASE !!!" & Chr(13) & "Date In Range of Financial Year.", MsgBoxStyle.OkOnly)
                        Sk_MskDateValidate_2 = False
                    End If
                End If
                Rs.Close()

            End If

        End If

    End Function

    '------------------------------------------------------------------------------------------------
    Public Function Sk_MskTimeValidate(ByVal P_Msk As System.Windows.Forms.MaskedTextBox) As Boolean
        On Error Resume Next
        Sk_MskTimeValidate = True
        ' Passing 1 makes the blank test use the time mask. A non-blank value must parse as a
        ' date/time, otherwise a message is shown and False is returned.
        If Sk_IsNullMskDate(P_Msk, 1) = False Then
            If Not IsDate(P_Msk.Text) Then
                MsgBox("Not A Valid Time ???", MsgBoxStyle.Information)
                Sk_MskTimeValidate = False
                Exit Function
            End If
        End If
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function Sk_TextSelect(ByVal P_Frm As System.Windows.Forms.Form, ByVal P_Ctrl As System.Windows.Forms.Control, ByVal P_Tooltip As System.Windows.Forms.ToolTip) As Long
        On Error Resume Next
        Dim P_antr As Object
        Dim P_intr As Object
        ' Selects all the text when the control is a TextBox or MaskedTextBox, so the next
        ' keystroke replaces the old value.
        If TypeOf (P_Ctrl) Is System.Windows.Forms.TextBox Then
            Dim P_txt As System.Windows.Forms.TextBox
            P_txt = P_Ctrl
            P_txt.SelectAll()
        Else
            If TypeOf (P_Ctrl) Is System.Windows.Forms.MaskedTextBox Then
                Dim P_txt As System.Windows.Forms.MaskedTextBox
                P_txt = P_Ctrl
                P_txt.SelectAll()
            End If
        End If
        If TypeOf (P_antr) Is System.Windows.Forms.Button Then
            Exit Function
        Else
            P_antr.BackColor = P_intr
        End If
        P_antr = P_Ctrl
        If TypeOf (P_antr) Is System.Windows.Forms.Button Then
            Exit Function
        End If


    End Function
    '-User log-------------------------------------------------------------------------------------------
    Public Function WriteUserlogG_14012021(ByVal StrRectype, ByVal StrRecno)
        On Error Resume Next
        Dim Rsusl As New ADODB.Recordset
        ' Appends one Userlog row holding the operator, today's date and time as formatted text,
        ' the record type and the record number. Lock type 2 allows AddNew. The result is never
        ' set.
        Rsusl.Open("Select Username , Udate , Utime , Rtype , Recno From Userlog", G_Con, 3, 2)
        Rsusl.AddNew()
        Rsusl.Fields(0).Value = LoginOperator
        Rsusl.Fields(1).Value = Format(Now, "dd/MM/yyyy")
        Rsusl.Fields(2).Value = Format(Now, "hh:mm:ss tt")
        Rsusl.Fields(3).Value = StrRectype
        Rsusl.Fields(4).Value = StrRecno
        Rsusl.Update()
        Rsusl.Close()
    End Function
    Public Function WriteUserlog(ByVal StrRectype As Object, ByVal StrRecno As Object, Optional ByVal InvType As String = "", Optional ByVal gross As Object = "", Optional ByVal ProdWiseTax As Object = "", Optional ByVal ProdWiseDiscount As Object = "", Optional ByVal Freight As Object = "", Optional ByVal HSNCode As Object = "", Optional ByVal ProductsUserLog As List(Of common.UserLogModel) = Nothing, Optional ByVal EntryMode As Integer = 1, Optional ByVal RemarksStyle As Integer = 0)
        On Error GoTo L0
        ' Writes one USERLOG row, plus optional product rows, through OleDb. A counter stored in
        ' invmaxno under IType 'USERLOG' is read and stored back as max+1, or inserted as '1' when
        ' absent. That max+1 becomes this entry's UserLogNumber, which links it to its
        ' UserLogProduct rows. Returns the number of USERLOG rows inserted.
        Dim conn As OleDbConnection = New OleDbConnection()
        Dim ComputerName As String = My.Computer.Name
        Dim missingMaxNumber As Long

        Dim ConnectionString As String = common.ResolveUserLogConnectionString()
        Dim q As String
        conn.ConnectionString = ConnectionString
        conn.Open()
        q = "select max(val(sno)) as tot from invmaxno where IType='USERLOG'"
        Dim Maxnumber As Long = 0
        Using cmd As New OleDbCommand()
            cmd.Connection = conn
            cmd.CommandText = q
            cmd.CommandType = CommandType.Text
            ' With no counter row, MAX is Null, ToString gives "" and Val gives 0, which selects
            ' the insert branch. A stored "41" is updated to "42", and the entry is numbered 42.
            Maxnumber = Val(cmd.ExecuteScalar().ToString)
        End Using
        If Maxnumber = 0 Then
            q = "insert into invmaxno(itype,sno)values('USERLOG','1')"
        Else
            q = "update invmaxno set sno='" + (Maxnumber + 1).ToString + "' where itype='USERLOG'"
        End If
        Using cmd As New OleDbCommand()
            cmd.Connection = conn
            cmd.CommandText = q
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()
        End Using
        Maxnumber = Maxnumber + 1

        Dim sql As String
        Dim RowsAffected As Integer = 0
        Dim Cname As String
        Cname = ""
        ' The optional values are joined with colons: InvType "S", gross 100 and the rest left as
        ' "" give "S:100::::".
        Cname = InvType.ToString() + ":" + gross.ToString().Trim() + ":" + ProdWiseTax.ToString().Trim() + ":" + ProdWiseDiscount.ToString().Trim() + ":" + Freight.ToString().Trim() + ":" + HSNCode.ToString().Trim()
        ' Column order matters here: the Cname column receives the computer name, and the
        ' ValueText column receives the joined Cname text. Dates go in as #MM/dd/yyyy# literals,
        ' and user text has its apostrophes doubled.
        sql = "INSERT INTO USERLOG(Username , Udate , Utime , Rtype , Recno, Cname,ValueText, UserLogNumber,EntryMode,RemarksStyle)" &
            "VALUES('" & Replace(LoginOperator, "'", "''") & "',#" & Format(System.DateTime.Now, "MM/dd/yyyy") & "#,#" & Format(System.DateTime.Now, "hh:mm:ss tt") & "#,'" & Replace(StrRectype, "'", "''") & "','" & Replace(StrRecno, "'", "''") & "','" & Replace(ComputerName, "'", "''") + "','" + Replace(Cname, "'", "''") + "'," & Maxnumber.ToString() + "," & EntryMode & "," & RemarksStyle.ToString() & " )"


        Using cmd As New OleDbCommand()
            cmd.Connection = conn
            cmd.CommandText = sql
            cmd.CommandType = CommandType.Text
            RowsAffected = cmd.ExecuteNonQuery()
        End Using

        If ProductsUserLog IsNot Nothing Then
            Dim action As Integer = 1
            Dim RowsProductAffected As Integer = 0

            For Each item In ProductsUserLog
                action = 1
                ' Action codes: "M" maps to 2, "D" to 3, and anything else to 1.
                If item.Action = "M" Then
                    action = 2
                ElseIf item.Action = "D" Then
                    action = 3
                End If
                q = "INSERT INTO UserLogProduct(UserLogNumber,PNo1,BatchNo,Rate,Discount,[Action],ProductPos ) values(" & Maxnumber.ToString() & "," & item.ProductCode.ToString() & ",'" & Replace(item.BatchNo, "'", "''") & "'," & item.Rates.ToString() & "," & item.Discount & "," & action.ToString() & "," & item.ProductPos & ")"
                Using cmd2 As New OleDbCommand()
                    cmd2.Connection = conn
                    cmd2.CommandText = q
                    cmd2.CommandType = CommandType.Text
                    RowsProductAffected = RowsProductAffected + cmd2.ExecuteNonQuery()
                End Using
            Next
        End If
        conn.Close()
        WriteUserlog = RowsAffected
        Exit Function
L0:
        ' After the message, Resume Next carries on with the statement after the failing one, so
        ' later inserts still run.
        MsgBox(Err.Description.ToString())
        Resume Next
        Exit Function
    End Function

    '------------------------------------------------------------------------------------------------
    Public Function P_CalTaxAmt(ByVal P_Taxper As String, ByVal Qty1 As Double, ByVal Rate1 As Double, ByVal Mrp1 As Double, ByVal Free1 As Double, ByVal Dis1 As Double, Optional ByVal Addl As Double = 0, Optional ByVal acname As Integer = 0, Optional ByVal ddd As Double = 0, Optional ByVal RsDis As Double = 0) As Double
        Dim P_LessAmt As Double
        Dim P_TaxableAmt As Double
        Dim P_DisLessPer As Double
        Dim P_DisAmt As Double
        Dim P_TaxAmt As Double
        On Error Resume Next
        On Error GoTo L0
        Dim P_AcCount As Double
        Dim P_Ret As Double
        Dim P_AcTaxAmt As Double
        Dim P_TotTax As Double
        Dim P_NetAmt As Double
        Dim P_TaxSur As Integer
        Dim P_AfterBefore As Integer
        Dim P_TaxOnRate As Integer
        Dim P_TaxOnFree As Integer
        Dim P_CalculateOn As Integer
        Dim P_LessPer As Integer
        Dim P_GrossAmt As Double
        Dim P_CurTax As Double
        Dim P_FirstTax As Double
        Dim Rs As New ADODB.Recordset
        P_FirstTax = 0
        P_AcTaxAmt = 0
        P_TotTax = 0
        ' Returns the tax for one line from the rows of tax plan P_Taxper, processed in orderby
        ' order so later rows can build on earlier ones. With acname above 0, only tax from rows
        ' whose account equals acname is returned, and 0 when no row has that account. An unknown
        ' plan returns 0, and errors show a message and return 0.
        Rs.Open("select taxplan.* from taxplan where (taxname ='" & Replace(LTrim(RTrim(P_Taxper)), "'", "''") & "') order by orderby", G_Con, 3, 2)
        If Not Rs.RecordCount > 0 Then
            Rs.Close()
            Exit Function
        End If
        If acname > 0 Then
            P_AcCount = 0
            If Rs.RecordCount > 0 Then
                Rs.MoveFirst()
                Do While Not Rs.EOF
                    If Rs.Fields("account").Value = acname Then
                        P_AcCount = P_AcCount + 1
                    End If
                    Rs.MoveNext()
                Loop
            End If
            If P_AcCount = 0 Then
                P_Ret = 0
                Exit Function
            End If
        End If
        If Rs.RecordCount > 0 Then
            Rs.MoveFirst()
        End If
        Do While Not Rs.EOF
            P_TaxSur = Rs.Fields("taxsur").Value
            P_AfterBefore = Rs.Fields("afterbefore").Value
            P_TaxOnRate = Rs.Fields("taxonrate").Value
            P_TaxOnFree = Rs.Fields("taxonfree").Value
            P_CalculateOn = Rs.Fields("calculateon").Value
            P_LessPer = Rs.Fields("LessPerOnAmt").Value
            ' taxonrate picks the base. Value 1 uses Rate1 times quantity, with a discount of ddd
            ' if given or else Dis1 percent of gross, plus RsDis. Value 2 uses Mrp1 times quantity
            ' with no discount. Value 3 strips this row's percent out of a tax-inclusive MRP, so
            ' MRP 105 at 5 percent gives 100 per unit. taxonfree 1 adds Free1 to the quantity, and
            ' other taxonrate values keep the previous row's amounts.
            If P_TaxOnRate = 1 Then
                If P_TaxOnFree = 0 Then
                    P_TaxableAmt = Rate1 * Qty1
                    P_GrossAmt = Rate1 * Qty1
                Else
                    P_TaxableAmt = Rate1 * (Qty1 + Free1)
                    P_GrossAmt = Rate1 * (Qty1 + Free1)
                End If
                If ddd > 0 Then
                    P_DisAmt = ddd
                Else
                    P_DisAmt = Format(P_GrossAmt * Dis1 / 100, "#########0.00")
                End If
                If RsDis > 0 Then
                    P_DisAmt = P_DisAmt + RsDis
                End If
            Else
                If P_TaxOnRate = 2 Then
                    If P_TaxOnFree = 0 Then
                        P_TaxableAmt = Mrp1 * Qty1
                    Else
                        P_TaxableAmt = Mrp1 * (Qty1 + Free1)
                    End If
                    P_DisAmt = 0
                Else
                    If P_TaxOnRate = 3 Then
                        If P_TaxOnFree = 0 Then
                            P_TaxableAmt = 100 / (100 + Val(Rs.Fields("percent").Value)) * Mrp1 * Qty1
                        Else
                            P_TaxableAmt = 100 / (100 + Val(Rs.Fields("percent").Value)) * Mrp1 * (Qty1 + Free1)
                        End If
                        P_DisAmt = 0
                    End If
                End If
            End If
            ' calculateon 2 taxes the plain base. Any other value adds the tax accumulated so far,
            ' so that row is taxed on earlier tax as well.
            If P_CalculateOn = 2 Then
                P_TaxableAmt = P_TaxableAmt
            Else
                P_TaxableAmt = P_TaxableAmt + P_TotTax
            End If
            ' LessPerOnAmt cuts the taxable amount by that percent. Addl is added per unit only
            ' for rate-based rows.
            If P_LessPer <> 0 Then
                P_TaxableAmt = P_TaxableAmt - P_TaxableAmt * P_LessPer / 100
            End If
            If P_TaxOnRate = 1 Then
                If Addl <> 0 Then
                    P_TaxableAmt = P_TaxableAmt + Addl * Qty1
                End If
            End If
            If P_DisLessPer > 0 Then
                P_DisAmt = P_DisAmt - P_DisAmt * P_DisLessPer / 100
            End If
            Dim P_LessTax As Double = 0
            P_CurTax = 0
            P_NetAmt = P_TaxableAmt
            Dim P_BaseAmt As Double = P_NetAmt
            ' Rows with percent 0 add nothing. taxsur 2 takes earlier tax as its base: the first
            ' tax when calculateon is 2, otherwise the running P_TaxAmt. afterbefore 1 subtracts
            ' the discount from the base before applying the percent; other values do not. taxsur
            ' 3 reduces the net amount and is not added to the total.
            If Val(Rs.Fields("percent").Value) <> 0 Then
                If Rs.Fields("taxsur").Value = 2 Then
                    If P_CalculateOn = 2 Then
                        P_BaseAmt = P_FirstTax
                    Else
                        P_BaseAmt = P_TaxAmt
                    End If
                End If
                If Rs.Fields("afterbefore").Value = 1 Then
                    If Rs.Fields("taxsur").Value = 3 Then
                        P_LessTax = P_TaxAmt - P_LessTax + (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                        P_LessAmt = P_LessAmt + (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                        P_NetAmt = P_NetAmt - (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                    Else
                        P_TaxAmt = P_TaxAmt - P_LessTax + (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                        P_TotTax = P_TotTax + (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                        P_CurTax = (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                        P_NetAmt = P_NetAmt + (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                    End If
                Else
                    If Rs.Fields("taxsur").Value = 3 Then
                        P_LessTax = P_TaxAmt - P_LessTax + (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                        P_LessAmt = P_LessAmt + (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                        P_NetAmt = P_NetAmt - (P_BaseAmt - P_DisAmt) * Rs.Fields("percent").Value / 100
                    Else
                        P_TaxAmt = P_TaxAmt - P_LessTax + P_BaseAmt * Rs.Fields("percent").Value / 100
                        P_TotTax = P_TotTax + P_BaseAmt * Rs.Fields("percent").Value / 100
                        P_CurTax = P_BaseAmt * Rs.Fields("percent").Value / 100
                        P_NetAmt = P_NetAmt + P_BaseAmt * Rs.Fields("percent").Value / 100
                    End If
                End If
                ' P_FirstTax keeps the total after the first taxing row. Example: qty 10, rate 20,
                ' Dis1 10 and a 5 percent row with afterbefore 1 give (200 - 20) x 5 / 100 = 9. A
                ' following taxsur 2 row at 10 percent, with calculateon 2 and afterbefore 0, adds
                ' 9 x 10 / 100 = 0.9, so 9.9 is returned.
                If P_FirstTax = 0 Then
                    P_FirstTax = P_TotTax
                End If
                If Rs.Fields("taxsur").Value = 1 Then
                    P_BaseAmt = P_NetAmt
                Else
                    If Rs.Fields("taxsur").Value = 3 Then
                        P_BaseAmt = P_NetAmt
                    End If
                End If
                ' The current row's tax is credited to acname when its account matches. This total
                ' becomes the result when acname is above 0.
                If Rs.Fields("account").Value = acname Then
                    P_AcTaxAmt = P_AcTaxAmt + P_CurTax
                End If
            End If
            Rs.MoveNext()
        Loop
        Rs.Close()
        If Val(P_TotTax) = 0 Then
            P_TotTax = 0
        End If
        If acname > 0 Then
            P_CalTaxAmt = Val(P_AcTaxAmt)
        Else
            P_CalTaxAmt = P_TotTax
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Function

    '------------------------------------------------------------------------------------------------
    Public Sub EScobj(focusobj As Object, e As KeyEventArgs)
        ' Escape moves focus to focusobj. The call is late bound, so any object with a focus
        ' method works.
        If e.KeyCode = Keys.Escape Then
            focusobj.focus()
        End If
    End Sub
    '------------------------------------------------------------------------------------------------
    Public Function Sk_GetDisCountPer(ByVal P_CTypeno As Long, ByVal P_Roomtype As Long, ByVal P_Roomno As Long, ByVal P_Date As String) As Double
        On Error Resume Next
        Dim Rs1 As New ADODB.Recordset
        Dim Rs1count As Object
        ' Returns the Disper of the first row under the most specific rule that exists. Rules
        ' dated to cover P_Date are tried first, in this order: customer type with room type and
        ' room number, customer type with room number, customer type with room type, customer type
        ' alone, room type with room number, and room number alone. The same six are then tried
        ' for rules with no dates. No match returns 0, and a rule on room type alone is never
        ' looked up.
        Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Roomtype = (" & P_Roomtype & ") And Roomno = (" & P_Roomno & ") And Fromdate <= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "# And Todate >= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "#", G_Con, 3, -1)
        Rs1count = Rs1.RecordCount
        If Rs1count > 0 Then
            Sk_GetDisCountPer = Rs1.Fields("Disper").Value
            Rs1.Close()
        Else
            Rs1.Close()
            ' P_Date must parse with CDate; it is rewritten as a #MM/dd/yyyy# literal for each
            ' query.
            Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Roomno = (" & P_Roomno & ") And Fromdate <= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "# And Todate >= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "#", G_Con, 3, -1)
            Rs1count = Rs1.RecordCount
            If Rs1count > 0 Then
                Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                Rs1.Close()
            Else
                Rs1.Close()
                Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Roomtype = (" & P_Roomtype & ") And Fromdate <= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "# And Todate >= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "#", G_Con, 3, -1)
                Rs1count = Rs1.RecordCount
                If Rs1count > 0 Then
                    Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                    Rs1.Close()
                Else
                    Rs1.Close()
                    Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Fromdate <= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "# And Todate >= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "#", G_Con, 3, -1)
                    Rs1count = Rs1.RecordCount
                    If Rs1count > 0 Then
                        Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                        Rs1.Close()
                    Else
                        Rs1.Close()
                        Rs1.Open("Select * From Discount Where Roomtype = (" & P_Roomtype & ") And Roomno = (" & P_Roomno & ") And Fromdate <= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "# And Todate >= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "#", G_Con, 3, -1)
                        Rs1count = Rs1.RecordCount
                        If Rs1count > 0 Then
                            Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                            Rs1.Close()
                        Else
                            Rs1.Close()
                            Rs1.Open("Select * From Discount Where Roomno = (" & P_Roomno & ") And Fromdate <= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "# And Todate >= #" & Format(CDate(P_Date), "MM/dd/yyyy") & "#", G_Con, 3, -1)
                            Rs1count = Rs1.RecordCount
                            If Rs1count > 0 Then
                                Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                                Rs1.Close()
                            Else
                                Rs1.Close()
                                Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Roomtype = (" & P_Roomtype & ") And Roomno = (" & P_Roomno & ") And Fromdate is Null And Todate is Null", G_Con, 3, -1)
                                Rs1count = Rs1.RecordCount
                                If Rs1count > 0 Then
                                    Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                                    Rs1.Close()
                                Else
                                    Rs1.Close()
                                    Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Roomno = (" & P_Roomno & ") And Fromdate is Null And Todate is Null", G_Con, 3, -1)
                                    Rs1count = Rs1.RecordCount
                                    If Rs1count > 0 Then
                                        Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                                        Rs1.Close()
                                    Else
                                        Rs1.Close()
                                        Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Roomtype = (" & P_Roomtype & ") And Fromdate is Null And Todate is Null", G_Con, 3, -1)
                                        Rs1count = Rs1.RecordCount
                                        If Rs1count > 0 Then
                                            Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                                            Rs1.Close()
                                        Else
                                            Rs1.Close()
                                            Rs1.Open("Select * From Discount Where Customertype = (" & P_CTypeno & ") And Fromdate is Null And Todate is Null", G_Con, 3, -1)
                                            Rs1count = Rs1.RecordCount
                                            If Rs1count > 0 Then
                                                Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                                                Rs1.Close()
                                            Else
                                                Rs1.Close()
                                                Rs1.Open("Select * From Discount Where Roomtype = (" & P_Roomtype & ") And Roomno = (" & P_Roomno & ") And Fromdate is Null And Todate is Null", G_Con, 3, -1)
                                                Rs1count = Rs1.RecordCount
                                                If Rs1count > 0 Then
                                                    Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                                                    Rs1.Close()
                                                Else
                                                    Rs1.Close()
                                                    Rs1.Open("Select * From Discount Where Roomno = (" & P_Roomno & ") And Fromdate is Null And Todate is Null", G_Con, 3, -1)
                                                    Rs1count = Rs1.RecordCount
                                                    If Rs1count > 0 Then
                                                        Sk_GetDisCountPer = Rs1.Fields("Disper").Value
                                                        Rs1.Close()
                                                    Else
                                                        Rs1.Close()
                                                    End If
                                                End If

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function CalServiceTaxAmt(ByVal P_Taxper As String, ByVal P_Amt As Double, ByVal TaxAmt As Double, ByVal DisAmt As Double) As Double

        On Error Resume Next
        CalServiceTaxAmt = 0
        If P_Taxper = "" Then
            Exit Function
        End If
        Dim Rs As New ADODB.Recordset
        Dim Rs1 As Long
        Dim P_Tex, P_Amt1, P_Amt2 As Double
        P_Tex = 0
        P_Amt1 = 0
        P_Amt2 = 0
        ' Adds up every service-tax row named P_Taxper. TaxType 2 charges its percent on P_Amt
        ' minus DisAmt, TaxType 3 on P_Amt plus TaxAmt minus DisAmt, and any other type on P_Amt
        ' alone. Example: amount 1000, discount 100 and tax 50, with a type 2 row at 10 and a type
        ' 3 row at 2, give 90 + 19 = 109.
        Rs.Open("Select * From ServiceTax Where Sname = '" & Replace(P_Taxper, "'", "''") & "'", G_Con, 3, -1)
        Rs1 = Rs.RecordCount
        If Rs1 > 0 Then
            Do While Rs.EOF = False
                P_Amt2 = 0
                P_Amt2 = Rs.Fields("taxper").Value
                ' Rows whose percent is not positive add nothing, and a P_Amt of 0 or less leaves
                ' the sum at 0.
                If Val(P_Amt) > 0 Then
                    If Val(Rs.Fields("TaxType").Value) = 2 Then
                        If Val(P_Amt2) > 0 Then
                            P_Amt1 = P_Amt1 + (Val(P_Amt) - Val(DisAmt)) * Val(P_Amt2) / 100
                        End If
                    Else
                        If Val(Rs.Fields("TaxType").Value) = 3 Then
                            If Val(P_Amt2) > 0 Then
                                P_Amt1 = P_Amt1 + (Val(P_Amt) + Val(TaxAmt) - Val(DisAmt)) * Val(P_Amt2) / 100
                            End If
                        Else
                            If Val(P_Amt2) > 0 Then
                                P_Amt1 = P_Amt1 + Val(P_Amt) * Val(P_Amt2) / 100
                            End If
                        End If

                    End If

                End If
                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
        ' The sum is rounded to two decimals by Format before being returned as a Double. A blank
        ' P_Taxper returns 0 without running a query.
        CalServiceTaxAmt = Format(Val(P_Amt1), "########0.00")
    End Function
    '------------------------------------------------------------------------------------------------
    Public Function KeyValidateCreteria1(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer

        On Error Resume Next
        Dim AllowChar As String
        ' Letters in either case (through the text comparison), space, Backspace and Enter pass;
        ' everything else is blanked.
        AllowChar = "ABCDEFGHIJKLMNOPQRSTUVWXYZ " & Chr(8) & Chr(13)
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) = 0 Then
            Intkeyvalue.KeyChar = Chr(0)
        End If

    End Function


    Public Function KeyValidateCreteria2(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer

        On Error Resume Next
        Dim AllowChar As String
        ' Letters only, plus Backspace and Enter; spaces and digits are blanked.
        AllowChar = "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & Chr(8) & Chr(13)
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) = 0 Then
            Intkeyvalue.KeyChar = Chr(0)
        End If

    End Function

    Public Function KeyValidated(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer

        On Error Resume Next
        Dim AllowChar As String
        ' Digits only, with no decimal point, plus Backspace and Enter.
        AllowChar = "0123456789" & Chr(8) & Chr(13)
        If InStr(AllowChar, Intkeyvalue.KeyChar, CompareMethod.Text) = 0 Then
            Intkeyvalue.KeyChar = Chr(0)
        End If
    End Function
    '-------------------------------------------------------------------------------


    Public Sub JKSearchInDataGrid(DGView As DataGridView, SrchText As Label, CurCol As Integer)
        'DGView = DataGridView Name Ex. GridList
        'SrchText = Name of Lable in which you want to type Serching string. do one thing keep that lable 
        'in gridlist and hide it
        'CurCol = Column No. to search in a speciic column

        On Error Resume Next
        Dim RowCount As Integer = 0
        Dim CurValue As String = ""
        Dim SerchVal As String = ""
        Dim RowCellValue As String = ""
        Dim MyView As DataGridView = DGView

        ' An empty search label leaves the grid as it is.
        If Len(SrchText.Text) = 0 Then
            Exit Sub
        End If
        ' The column is selected and the current cell is placed on row 0 before the search, so
        ' with no match the cursor ends on the first row.
        MyView.Columns(CurCol).Selected = True
        MyView.CurrentCell = MyView.Rows(RowCount).Cells(CurCol)
        CurValue = UCase(SrchText.Text)
        SerchVal = MyView.CurrentCell.Value
        ' Each row's trimmed cell is compared on its first Len(search) characters, ignoring case,
        ' so typing "CH" stops at the first "Chair" or "cheese". Only the first match is selected.
        For RowCount = 0 To MyView.Rows.Count - 1
            RowCellValue = ""
            ' A DBNull cell is left as an empty string, which never matches a non-empty search.
            If Not IsDBNull(MyView.Rows(RowCount).Cells(CurCol).Value) Then
                RowCellValue = Trim(MyView.Rows(RowCount).Cells(CurCol).Value)
            End If
            If IsDBNull(RowCellValue) Then
                Continue For
            End If
            SerchVal = Microsoft.VisualBasic.Left(RowCellValue, Microsoft.VisualBasic.Len(CurValue))
            If SerchVal = CurValue Then
                MyView.CurrentCell = MyView.Rows(RowCount).Cells(CurCol)
                MyView.CurrentCell.Selected = True
                Exit For
            End If
        Next
        MyView = Nothing
    End Sub
End Module
