Option Compare Text
Imports Microsoft.Office.Interop.Access
Imports Microsoft.VisualBasic.Compatibility.VB6
Module JK_RModFunctions
    Public ADOStrcnn As String
    Public Mytable1000 As Dao.Recordset
    ''' <summary>
    ''' Default operator name. The rights checks below look it up in the Operator table by UserName,
    ''' trimmed and with single quotes doubled.
    ''' </summary>
    Public LoginOperator As String = "Entry"
    Public P_MasterStr As String
    Public TMP_IntSNo As Integer
    Public TMP_StrNo As Integer
    Public Db As Dao.Database
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, _
            ByVal wParam As Integer, ByRef lParam As Integer) As Integer

    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, _
                                                                     ByVal hWndNewParent As Integer) As Integer
    Public Declare Function GetMenuString Lib "user32" Alias "GetMenuStringA" (ByVal hMenu As Integer, ByVal wIDItem As Integer, ByVal lpString As String, ByVal nMaxCount As Integer, ByVal wFlag As Integer) As Integer
    Public Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As Integer) As Integer
    Declare Function GetUserDefaultLangID Lib "kernel32" () As Short
    Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
    ''' <summary>
    ''' Screen rectangle in the same left, top, right, bottom order as the user32 structure. The two
    ''' sides carry "_Renamed" names.
    ''' </summary>
    Public Structure RECT
        Dim Left_Renamed As Integer
        Dim Top As Integer
        Dim Right_Renamed As Integer
        Dim Bottom As Integer
    End Structure
    Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Declare Function GetDesktopWindow Lib "user32" () As Integer
    Declare Function GetDC Lib "user32" (ByVal hwnd As Integer) As Integer
    Declare Function GetMenu Lib "user32" (ByVal hwnd As Integer) As Integer
    Declare Function GetSubMenu Lib "user32" (ByVal hMenu As Integer, ByVal nPos As Integer) As Integer
    Declare Function DeleteMenu Lib "user32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ' user32 is not there under Mono: the window's screen rectangle comes from WinForms instead.
    Function GetWindowRect(ByVal hwnd As Integer, ByRef lpRect As RECT) As Integer
        ' FromHandle finds only windows that belong to WinForms controls in this process. Any
        ' other handle makes the function return 0 and leaves lpRect as it was.
        Dim c As Control = Control.FromHandle(New IntPtr(hwnd))
        If c Is Nothing Then Return 0
        ' A top-level form's Bounds are already in screen coordinates. A child's Bounds are
        ' relative to its parent, so they are mapped through the parent. Example: a 100x50 child
        ' at (10,20) in a parent whose client origin is at screen (200,300) gives Left 210, Top
        ' 320, Right 310, Bottom 370.
        Dim r As Rectangle = If(c.Parent Is Nothing, c.Bounds, c.Parent.RectangleToScreen(c.Bounds))
        lpRect.Left_Renamed = r.Left : lpRect.Top = r.Top : lpRect.Right_Renamed = r.Right : lpRect.Bottom = r.Bottom
        Return 1
    End Function

    ''' <summary>
    ''' Record navigation for a numeric serial field Fd1 in table Tbl. Up/PgUp step to lower numbers
    ''' and Down/PgDown to higher ones, Insert asks for a new number, and any other key only runs a
    ''' date-rights lookup when DFd is set. The function returns KeyCode after the rights filter, so
    ''' a blocked key comes back as 0.
    ''' </summary>
    Public Function JK_PrevMultiIntSno_OLD(ByRef KeyCode As Short, _
                P_Nbox As TextBox, _
                ByVal Fd1 As String, _
                ByVal Fd2 As String, _
                ByVal Tbl As String, _
                ByVal P_Cnn As ADODB.Connection, _
                Optional ByVal P_Date As Date = #12:00:00 AM#, _
                Optional ByVal DFd As String = "", _
                Optional ByRef P_Insert As Integer = 0)
        ' On any error the message is shown and execution continues with the statement after the
        ' failing one.
        On Error GoTo ErrorHandler
        'Fd1 - 2 Sno
        'Fd2 - 3 Name
        'Dfd - 4 Date
        '''-------------------------------------------------------------------------------------------------------------------------
        'KeyCode =  33=PgUp,40=DownKey,38=UpKey,34=Pg Down , P_Insert
        '''------------------------------------------------------------------------------------------------------------------------- 

        Dim StrSnoNo As Integer, OldSno As String
        Dim Trs As ADODB.Recordset
        Dim mysql As String, mysql1 As String, mysql2 As String, mysql3 As String, mysql4 As String

        ' When the rights check blocks a key it returns 0. That matches none of the key branches,
        ' so control reaches the final Else.
        KeyCode = JK_RightsKeyValidate(P_Nbox.FindForm, KeyCode) 'Validate Access Rights

        Trs = New ADODB.Recordset

        OldSno = P_Nbox.Text

        ' Up and PgUp both read the ten nearest lower numbers in descending order. Up keeps the
        ' first row and PgUp moves to the last. Example: box "50" with numbers 1 to 49 present
        ' gives 49 for Up and 40 for PgUp.
        If KeyCode = 33 Or KeyCode = 38 Then
            Cursor.Current = Cursors.WaitCursor
            Trs = New ADODB.Recordset
            If Not DFd.Trim = "" Then
                ' With a date field the rows are ordered by date first and number second, so
                ' "previous" means the most recent earlier date. Val turns non-numeric box text
                ' into 0.
                mysql = "Select Top 10 [" & Fd1 & "]," & DFd & " From " & Tbl & " Where [" & Fd1 & "] < (" & Val(OldSno) & ") Order By " & DFd & " DESC,[" & Fd1 & "] DESC"
                ' Cursor type 3 is a static ADO cursor, which lets MoveLast and RecordCount work
                ' on the result.
                Trs.Open(mysql, P_Cnn, 3, -1)
            Else
                mysql3 = "Select Top 10 [" & Fd1 & "] From " & Tbl & " Where [" & Fd1 & "] < (" & Val(OldSno) & ") Order By [" & Fd1 & "] DESC"
                Trs.Open(mysql3, P_Cnn, 3, -1)
            End If

            ' BOF straight after Open means no lower number exists. The box keeps its text and the
            ' function ends here.
            If Trs.BOF Then Exit Function
            If KeyCode = 33 Then
                Trs.MoveLast()
            End If

            If Not DFd.Trim = "" Then
                If JK_DateWiseRights(LoginOperator, Tbl, DFd, Trs.Fields(DFd).Value, P_Nbox.FindForm, P_Cnn) Then
                    ' Only a positive stored number replaces the box text.
                    If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                Else
                    If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                End If
            Else
                If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
            End If
            If Not Trs Is Nothing Then Trs.Close()
            Cursor.Current = Cursors.Default

        ElseIf KeyCode = 34 Or KeyCode = 40 Then
            Cursor.Current = Cursors.WaitCursor
            Trs = New ADODB.Recordset
            If Not DFd.Trim = "" Then
                mysql1 = "Select Top 10 [" & Fd1 & "]," & DFd & " From " & Tbl & " Where [" & Fd1 & "] > (" & Val(OldSno) & ") Order By " & DFd & ",[" & Fd1 & "]"
                Trs.Open(mysql1, P_Cnn, 3, -1)
            Else
                mysql2 = "Select Top 10 [" & Fd1 & "] From " & Tbl & " Where [" & Fd1 & "] > (" & Val(OldSno) & ") Order By [" & Fd1 & "]"
                Trs.Open(mysql2, P_Cnn, 3, -1)
            End If

            If Trs.BOF Then Exit Function

            If KeyCode = 34 Then
                Trs.MoveLast()
            End If

            If Not DFd.Trim = "" Then
                If JK_DateWiseRights(LoginOperator, Tbl, DFd, Trs.Fields(DFd).Value, P_Nbox.FindForm, P_Cnn) Then
                    If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                Else
                    If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                End If
            Else
                If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
            End If
            If Not Trs Is Nothing Then Trs.Close()
            Cursor.Current = Cursors.Default

        ElseIf KeyCode = 45 Then
            ' Insert fills the box with a freshly reserved number unless the caller passed a
            ' nonzero P_Insert.
            If P_Insert = 0 Then P_Nbox.Text = JK_NewMultiIntSNo(Fd1, Tbl, P_Cnn, P_Date, DFd)
        Else
            Trs = New ADODB.Recordset

            If Not DFd.Trim = "" Then
                ' For other keys with a date field, the record with the number in the box is read
                ' so that its date can go through JK_DateWiseRights.
                mysql4 = "Select * From " & Tbl & " Where [" & Fd1 & "] = (" & Val(P_Nbox.Text) & ")"
                Trs.Open(mysql4, P_Cnn, 3, -1)
                StrSnoNo = Trs.RecordCount

                If StrSnoNo > 0 Then
                    If JK_DateWiseRights(LoginOperator, Tbl, DFd, Trs.Fields(DFd).Value, P_Nbox.FindForm, P_Cnn) Then
                    Else
                    End If
                Else

                End If
                If Not Trs Is Nothing Then Trs.Close()
            End If
        End If

        ' The possibly zeroed key goes back both as the result and through the ByRef KeyCode.
        JK_PrevMultiIntSno_OLD = KeyCode
        StrSnoNo = Nothing
        OldSno = Nothing
        Trs = Nothing
        mysql = Nothing
        mysql1 = Nothing
        mysql2 = Nothing
        mysql3 = Nothing
        mysql4 = Nothing

        Exit Function
ErrorHandler:
        MsgBox(Err.Description)
        Resume Next
    End Function
    ''' <summary>
    ''' Same navigation as the function above. Here the rights string found on the form comes back
    ''' in Pre_rights, an empty result closes the recordset and restores the cursor, and with a date
    ''' field the box moves only when JK_DateWiseRights allows the row's date. No On Error statement
    ''' is active, so ADO errors reach the caller.
    ''' </summary>
    Public Function JK_PrevMultiIntSno(ByRef KeyCode As Short, _
              P_Nbox As TextBox, _
              ByVal Fd1 As String, _
              ByVal Fd2 As String, _
              ByVal Tbl As String, _
              ByVal P_Cnn As ADODB.Connection, _
              Optional ByVal P_Date As Date = #12:00:00 AM#, _
              Optional ByVal DFd As String = "", _
              Optional ByRef P_Insert As Integer = 0)
        'Fd1 - 2 Sno
        'Fd2 - 3 Name
        'Dfd - 4 Date
        '''-------------------------------------------------------------------------------------------------------------------------
        'KeyCode =  33=PgUp,40=DownKey,38=UpKey,34=Pg Down , P_Insert
        '''------------------------------------------------------------------------------------------------------------------------- 

        Dim StrSnoNo As Integer, OldSno As String
        Dim Trs As ADODB.Recordset
        Dim mysql As String, mysql1 As String, mysql2 As String, mysql3 As String, mysql4 As String
        Dim Pre_rights As String = ""

        ' Pre_rights receives the Tag text of the first Accept, Modify or Delete button on the
        ' form, as found by JK_RightsKeyValidate.
        KeyCode = JK_RightsKeyValidate(P_Nbox.FindForm, KeyCode, False, Pre_rights) 'Validate Access Rights

        Trs = New ADODB.Recordset

        OldSno = P_Nbox.Text

        If KeyCode = 33 Or KeyCode = 38 Then
            Cursor.Current = Cursors.WaitCursor
            Trs = New ADODB.Recordset
            If Not DFd.Trim = "" Then
                mysql = "Select Top 10 [" & Fd1 & "]," & DFd & " From " & Tbl & " Where [" & Fd1 & "] < (" & Val(OldSno) & ") Order By " & DFd & " DESC,[" & Fd1 & "] DESC"
                Trs.Open(mysql, P_Cnn, 3, -1)
            Else
                mysql3 = "Select Top 10 [" & Fd1 & "] From " & Tbl & " Where [" & Fd1 & "] < (" & Val(OldSno) & ") Order By [" & Fd1 & "] DESC"
                Trs.Open(mysql3, P_Cnn, 3, -1)
            End If

            ' No row beyond the current number: the recordset is closed, the wait cursor is
            ' cleared and the unchanged KeyCode is returned, so the box keeps its value.
            If Trs.BOF Then
                Trs.Close()
                Cursor.Current = Cursors.Default
                JK_PrevMultiIntSno = KeyCode
                Exit Function
            End If
            If KeyCode = 33 Then
                Trs.MoveLast()
            End If

            If Not DFd.Trim = "" Then
                ' With a date field the box moves only when the operator may act on the fetched
                ' row's date. For an operator flagged Lastmodify that means only rows on the
                ' table's latest date.
                If JK_DateWiseRights(LoginOperator, Tbl, DFd, Trs.Fields(DFd).Value, P_Nbox.FindForm, P_Cnn) Then
                    If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                End If
            Else
                If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                If InStr(Pre_rights, "Modify", CompareMethod.Text) > 0 Then

                End If
            End If
            If Not Trs Is Nothing Then Trs.Close()
            Cursor.Current = Cursors.Default

        ElseIf KeyCode = 34 Or KeyCode = 40 Then
            Cursor.Current = Cursors.WaitCursor
            Trs = New ADODB.Recordset
            If Not DFd.Trim = "" Then
                mysql1 = "Select Top 10 [" & Fd1 & "]," & DFd & " From " & Tbl & " Where [" & Fd1 & "] > (" & Val(OldSno) & ") Order By " & DFd & ",[" & Fd1 & "]"
                Trs.Open(mysql1, P_Cnn, 3, -1)
            Else
                mysql2 = "Select Top 10 [" & Fd1 & "] From " & Tbl & " Where [" & Fd1 & "] > (" & Val(OldSno) & ") Order By [" & Fd1 & "]"
                Trs.Open(mysql2, P_Cnn, 3, -1)
            End If

            If Trs.BOF Then
                Trs.Close()
                Cursor.Current = Cursors.Default
                JK_PrevMultiIntSno = KeyCode
                Exit Function
            End If

            If KeyCode = 34 Then
                Trs.MoveLast()
            End If

            If Not DFd.Trim = "" Then
                If JK_DateWiseRights(LoginOperator, Tbl, DFd, Trs.Fields(DFd).Value, P_Nbox.FindForm, P_Cnn) Then
                    If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                End If
            Else
                If Trs.Fields(Fd1).Value > 0 Then P_Nbox.Text = Trs.Fields(Fd1).Value
                If InStr(Pre_rights, "Modify", CompareMethod.Text) > 0 Then

                End If
            End If
            If Not Trs Is Nothing Then Trs.Close()
            Cursor.Current = Cursors.Default

        ElseIf KeyCode = 45 Then
            ' Insert reserves the next number through JK_NewMultiIntSNo unless P_Insert is
            ' nonzero.
            If P_Insert = 0 Then P_Nbox.Text = JK_NewMultiIntSNo(Fd1, Tbl, P_Cnn, P_Date, DFd)
        Else
            Trs = New ADODB.Recordset

            If Not DFd.Trim = "" Then
                mysql4 = "Select * From " & Tbl & " Where [" & Fd1 & "] = (" & Val(P_Nbox.Text) & ")"
                Trs.Open(mysql4, P_Cnn, 3, -1)
                StrSnoNo = Trs.RecordCount

                If StrSnoNo > 0 Then
                    If JK_DateWiseRights(LoginOperator, Tbl, DFd, Trs.Fields(DFd).Value, P_Nbox.FindForm, P_Cnn) Then
                    Else
                    End If
                Else

                End If
                If Not Trs Is Nothing Then Trs.Close()
            Else
                If InStr(Pre_rights, "Modify", CompareMethod.Text) > 0 Then

                ElseIf InStr(Pre_rights, "Entry", CompareMethod.Text) > 0 Then

                End If
            End If
        End If

        ' The cursor is reset here as well because the Insert and other-key branches never set it
        ' back themselves.
        JK_PrevMultiIntSno = KeyCode
        Cursor.Current = Cursors.Default


        StrSnoNo = Nothing
        OldSno = Nothing
        Pre_rights = Nothing
        Trs = Nothing
        mysql = Nothing
        mysql1 = Nothing
        mysql2 = Nothing
        mysql3 = Nothing
        mysql4 = Nothing

        Exit Function
ErrorHandler:
        MsgBox(Err.Description)
        Resume Next
    End Function
    ''' <summary>
    ''' Picks and reserves a new integer number for table Tbl and returns it. A row keyed by the
    ''' table name plus the number is written to table XXX, so two workstations cannot both take the
    ''' same number. Example: Tbl "Bill" and number 42 give key "Bill42". If that key is taken, the
    ''' number is raised until a free key is inserted.
    ''' </summary>
    Public Function JK_NewMultiIntSNo(ByRef Fd As String, _
                ByRef Tbl As String, _
                ByRef P_Cnn As ADODB.Connection, _
                Optional ByRef P_Date As Object = Nothing, _
                Optional ByRef DFd As String = "")
        'Dfd - 4. (Date Field)
        On Error Resume Next
        Dim j As Integer, tmpintsno As Integer, varX As Integer, tmprint As Integer

        Dim Ucl As SystemInformation, Tsno As Object, FldSno As Object
        Dim Trs As ADODB.Recordset, Mdt As Object
        ' The computer name is stored in the CL column of the reservation row.
        Dim UserCL As String = SystemInformation.ComputerName
        Dim mysql5 As String


        Dim strSql As String, MaxSql As String, Ustr As String
        Trs = New ADODB.Recordset
        If Not DFd.Trim = "" Then
            ' When a date field and a valid date are given, the number comes from SK_MissingIntSno
            ' for that date instead of max+1.
            If IsDate(P_Date) Then
                MaxSql = "Select Max(" & DFd & ") as Sdate From " & Tbl & ""
                Trs.Open(MaxSql, P_Cnn, 3, -1)
                If Not IsDBNull(Trs.Fields("Sdate").Value) Then
                    If Trs.Fields("Sdate").Value.ToString <> "" Then
                        ' The table's latest date is held as a dd/MM/yyyy string and parsed back
                        ' with CDate for the comparison below.
                        Mdt = Format(Trs.Fields("Sdate").Value, "dd/MM/yyyy")
                    Else
                        Mdt = ""
                    End If
                Else
                    Mdt = ""
                End If
                If Not Trs Is Nothing Then Trs.Close()
                If IsDate(Mdt) Then
                    ' If the table already has a later date than the one passed in, that later
                    ' date is used. Because P_Date is ByRef, it also replaces the caller's
                    ' variable.
                    If CDate(Mdt) > CDate(P_Date) Then P_Date = Mdt
                End If
                ' tmpintsno is still 0 at this point, so SK_MissingIntSno is always consulted on
                ' the date path. j stays 0 to mark that max+1 has not been tried yet.
                If Val(tmpintsno) = 0 Then tmpintsno = SK_MissingIntSno(P_Date, DFd, Fd, Tbl, P_Cnn)
            End If
        End If
        ' Fallback: the highest numeric value of Fd plus one. Example: a maximum of 41 gives 42,
        ' and an empty table (NULL maximum) gives 1. Setting j to 1 records that this source was
        ' used.
        If tmpintsno = 0 Then
            strSql = "Select max(val(" & Fd & ")) as sv From " & Tbl & " "
            Trs.Open(strSql, P_Cnn, 3, -1)
            If Not IsDBNull(Trs.Fields(0).Value) Then
                tmpintsno = Trs.Fields(0).Value
            Else
                tmpintsno = 0
            End If
            tmpintsno = tmpintsno + 1
            If Not Trs Is Nothing Then Trs.Close()
            j = 1
        End If
        ' Reservation key: the table name followed directly by the number.
        mysql5 = "" & Tbl & tmpintsno
        Ustr = "Select * from XXX Where Sno = '" & mysql5 & "'"
        ' Lock type 2 opens an updatable pessimistic recordset, so AddNew and Update can write the
        ' reservation row.
        Trs.Open(Ustr, P_Cnn, 3, 2)
        tmprint = Trs.RecordCount
        If tmprint = 0 Then
            Trs.AddNew()
            Trs.Fields("Sno").Value = mysql5
            Trs.Fields("No").Value = tmpintsno
            Trs.Fields("Name").Value = Tbl
            Trs.Fields("CL").Value = UserCL
            ' If the recordset has no Date column, the Fields call fails, the error is skipped and
            ' Tsno stays empty. Date and Time are therefore written only when that column exists.
            Tsno = "" : Tsno = Trs.Fields("Date").Name
            If Tsno.ToString.Trim <> "" Then
                Trs.Fields("Date").Value = Format(Today, "dd/MM/yyyy")
                Trs.Fields("Time").Value = Format(TimeOfDay, "hh:mm:ss tt")
            End If
            ' The key is checked again just before Update, because another workstation may have
            ' reserved it since the recordset was opened.
            If SK_StrSnoExist(mysql5, "Sno", "XXX", P_Cnn) = False Then

                On Error GoTo ERR_LABEL
                Trs.Update()
                JK_NewMultiIntSNo = tmpintsno
                If Not Trs Is Nothing Then Trs.Close()
                Exit Function
            Else
                ' The key was taken in the meantime. The pending row is dropped and control falls
                ' into the retry section below.
                Trs.CancelUpdate()
                If Not Trs Is Nothing Then Trs.Close()
            End If
        Else
            If Not Trs Is Nothing Then Trs.Close()
        End If
' Retry point for every collision. Each pass either switches to max+1 once or scans upward for a
' free key.
Tsno_DuplicateRecord:

        ' j = 0 means the first candidate came from SK_MissingIntSno. The first retry then
        ' switches to max+1 and sets j to 1.
        If Val(j) = 0 Then
            Ustr = "Select max(val(" & Fd & ")) as sv From " & Tbl & " "
            Trs.Open(Ustr, P_Cnn, 3, -1)
            If Not IsDBNull(Trs.Fields(0).Value) Then
                tmpintsno = Trs.Fields(0).Value
            Else
                tmpintsno = 0
            End If
            tmpintsno = tmpintsno + 1
            If Not Trs Is Nothing Then Trs.Close()
            j = 1
        Else

            ' Later retries step upward from the last candidate until SK_StrSnoExist reports the
            ' key as free. Example: Bill43 and Bill44 taken gives 45. varX is only a loop flag,
            ' and any nonzero value keeps the loop going.
            varX = 5 : tmpintsno = tmpintsno + 1
            Do While varX <> 0
                mysql5 = "" & Tbl & tmpintsno
                If Not SK_StrSnoExist(mysql5, "Sno", "XXX", P_Cnn) = True Then
                    varX = 0
                Else
                    tmpintsno = tmpintsno + 1
                End If
            Loop
        End If
        mysql5 = "" & Tbl & tmpintsno
        FldSno = "Select * from XXX Where Sno = '" & mysql5 & "'"
        Trs.Open(FldSno, P_Cnn, 3, 2)
        tmprint = Trs.RecordCount
        ' A second insert attempt with the new candidate. Any collision goes back to
        ' Tsno_DuplicateRecord, so the loop runs until one Update succeeds.
        If tmprint = 0 Then
            Trs.AddNew()
            Trs.Fields("Sno").Value = mysql5
            Trs.Fields("No").Value = tmpintsno
            Trs.Fields("Name").Value = Tbl
            Trs.Fields("CL").Value = UserCL
            Tsno = "" : Tsno = Trs.Fields("Date").Name
            If Tsno.ToString.Trim <> "" Then
                Trs.Fields("Date").Value = Format(Today, "dd/MM/yyyy")
                Trs.Fields("Time").Value = Format(TimeOfDay, "hh:mm:ss tt")
            End If
            If SK_StrSnoExist(mysql5, "Sno", "XXX", P_Cnn) = False Then
                On Error GoTo ERR_LABEL
                Trs.Update()
                JK_NewMultiIntSNo = tmpintsno
                If Not Trs Is Nothing Then Trs.Close()
                Exit Function
            Else
                Trs.CancelUpdate()
                If Not Trs Is Nothing Then Trs.Close()
                GoTo Tsno_DuplicateRecord
            End If
        Else
            If Not Trs Is Nothing Then Trs.Close()
            GoTo Tsno_DuplicateRecord
        End If
' Reached when Update raises an error. Only the error number tested here leads to another
' candidate and insert. For any other error the code falls to the cleanup, and the function
' returns without a number assigned.
ERR_LABEL:
        If Err.Number = Val("-2147217887") Then
            Trs.CancelUpdate()
            If Not Trs Is Nothing Then Trs.Close()
            If Val(j) = 0 Then
                Ustr = "Select max(val(" & Fd & ")) as sv From " & Tbl & " "
                Trs.Open(Ustr, P_Cnn, 3, -1)
                If Not IsDBNull(Trs.Fields(0).Value) Then
                    ' Unlike the fallback above, a NULL maximum leaves tmpintsno at its current
                    ' value before the increment.
                    If Trs.Fields(0).Value.ToString <> "" Then
                        tmpintsno = Trs.Fields(0).Value
                    Else
                        tmpintsno = 0
                    End If
                End If
                tmpintsno = tmpintsno + 1

                If Not Trs Is Nothing Then Trs.Close()
                j = 1
            Else
                ' After a failed Update the scan starts at the current candidate, which
                ' SK_StrSnoExist now reports as taken, so the loop moves past it.
                varX = 5
                Do While varX <> 0
                    mysql5 = "" & Tbl & tmpintsno
                    If Not SK_StrSnoExist(mysql5, "Sno", "XXX", P_Cnn) = True Then
                        varX = 0
                    Else
                        tmpintsno = tmpintsno + 1
                    End If
                Loop
            End If

            mysql5 = "" & Tbl & tmpintsno
            FldSno = "Select * from XXX Where Sno = '" & mysql5 & "'"
            Trs.Open(FldSno, P_Cnn, 3, 2)
            tmprint = Trs.RecordCount
            If tmprint = 0 Then
                Trs.AddNew()
                Trs.Fields("Sno").Value = mysql5
                Trs.Fields("No").Value = tmpintsno
                Trs.Fields("Name").Value = Tbl
                Trs.Fields("CL").Value = UserCL
                Tsno = "" : Tsno = Trs.Fields("Date").Name
                If Tsno.ToString.Trim <> "" Then
                    Trs.Fields("Date").Value = Format(Today, "dd/MM/yyyy")
                    Trs.Fields("Time").Value = Format(TimeOfDay, "hh:mm:ss tt")
                End If
                If SK_StrSnoExist(mysql5, "Sno", "XXX", P_Cnn) = False Then
                    On Error GoTo ERR_LABEL
                    Trs.Update()
                    JK_NewMultiIntSNo = tmpintsno
                    If Not Trs Is Nothing Then Trs.Close()
                    Exit Function
                Else
                    Trs.CancelUpdate()
                    If Not Trs Is Nothing Then Trs.Close()
                    GoTo Tsno_DuplicateRecord
                End If
            Else
                If Not Trs Is Nothing Then Trs.Close()
                GoTo Tsno_DuplicateRecord
            End If
        End If
        Trs.CancelUpdate()
        If Not Trs Is Nothing Then Trs.Close()
        varX = Nothing
        Tsno = Nothing
        tmprint = Nothing
        mysql5 = Nothing
        j = Nothing
        tmpintsno = Nothing
        Mdt = Nothing
        UserCL = Nothing
        Ucl = Nothing
        Trs = Nothing
        MaxSql = Nothing
        strSql = Nothing
        Ustr = Nothing
        FldSno = Nothing


    End Function
    ''' <summary>
    ''' Filters a navigation key by the operator's rights and returns either KeyCode or 0 to block
    ''' it. The rights string is the Tag of the first Accept, Modify or Delete button inside a Panel
    ''' or GroupBox directly on the form. It is also returned through Rk_right. Example: a Tag
    ''' containing "Entry" turns Insert into 0.
    ''' </summary>
    Public Function JK_RightsKeyValidate(ByRef P_Frm As Form, ByRef KeyCode As Object, Optional ByRef P_LastModify As Boolean = False, Optional ByRef Rk_right As String = "")

        On Error Resume Next
        Dim Trs As ADODB.Recordset, Rstr As String
        Dim tmpRights As Object = Nothing
        Dim Cntl As Control, MyCntl As Control
        For Each Cntl In P_Frm.Controls
            ' Only one level of Panel or GroupBox children is searched. Buttons placed directly on
            ' the form or nested deeper are not seen.
            If TypeOf Cntl Is Panel Or TypeOf Cntl Is GroupBox Then
                For Each MyCntl In Cntl.Controls

                    If TypeOf MyCntl Is Button Then
                        If MyCntl.Text = "&Accept" Or MyCntl.Text = "&Modify" Or MyCntl.Text = "&Delete" Or MyCntl.Text = "Accept" Or MyCntl.Text = "Modify" Or MyCntl.Text = "Delete" Then
                            tmpRights = MyCntl.Tag
                            ' The search stops at the first matching button whose Tag is set. The
                            ' outer loop checks the same value to stop too.
                            If tmpRights <> Nothing Then
                                Exit For
                            End If
                        End If
                    End If

                Next
            End If
            If tmpRights <> Nothing Then Exit For
        Next
        Rk_right = tmpRights
        JK_RightsKeyValidate = KeyCode
        Trs = New ADODB.Recordset
        Rstr = "Select * From Operator Where Ltrim(Rtrim(UserName)) = '" & Replace(LoginOperator.Trim, "'", "''") & "'"
        ' The Operator row is read over the shared common.G_Con connection, not over the caller's
        ' connection.
        Trs.Open(Rstr, common.G_Con, 3, -1)
        ' An operator without ViewRecords permission, on a form whose rights mention Modify,
        ' cannot browse with PgUp, PgDown, F2, Up or Down.
        If Trs.Fields("ViewRecords").Value = False Then
            If InStr(tmpRights, "Modify", CompareMethod.Text) > 0 Then
                If KeyCode = Keys.PageUp Then JK_RightsKeyValidate = 0
                If KeyCode = Keys.PageDown Then JK_RightsKeyValidate = 0
                If KeyCode = Keys.F2 Then JK_RightsKeyValidate = 0
                If KeyCode = Keys.Up Then JK_RightsKeyValidate = 0
                If KeyCode = Keys.Down Then JK_RightsKeyValidate = 0
            End If
        End If

        ' Operators flagged Lastmodify lose F2. The flag also goes back through P_LastModify so
        ' JK_PrevMultiStrSno can limit browsing to the latest date.
        If Trs.Fields("Lastmodify").Value = True Then
            If KeyCode = Keys.F2 Then JK_RightsKeyValidate = 0
            P_LastModify = True
        End If
        ' InStr with text comparison makes the rights match case-insensitive.
        If InStr(tmpRights, "Entry", CompareMethod.Text) > 0 Then
            If KeyCode = Keys.Insert Then JK_RightsKeyValidate = 0
        End If
        If Not Trs Is Nothing Then Trs.Close()
        tmpRights = Nothing
        Cntl = Nothing
        MyCntl = Nothing
        Trs = Nothing
        Rstr = Nothing
    End Function
    ''' <summary>
    ''' Decides whether the operator may act on a record dated P_Date in table P_Tbl. Operators with
    ''' Lastmodify False always may. Operators with Lastmodify True may only when P_Date equals the
    ''' table's latest P_Dfd value. If the operator has no row, or the date is blank, the result
    ''' stays False. Example: a Lastmodify operator gets False for any row dated earlier than the
    ''' newest one.
    ''' </summary>
    Public Function JK_DateWiseRights(ByVal P_Operator As Object, ByVal P_Tbl As Object, ByVal P_Dfd As Object, ByVal P_Date As Object, ByVal P_Frm As Object, ByVal P_Con As ADODB.Connection) As Boolean
        On Error Resume Next

        ' Both dates are normalised to dd/MM/yyyy, so any time part is ignored when they are
        ' compared.
        P_Date = Format(CDate(P_Date), "dd/MM/yyyy")
        Dim Trs As ADODB.Recordset, Rs As Integer, MdtSql As String, MDT As String
        Dim VSql As String
        Trs = New ADODB.Recordset
        JK_DateWiseRights = False
        MdtSql = "Select Max(" & P_Dfd & ") As Mdt From " & P_Tbl & ""
        ' Cursor type 2 is a dynamic cursor. Only the single maximum value is read from it.
        Trs.Open(MdtSql, P_Con, 2, -1)
        If IsDate(Trs.Fields("Mdt").Value) Then
            MDT = Format(CDate(Trs.Fields("Mdt").Value), "dd/MM/yyyy")
        Else
            MDT = ""
        End If
        If Not Trs Is Nothing Then Trs.Close()
        If P_Date.ToString.Trim <> "" Then
            VSql = "Select * From Operator Where Ltrim(Rtrim(Username)) = '" & Replace(P_Operator.ToString.Trim, "'", "''") & "'"
            Trs.Open(VSql, common.G_Con, 3, -1)
            Rs = Trs.RecordCount
            If Rs > 0 Then
                If Trs.Fields("Lastmodify").Value = True Then
                    If CDate(P_Date) = CDate(MDT) Then
                        JK_DateWiseRights = True
                    End If
                Else
                    JK_DateWiseRights = False
                End If
                ' This second test alone grants access to operators without Lastmodify,
                ' independent of the date test above.
                If Trs.Fields("Lastmodify").Value = False Then
                    JK_DateWiseRights = True
                End If
            End If

            If Not Trs Is Nothing Then Trs.Close()
        End If
' Reached by normal fall-through only, as the cleanup before returning.
err_handler:
        Rs = Nothing
        MDT = Nothing
        Trs = Nothing
        MdtSql = Nothing
        VSql = Nothing
        Exit Function
    End Function
   
    ''' <summary>
    ''' Appends the text box entry to the list and stores the number box's value as the item's data,
    ''' for JK_RemoveListItem to read back. Blank text is ignored, and text already in the list
    ''' (compared case-insensitively) raises a message instead.
    ''' </summary>
    Public Function JK_AddAccountItems(ByRef P_lst As ListBox, ByRef P_cmb As TextBox, ByRef P_Nbox As TextBox)
        On Error Resume Next
        Dim j As Integer

        If Not P_cmb.Text = "" Then
            If JK_ExistsinList(P_cmb.Text, P_lst) Then
                MsgBox("Duplicate Not Allowed ???", MsgBoxStyle.Information)
            Else
                With P_lst
                    j = .Items.Count
                    .Items.Insert(j, P_cmb.Text)
                    ' SetItemData from the VB6 compatibility library attaches Val of the number
                    ' box to the new item. Non-numeric text gives 0.
                    SetItemData(P_lst, j, Val(P_Nbox.Text))
                End With
                P_cmb.Text = ""
                P_cmb.Focus()
            End If
        End If
        j = Nothing
        Exit Function
    End Function
    ''' <summary>
    ''' Linear search comparing upper-cased text, so "cash" matches "CASH". The result is False for
    ''' an empty list.
    ''' </summary>
    Public Function JK_ExistsinList(ByRef P_Txt As String, ByRef P_lst As ListBox) As Boolean
        On Error Resume Next
        Dim j As Integer
        JK_ExistsinList = False
        For j = 0 To P_lst.Items.Count - 1
            If P_Txt.ToUpper = GetItemString(P_lst, j).ToUpper Then
                JK_ExistsinList = True : Exit For
            End If
        Next
        j = Nothing
        Exit Function
    End Function
    Public Function JK_CenterForm(ByRef P_Frm As Form)
        On Error Resume Next
        Exit Function
    End Function
    ''' <summary>
    ''' Reverse of JK_AddAccountItems: the selected item's text and stored number go back into the
    ''' two boxes for editing, the item leaves the list and focus returns to the text box.
    ''' </summary>
    Public Function JK_RemoveListItem(ByRef P_lst As ListBox, ByRef P_cmb As TextBox, ByRef P_Nbox As TextBox)
        On Error Resume Next
        Dim j As Integer = P_lst.SelectedIndex
        P_cmb.Text = GetItemString(P_lst, j)
        P_Nbox.Text = GetItemData(P_lst, j).ToString
        P_lst.Items.RemoveAt(j)
        P_cmb.Focus()
        j = Nothing
        Exit Function
    End Function
    ''' <summary>
    ''' True when table P_Tbl already has a row whose P_RName equals P_Rvalue but whose P_Intfield
    ''' number differs from P_Intvalue. Example: name "Cash" stored under 5 gives True when the
    ''' record being edited is 7, and False when it is 5. Only the first matching row is compared.
    ''' </summary>
    Private Function JK_DuplicateRecord(ByRef P_Intfield As String, ByRef P_RName As String, ByRef P_Tbl As String, ByRef P_Intvalue As String, ByRef P_Rvalue As String) As Boolean
        On Error Resume Next
        Dim Snostr As String, j As Integer, Trs As ADODB.Recordset, PCnn As ADODB.Connection, myStr As String
        Trs = New ADODB.Recordset : PCnn = New ADODB.Connection
        JK_DuplicateRecord = False
        ' A separate connection is opened from the shared connection string and closed again
        ' before returning.
        PCnn.ConnectionString = common.G_Con.ConnectionString
        PCnn.Open("", , ,)
        myStr = "Select " & P_Intfield & " from " & P_Tbl & " Where " & P_RName & " = '" & Replace(P_Rvalue, "'", "''") & "'"
        Trs.Open(myStr, PCnn, 3, -1)
        j = Trs.RecordCount
        If j > 0 Then
            Snostr = CStr(Trs.Fields(0).Value)
            If Val(Snostr) <> Val(P_Intvalue) Then
                JK_DuplicateRecord = True
            End If
        End If
        If Not Trs Is Nothing Then Trs.Close()
        If PCnn.State = 1 Then PCnn.Close()
        Snostr = Nothing : j = Nothing : Trs = Nothing : PCnn = Nothing : myStr = Nothing
        Exit Function
err_handler:
    End Function
    ''' <summary>
    ''' Navigation for serials made of a text prefix and a number, such as prefix "INV" with
    ''' "INV12". The keys work as in JK_PrevMultiIntSno, but rows are limited to the prefix and
    ''' ordered by length and then text. The filtered key goes back only through the ByRef KeyCode,
    ''' because the function's own value is never set.
    ''' </summary>
    Public Function JK_PrevMultiStrSno(ByRef KeyCode As Short, _
                ByRef P_Nbox As TextBox, _
                ByRef P_Prf As String, _
                ByRef Fd1 As String, _
                ByRef Fd2 As String, _
                ByRef Tbl As String, _
                ByRef Pccn As ADODB.Connection, _
                Optional ByRef P_Date As Date = Nothing, _
                Optional ByRef DFd As String = "", _
                Optional ByRef P_Startno As Integer = 0, _
                Optional ByRef P_Insert As Integer = 0, _
                Optional ByRef P_SearchAll As Integer = 0)
        On Error GoTo ERR_COMBO_JUMPS
        Dim StrSno As String, PrfLen As Integer, LenofPrf As Integer, OldTbale As String
        Dim Trs As ADODB.Recordset, Mdt As Object, FldMdt As Object
        Dim mysql As String, mysql1 As String, mysql2 As String, mysql3 As String, mysql4 As String, mysql5 As String, mysql6 As String, mysql7 As String

        Dim RecordCount As Integer
        Dim DcrCount As Integer
        Dim RsCount As Integer
        Dim findString As String
        Dim Pre_Rights As String = "", LastModify As Boolean = False
        KeyCode = JK_RightsKeyValidate(P_Nbox.FindForm, KeyCode, LastModify, Pre_Rights) 'Validate Access Rights

        Trs = New ADODB.Recordset


        PrfLen = P_Prf.Trim.Length
        OldTbale = P_Prf & "%"
        LenofPrf = P_Prf.Trim.Length + 1
        Dim StringLen As Integer
        StringLen = P_Nbox.Text.Trim.Length
        ' StrSno is the part after the prefix. Example: "INV12" with prefix "INV" gives "12".
        ' LenofPrf 4 is where Mid starts reading the number in the stored values.
        StrSno = Right(P_Nbox.Text, StringLen - PrfLen)
        ' This subquery gives the prefix's latest date. It is added to each row as the Mdt column,
        ' so Lastmodify operators can be held to that date.
        mysql7 = "Select Max(" & DFd & ") From " & Tbl & " Where " & Fd1 & " Like '" & OldTbale & "'"
        If KeyCode = 33 Or KeyCode = 38 Then
            ' Keyed navigation is used unless the prefix is blank and P_SearchAll is nonzero. In
            ' that case the whole prefix set is opened and the cursor is positioned with Find.
            If P_Prf.Trim <> "" Or P_SearchAll = 0 Then


                If Not DFd.Trim = "" Then
                    ' Ordering by length before text keeps numeric order for equal prefixes.
                    ' Example: "INV9" (length 4) sorts before "INV10" (length 5), although "INV10"
                    ' is smaller as text.
                    mysql = "Select Top 10 [" & Fd1 & "]," & DFd & ",(" & mysql7 & ") As Mdt From " & Tbl & " Where [" & Fd1 & "] Like '" & OldTbale & "' And Val(mid([" & Fd1 & "]," & LenofPrf & ")) < (" & Val(StrSno) & ") And [" & Fd1 & "] is not null Group By [" & Fd1 & "]," & DFd & " Order By " & DFd & " DESC,Len([" & Fd1 & "]) DESC,[" & Fd1 & "] DESC"
                    Trs.Open(mysql, Pccn, 3, -1)
                Else
                    mysql1 = "Select Top 10 [" & Fd1 & "] From " & Tbl & " Where [" & Fd1 & "] Like '" & OldTbale & "' And Val(mid([" & Fd1 & "]," & LenofPrf & ")) < (" & Val(StrSno) & ") And [" & Fd1 & "] is not null Order By Len([" & Fd1 & "]) DESC,[" & Fd1 & "] DESC"
                    Trs.Open(mysql1, Pccn, 3, -1)
                End If
                ' PgUp moves to the tenth row or the last available one. Up keeps the first,
                ' nearest row.
                If KeyCode = 33 And Not Trs.EOF Then Trs.MoveLast()
            Else
                If Not DFd.Trim = "" Then
                    mysql2 = "Select [" & Fd1 & "]," & DFd & ",(" & mysql7 & ") As Mdt From " & Tbl & " Where " & Fd1 & " Like '" & OldTbale & "' Group By [" & Fd1 & "]," & DFd & " Order By " & DFd & ",Len(" & Fd1 & ")," & Fd1 & ""
                    Trs.Open(mysql2, Pccn, 3, -1)
                Else
                    mysql3 = "Select * From " & Tbl & " Where " & Fd1 & " Like '" & OldTbale & "' Order By Len(" & Fd1 & ")," & Fd1 & ""
                    Trs.Open(mysql3, Pccn, 3, -1)
                End If

                RecordCount = Trs.RecordCount
                ' Find places the cursor on the first row matching the box text followed by any
                ' characters. PgUp then steps back up to ten rows, and Up steps back one. Up takes
                ' the last row if Find reached EOF.
                findString = Replace(P_Nbox.Text, "'", "''") & "*"
                Trs.Find(Fd1 & " Like '" & findString & "'")
                If KeyCode = 33 Then
                    Do Until Trs.BOF
                        DcrCount = DcrCount + 1
                        Trs.MovePrevious()
                        If DcrCount = 10 Then
                            Exit Do
                        End If
                    Loop
                Else
                    If Not Trs.EOF Then
                        Trs.MovePrevious()
                    Else
                        Trs.MoveLast()
                    End If

                End If
            End If
            ' If stepping back stops at BOF, EOF is False but reading the fields raises an error.
            ' ERR_COMBO_JUMPS then handles it by moving to the first row.
            If Not Trs.EOF Then
                If Not DFd.Trim = "" Then
                    Mdt = Trs.Fields(DFd).Value : FldMdt = Trs.Fields("Mdt").Value
                    ' A Lastmodify operator moves only to rows whose date equals the prefix's
                    ' latest date. Rows on other dates leave the box unchanged.
                    If LastModify = True And CDate(Mdt) = CDate(FldMdt) Then
                        If Trs.Fields(Fd1).Value.ToString <> "" Then
                            ' The box takes the row only when its first characters match the
                            ' prefix case-insensitively.
                            If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                                P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                            End If
                        End If
                    ElseIf LastModify = True And CDate(Mdt) <> CDate(FldMdt) Then
                    ElseIf LastModify = False Then
                        If Trs.Fields(Fd1).Value.ToString <> "" Then
                            If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                                P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                            End If
                        End If
                    End If
                Else
                    If Trs.Fields(Fd1).Value.ToString <> "" Then
                        If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                            P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                        End If
                    End If
                End If
            End If
            If Not Trs Is Nothing Then Trs.Close()
        ElseIf KeyCode = 34 Or KeyCode = 40 Then
            If P_Prf.Trim <> "" Or P_SearchAll = 0 Then


                If Not DFd.Trim = "" Then
                    mysql4 = "Select Top 10 [" & Fd1 & "]," & DFd & ",(" & mysql7 & ") As Mdt From " & Tbl & " Where [" & Fd1 & "] Like '" & OldTbale & "' And Val(mid([" & Fd1 & "]," & LenofPrf & ")) > (" & Val(StrSno) & ") And [" & Fd1 & "] is not null Group By [" & Fd1 & "]," & DFd & " Order By " & DFd & ",Len([" & Fd1 & "])," & "[" & Fd1 & "]"
                    Trs.Open(mysql4, Pccn, 3, -1)
                Else
                    mysql5 = "Select Top 10 [" & Fd1 & "] From " & Tbl & " Where [" & Fd1 & "] Like '" & OldTbale & "' And Val(mid([" & Fd1 & "]," & LenofPrf & ")) > (" & Val(StrSno) & ") And [" & Fd1 & "] is not null Order By Len([" & Fd1 & "])," & "[" & Fd1 & "]"
                    Trs.Open(mysql5, Pccn, 3, -1)
                End If
                If KeyCode = 34 And Not Trs.EOF Then Trs.MoveLast()
            Else
                If Not DFd.Trim = "" Then
                    mysql6 = "Select [" & Fd1 & "]," & DFd & ",(" & mysql7 & ") As Mdt From " & Tbl & " Where " & Fd1 & " Like '" & OldTbale & "' Group By [" & Fd1 & "]," & DFd & " Order By " & DFd & ",Len(" & Fd1 & ")," & Fd1 & ""
                    Trs.Open(mysql6, Pccn, 3, -1)
                Else
                    mysql3 = "Select * From " & Tbl & " Where " & Fd1 & " Like '" & OldTbale & "' Order By Len(" & Fd1 & ")," & Fd1 & ""
                    Trs.Open(mysql3, Pccn, 3, -1)
                End If
                findString = Replace(P_Nbox.Text, "'", "''") & "*"
                Trs.Find(Fd1 & " Like '" & findString & "'")
                If KeyCode = 34 Then
                    ' PgDown steps forward up to ten rows from the found position. If that reaches
                    ' EOF, the check below skips the update and the box keeps its value.
                    Do Until Trs.EOF
                        DcrCount = DcrCount + 1
                        Trs.MoveNext()
                        If DcrCount = 10 Then
                            Exit Do
                        End If
                    Loop
                Else
                    If Not Trs.EOF Then
                        Trs.MoveNext()
                    End If

                End If
            End If
            If Not Trs.EOF Then
                If Not DFd.Trim = "" Then
                    Mdt = Trs.Fields(DFd).Value : FldMdt = Trs.Fields("Mdt").Value

                    If LastModify = True And CDate(Mdt) = CDate(FldMdt) Then
                        If Trs.Fields(Fd1).Value.ToString <> "" Then
                            If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                                P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                            End If
                        End If
                    ElseIf LastModify = True And CDate(Mdt) <> CDate(FldMdt) Then
                    ElseIf LastModify = False Then
                        If Trs.Fields(Fd1).Value.ToString <> "" Then
                            If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                                P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                            End If
                        End If
                    End If

                Else
                    If Trs.Fields(Fd1).Value.ToString <> "" Then
                        If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                            P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                        End If
                    End If
                End If
            End If
            If Not Trs Is Nothing Then Trs.Close()
        ElseIf KeyCode = 45 Then
            If P_Insert = 0 Then
                ' Insert asks SK_NewMultiSeriesNo for the next serial of this prefix, with
                ' P_Startno passed through, unless P_Insert is nonzero.
                P_Nbox.Text = SK_NewMultiSeriesNo(P_Prf, Fd1, Tbl, Pccn, P_Date, DFd, P_Startno)
            End If
            Exit Function
        Else
            Trs = New ADODB.Recordset
            If Not DFd.Trim = "" Then
                ' For other keys with a date field, the exact record in the box is read so that
                ' its date goes through JK_DateWiseRights.
                mysql4 = "Select [" & Fd1 & "]," & DFd & ",(" & mysql7 & ") As Mdt From " & Tbl & " Where [" & Fd1 & "] = '" & Replace(P_Nbox.Text, "'", "''") & "' Group By [" & Fd1 & "]," & DFd
                Trs.Open(mysql4, Pccn, 3, -1)
                RsCount = Trs.RecordCount
                If RsCount > 0 Then

                    If JK_DateWiseRights(LoginOperator, Tbl, DFd, Trs.Fields(DFd).Value, P_Nbox.FindForm, Pccn) Then
                    Else
                    End If
                Else

                End If
                If Not Trs Is Nothing Then Trs.Close()
            Else
                If InStr(Pre_Rights, "Modify", CompareMethod.Text) > 0 Then
                ElseIf InStr(Pre_Rights, "Entry", CompareMethod.Text) > 0 Then
                End If
            End If

            Exit Function
        End If
        Exit Function

' Entered when field access fails at a recordset boundary. From BOF it moves to the first row, and
' otherwise to the last, then applies the same prefix and Lastmodify checks to that row.
ERR_COMBO_JUMPS:
        If Trs.BOF And Not Trs.EOF Then
            Trs.MoveFirst()
        Else
            Trs.MoveLast()
        End If
        If Not Trs.EOF Then
            If Not DFd.Trim = "" Then
                Mdt = Trs.Fields(DFd).Value : FldMdt = Trs.Fields("Mdt").Value
                If LastModify = True And CDate(Mdt) = CDate(FldMdt) Then
                    If Trs.Fields(Fd1).Value.ToString <> "" Then
                        If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                            P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                        End If
                    End If

                ElseIf LastModify = False Then
                    If Trs.Fields(Fd1).Value.ToString <> "" Then
                        If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                            P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                        End If
                    End If

                End If
            Else
                If Trs.Fields(Fd1).Value.ToString <> "" Then
                    If Left(Trs.Fields(Fd1).Value.ToString, PrfLen).ToUpper = P_Prf.ToUpper Then
                        P_Nbox.Text = Trs.Fields(Fd1).Value.ToString
                    End If
                End If
            End If
        End If
        If Not Trs Is Nothing Then Trs.Close()
    End Function

    ''' <summary>
    ''' Key dispatcher for the dictionary popup on a text control. Sft supplies the Control, Alt and
    ''' Shift states, and the form name loses its last two characters before use. Example: a form
    ''' named "OrderFm" is looked up as "Order".
    ''' </summary>
    Public Sub GetNMaster(ByRef KCode As Object, ByRef Sft As Object, ByRef TForm As Object, ByRef Tcontrol As Object)
        On Error Resume Next
        '*****************************************************************************************
        'KCode=KeyCode,Tform=ActiveForm,Tcontrol=Textcontrol
        '*****************************************************************************************
        Sk_FrmNmaster = New Sk_FrmNmasterJK
        ' Ctrl+F2 is tested before Alt+F2, so Ctrl+Alt+F2 opens the form-wide list. Plain F2 (no
        ' Shift) opens the list for this form and control.
        If KCode = Keys.F2 And Sft.Control = True Then
            Tcontrol.Text = NMasterCallForm_PMS(Mid(TForm.Name, 1, TForm.Name.Length - 2), Tcontrol.Name, Tcontrol.Text, Tcontrol.SelectedText.ToString.Length)

            Tcontrol.SelectAll()
            Tcontrol.Focus()
        ElseIf KCode = Keys.F2 And Sft.Alt = True Then
            Tcontrol.Text = NMasterCallAll_PMS(Mid(TForm.Name, 1, TForm.Name.Length - 2), Tcontrol.Name, Tcontrol.Text, Tcontrol.SelectedText.ToString.Length)
            Tcontrol.SelectAll()
            Tcontrol.Focus()
        ElseIf KCode = Keys.F2 And Sft.Shift = False Then
            Tcontrol.Text = NMasterCall_PMS(Mid(TForm.Name, 1, TForm.Name.Length - 2), Tcontrol.Name, Tcontrol.Text, Tcontrol.SelectedText.ToString.Length)
            Tcontrol.SelectAll()
            Tcontrol.Focus()
        ElseIf KCode = Keys.Insert And Sft.Shift = False Then
            ' Insert saves non-blank control text to the dictionary through SK_Savenmasterdetail.
            If Tcontrol.Text.TRIM = "" Then Exit Sub
            Call SK_Savenmasterdetail(Mid(TForm.Name, 1, TForm.Name.Length - 2), Tcontrol.Name, Tcontrol.Text)
            Tcontrol.Focus()
        ElseIf KCode = Keys.D And Sft.Control = True Then
            Tcontrol.Text = NMasterCallAll_Master(Mid(TForm.Name, 1, TForm.Name.Length - 2), Tcontrol.Name, Tcontrol.Text, Tcontrol.SelectedText.ToString.Length)
            Tcontrol.SelectAll()
            Tcontrol.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Records the form and control names in the shared Frmname and Ctlname, fills the grid with
    ''' the form's entries and marks the current text with SK_Resetgridtext. The modal dialog is
    ''' then shown. The chosen entry replaces the text when part of it was selected (Stx &gt; 0),
    ''' and otherwise is appended after a space.
    ''' </summary>
    Public Function NMasterCallForm_PMS(ByRef frm As Object, ByRef Ctl As Object, ByRef Ttx As Object, ByRef Stx As Object)

        On Error Resume Next
        Dim NselVal As String = ""
        Frmname = frm : Ctlname = Ctl : Dim TmpCnt As Integer, Ctl_String As String
        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            Ctl_String = Ttx
            Call SK_NM_NmasterGridform()
            Sk_ModSelection.SK_Resetgridtext(common.Sk_FrmNmaster.MSHFlexGrid1, Ctl_String)
            .ShowDialog()
        End With
        TmpCnt = common.Sk_FrmNmaster.MSHFlexGrid1.Row
        ' A pick is read from the grid's current row only when the dialog's TextBox1 holds
        ' something other than 0.
        If Not common.Sk_FrmNmaster.TextBox1.Text = 0 Then NselVal = common.Sk_FrmNmaster.MSHFlexGrid1.get_TextMatrix(TmpCnt, 0)
        If Val(Stx) > 0 And NselVal.Trim.Length > 0 Then
            NMasterCallForm_PMS = NselVal
        Else
            ' Example: text "Paid", no selection and a pick of "by cheque" give "Paid by cheque".
            ' With no pick the result is "Paid " and a trailing space.
            If Ttx = "" Then
                NMasterCallForm_PMS = NselVal
            Else
                NMasterCallForm_PMS = Ttx + " " + NselVal
            End If

        End If
        NselVal = Nothing : TmpCnt = Nothing : Ctl_String = Nothing
        Exit Function
    End Function
    ''' <summary>
    ''' Fills the shared grid with every Ndetail saved for the current Frmname, regardless of
    ''' control.
    ''' </summary>
    Public Sub SK_NM_NmasterGridform()
        On Error Resume Next
        Dim Cnt As Integer, Mastercnt As Integer, i As Integer, localcount As Integer, totalcount As Integer
        Dim MySql As String

        Dim MyTable As ADODB.Recordset : MyTable = New ADODB.Recordset
        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            .Label1.Text = ""
            Call SK_NM_Resizenmastergrid("User's Dictionary Detail On Form")

            ' Frmname must have been set by the caller before this runs.
            MySql = "Select Ndetail From NMaster Where FName = '" & Replace(CStr(Frmname), "'", "''") & "' Order by Ndetail"


            MyTable.Open(MySql, common.G_Con, 3, -1)
            Cnt = MyTable.RecordCount
            If Cnt > 0 Then
                ' After resizing, the grid has a header row and one data row, so rows start at
                ' index 1. Example: 3 entries give 4 rows, with data in rows 1 to 3.
                localcount = .MSHFlexGrid1.Rows - 1 : Mastercnt = MyTable.RecordCount
                totalcount = localcount + Mastercnt
                .MSHFlexGrid1.Rows = totalcount
                i = localcount
                Do While Not MyTable.EOF
                    .MSHFlexGrid1.set_TextMatrix(i, 0, MyTable.Fields(0).Value)
                    MyTable.MoveNext()
                    i = i + 1
                Loop
            End If

            If Not MyTable Is Nothing Then MyTable.Close()
            .MSHFlexGrid1.CellBackColor = ColorTranslator.FromOle(65280)

        End With
        Cnt = Nothing : Mastercnt = Nothing : i = Nothing : localcount = Nothing : totalcount = Nothing : MySql = Nothing
        MyTable = Nothing
    End Sub
    ''' <summary>
    ''' Same flow as NMasterCallForm_PMS but lists the master entries. This function sets no On
    ''' Error, so errors reach the caller.
    ''' </summary>
    Public Function NMasterCallAll_Master(ByRef frm As Object, ByRef Ctl As Object, ByRef Ttx As Object, ByRef Stx As Object)
        Dim NselVal As String = ""
        Frmname = frm : Ctlname = Ctl : Dim TmpCnt As Integer, Ctl_String As String
        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            Ctl_String = Ttx
            Call SK_NM_NmasterGridAll_Master()

            Sk_ModSelection.SK_Resetgridtext(common.Sk_FrmNmaster.MSHFlexGrid1, Ctl_String)
            .ShowDialog()
        End With
        TmpCnt = common.Sk_FrmNmaster.MSHFlexGrid1.Row
        If Not common.Sk_FrmNmaster.TextBox1.Text = 0 Then NselVal = common.Sk_FrmNmaster.MSHFlexGrid1.get_TextMatrix(TmpCnt, 0)
        If Val(Stx) > 0 And NselVal.Trim.Length > 0 Then
            NMasterCallAll_Master = NselVal
        Else
            If Ttx = "" Then
                NMasterCallAll_Master = NselVal
            Else
                NMasterCallAll_Master = Ttx + " " + NselVal
            End If

        End If
        NselVal = Nothing : TmpCnt = Nothing : Ctl_String = Nothing
        Exit Function
    End Function
    Public Sub SK_NM_NmasterGridAll_Master()
        On Error Resume Next
        Dim Cnt As Integer, Mastercnt As Integer, i As Integer, localcount As Integer, totalcount As Integer
        Dim MyTable As ADODB.Recordset, MySql As String
        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            .Label1.Text = ""
            Call SK_NM_Resizenmastergrid("User's Dictionary Detail Master")


            MyTable = New ADODB.Recordset

            ' The master list and the "All" list split NMaster at this sno value: this one takes
            ' sno 50001 and above.
            MySql = "Select Ndetail From NMaster where sno >=50001 Order by Ndetail"
            MyTable.Open(MySql, G_Con, 3, -1)
            Cnt = MyTable.RecordCount

            ' On an empty result MoveFirst fails, and the error is skipped.
            MyTable.MoveFirst()
            If Cnt > 0 Then
                localcount = .MSHFlexGrid1.Rows - 1 : Mastercnt = MyTable.RecordCount
                totalcount = localcount + Mastercnt
                .MSHFlexGrid1.Rows = totalcount
                i = localcount
                Do While Not MyTable.EOF
                    .MSHFlexGrid1.set_TextMatrix(i, 0, MyTable.Fields(0).Value)
                    MyTable.MoveNext()
                    i = i + 1
                Loop
            End If

            If Not MyTable Is Nothing Then MyTable.Close()
            .MSHFlexGrid1.CellBackColor = ColorTranslator.FromOle(65280)
        End With
        Cnt = Nothing : Mastercnt = Nothing : i = Nothing : localcount = Nothing : totalcount = Nothing : MySql = Nothing
        MyTable = Nothing
    End Sub
    ''' <summary>
    ''' Fills the grid with the entries saved for the current form and control pair by binding the
    ''' recordset to the grid. Sorting is switched off while loading and switched on again
    ''' afterwards.
    ''' </summary>
    Public Sub SK_NM_NmasterGrid()
        On Error Resume Next
        Dim FrmStr As String, CtlStr As String
        FrmStr = Frmname : CtlStr = Ctlname
        Dim Tmpstr As String
        Dim Trs As ADODB.Recordset
        With Sk_FrmNmaster

            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
        End With
        With Sk_FrmNmaster
            .Label1.Text = ""
            SK_NM_Resizenmastergrid("User's Dictionary Detail For Box")
            With .MSHFlexGrid1
                .Sort = 0
                .Rows = 2
                .Cols = 1
                .FixedRows = 1

                Trs = New ADODB.Recordset
                Tmpstr = "Select Ndetail From NMaster Where FName = '" & Replace(FrmStr, "'", "''") & "' and LName = '" & Replace(CtlStr, "'", "''") & "' order by Ndetail"
                Trs.Open(Tmpstr, common.G_Con, 2, -1)
                ' With no matches the grid keeps the two-row layout from the resize, with one
                ' empty data row.
                If Not Trs.EOF Then .Recordset = Trs
                If Trs IsNot Nothing Then Trs.Close()
                .set_ColWidth(0, 8300)
                ' This heading replaces the title that SK_NM_Resizenmastergrid wrote into the
                ' header cell.
                .set_TextMatrix(0, 0, "N. Detail")
                .FixedRows = 1
                .FixedCols = 0
                .Sort = 1
                .Focus()
                .CellBackColor = ColorTranslator.FromOle(65280)
            End With
            Trs = Nothing
        End With
        Tmpstr = Nothing : FrmStr = Nothing : CtlStr = Nothing
    End Sub
    ''' <summary>
    ''' Same flow as NMasterCallForm_PMS but with the form-and-control list. If the dialog closes
    ''' with the header row (row 0) current, the original text comes back unchanged.
    ''' </summary>
    Public Function NMasterCall_PMS(ByRef frm As Object, ByRef Ctl As Object, ByRef Ttx As Object, ByRef Stx As Object)
        On Error Resume Next
        Dim NselVal As String = ""
        Frmname = frm : Ctlname = Ctl : Dim TmpCnt As Integer, Ctl_String As String

        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            Ctl_String = Ttx
            Call SK_NM_NmasterGrid()
            Sk_ModSelection.SK_Resetgridtext(common.Sk_FrmNmaster.MSHFlexGrid1, Ctl_String)
            .ShowDialog()
        End With
        TmpCnt = common.Sk_FrmNmaster.MSHFlexGrid1.Row
        If Not common.Sk_FrmNmaster.TextBox1.Text = 0 Then NselVal = common.Sk_FrmNmaster.MSHFlexGrid1.get_TextMatrix(TmpCnt, 0)
        If TmpCnt > 0 Then
            If Val(Stx) > 0 And NselVal.Trim.Length > 0 Then
                NMasterCall_PMS = NselVal
            Else
                If Ttx = "" Then
                    NMasterCall_PMS = NselVal
                Else
                    NMasterCall_PMS = Ttx + " " + NselVal
                End If
            End If
        Else
            NMasterCall_PMS = Ttx
        End If
        NselVal = Nothing : TmpCnt = Nothing : Ctl_String = Nothing
        Exit Function
    End Function
    ''' <summary>
    ''' Same flow as NMasterCallForm_PMS but with the list of entries at or below the sno threshold.
    ''' </summary>
    Public Function NMasterCallAll_PMS(ByRef frm As Object, ByRef Ctl As Object, ByRef Ttx As Object, ByRef Stx As Object)
        On Error Resume Next
        Dim NselVal As String = ""
        Frmname = frm : Ctlname = Ctl : Dim TmpCnt As Integer, Ctl_String As String
        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            Ctl_String = Ttx
            Call SK_NM_NmasterGridAll()

            Sk_ModSelection.SK_Resetgridtext(common.Sk_FrmNmaster.MSHFlexGrid1, Ctl_String)
            .ShowDialog()
        End With
        TmpCnt = common.Sk_FrmNmaster.MSHFlexGrid1.Row
        If Not common.Sk_FrmNmaster.TextBox1.Text = 0 Then NselVal = common.Sk_FrmNmaster.MSHFlexGrid1.get_TextMatrix(TmpCnt, 0)
        If Val(Stx) > 0 And NselVal.Trim.Length > 0 Then
            NMasterCallAll_PMS = NselVal
        Else
            If Ttx = "" Then
                NMasterCallAll_PMS = NselVal
            Else
                NMasterCallAll_PMS = Ttx + " " + NselVal
            End If

        End If
        NselVal = Nothing : TmpCnt = Nothing : Ctl_String = Nothing
        Exit Function
    End Function
    ''' <summary>
    ''' Resets the shared grid to one column with a header row holding the title SSS and one empty
    ''' data row. The fillers rely on that layout when they compute their start row.
    ''' </summary>
    Public Sub SK_NM_Resizenmastergrid(ByRef SSS)

        On Error Resume Next
        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.Cols = 1
            .MSHFlexGrid1.set_ColWidth(0, 9100)
            .MSHFlexGrid1.set_TextMatrix(0, 0, SSS)
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 0
        End With

    End Sub
    Public Sub SK_NM_NmasterGridAll()
        On Error Resume Next
        Dim Cnt As Integer, Mastercnt As Integer, i As Integer, localcount As Integer, totalcount As Integer
        Dim MyTable As ADODB.Recordset, MySql As String
        MyTable = New ADODB.Recordset
        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            .Label1.Text = ""
            Call SK_NM_Resizenmastergrid("User's Dictionary Detail All")


            ' The "All" list takes sno 50000 and below, the other half of the split used by the
            ' master list.
            MySql = "Select Ndetail From NMaster WHERE SNO <= 50000 Order by Ndetail"
            MyTable.Open(MySql, G_Con, 3, -1)
            Cnt = MyTable.RecordCount

            If Cnt > 0 Then
                localcount = .MSHFlexGrid1.Rows - 1 : Mastercnt = MyTable.RecordCount
                totalcount = localcount + Mastercnt
                .MSHFlexGrid1.Rows = totalcount
                i = localcount
                Do While Not MyTable.EOF
                    .MSHFlexGrid1.set_TextMatrix(i, 0, MyTable.Fields(0).Value)
                    MyTable.MoveNext()
                    i = i + 1
                Loop
            End If

            If Not MyTable Is Nothing Then MyTable.Close()
            .MSHFlexGrid1.CellBackColor = ColorTranslator.FromOle(65280)
        End With
        Cnt = Nothing : Mastercnt = Nothing : i = Nothing : localcount = Nothing : totalcount = Nothing : MySql = Nothing
        MyTable = Nothing
    End Sub

    ''' <summary>
    ''' Opens the form's dictionary list for Tcontrol and writes the combined result, trimmed, back
    ''' into it. The result is combined as in NMasterCallForm_PMS. Frmname must already be set, for
    ''' example by an earlier NMaster call, because the list is filled from it.
    ''' </summary>
    Public Function SK_GetNarration_PMS(ByRef P_Tablename As String, ByRef P_TextField As String, ByRef Tcontrol As Object, ByRef Stx As Object, Optional ByRef P_Ndata As Integer = 0)
        On Error Resume Next
        Dim NselVal As String = ""
        Dim TmpCnt As Integer, Ctl_String As String
        Dim FrmStr As String
        FrmStr = Frmname
        Dim CtlStr As String
        CtlStr = Ctlname
        Dim Tmpstr As String = Tcontrol.Text

        With Sk_FrmNmaster
            .MSHFlexGrid1.BeginInit()
            .MSHFlexGrid1.EndInit()
            Ctl_String = Tmpstr
            Call SK_NM_NmasterGridform()
            Sk_ModSelection.SK_Resetgridtext(common.Sk_FrmNmaster.MSHFlexGrid1, Ctl_String)
            .ShowDialog()
        End With
        TmpCnt = common.Sk_FrmNmaster.MSHFlexGrid1.Row
        If Not common.Sk_FrmNmaster.TextBox1.Text = 0 Then NselVal = common.Sk_FrmNmaster.MSHFlexGrid1.get_TextMatrix(TmpCnt, 0)
        If Val(Stx) > 0 And NselVal.Trim.Length > 0 Then
            SK_GetNarration_PMS = NselVal
        Else
            If Tmpstr = "" Then
                SK_GetNarration_PMS = NselVal
            Else
                SK_GetNarration_PMS = Tmpstr + " " + NselVal
            End If
        End If


        ' Trimming drops the trailing space that remains when something was typed but nothing was
        ' picked.
        Tcontrol.Text = SK_GetNarration_PMS.ToString.Trim
        Tcontrol.SelectAll()
        Tcontrol.Focus()

        NselVal = Nothing : TmpCnt = Nothing : Ctl_String = Nothing
        FrmStr = Nothing : CtlStr = Nothing : Tmpstr = Nothing
    End Function
End Module
