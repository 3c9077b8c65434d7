' Fills the grid dg1 on the passed form with the equipment and remarks of the protocol whose name
' is typed in Text6. One SQL statement joins an equipment query and ten remarks queries with
' UNION, and all of them filter on the same trimmed protocol name. The result is sorted again in
' memory and written row by row into the grid: a "STEP 1" header row, the equipment rows, one
' blank separator row, then the remark rows. Option Compare Text makes the Type string comparisons
' below ignore case.
Option Compare Text

Partial Module SK_ModProdStartBMRdetail
    ''' <summary>
    ''' frm is late bound, so at run time it must expose a dg1 grid and a Text6 text box, or the
    ''' member calls below fail.
    ''' </summary>
    Public Sub Sk_GetProdBMREqdetail(ByVal frm)
        Dim SqlConStr As String

        Dim MyRowType As String

        Dim MyTempStr As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim Mycmd As New OleDb.OleDbCommand
        Dim MyadapterNew As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
        Dim MyDatatableNew As New DataTable
        Dim MyDatatableBlank As New DataTable
        Dim MyConn1 As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim Increment As Integer

        Dim MySqlStr1 As String
        Dim MySqlStr2 As String
        Dim MySqlStr3 As String
        Dim MySqlStr4 As String
        Dim MySqlStr5 As String
        Dim MySqlStr6 As String
        Dim MySqlStr7 As String
        Dim MySqlStr8 As String
        Dim MySqlStr9 As String
        Dim MySqlStr10 As String
        Dim MySqlStr11 As String
        Dim MySqlStr12 As String


        MyConn1.ConnectionString = PmsConMfg
        MyConn1.Open()
        Try
        ' The grid is unbound before its rows are cleared, because a DataGridView with a
        ' DataSource set does not allow its rows to be cleared by hand.
        frm.dg1.DataSource = Nothing

        frm.dg1.Rows.Clear()
        Sk_ResizeProdBMREqdetailGrid()

        'Everything should be added to this statement.

        MySqlStr1 = "SELECT 'EQN' As Type , BMREqdetail.Slno As Slno, Eqmaster.name As Sname, '' As A , '' As B, '' As C ,'' As D ,Eqmaster.Sno As Sno " & _
        "FROM (BMREq LEFT JOIN BMREqdetail ON BMREq.Sno = BMREqdetail.Sno) LEFT JOIN Eqmaster ON BMREqdetail.Equipment = Eqmaster.Sno Where ltrim(rtrim(BMREq.Protocolname)) = ?"

        ' Each remarks query returns at most one row and skips a null remark. Columns Remarks to
        ' Remarks9 are numbered '1' to '10'. Every query has the same eight columns so the UNION
        ' lines up. If a protocol has no detail rows, the LEFT JOINs in the equipment query still
        ' return one row with empty Slno and Sname, and the grid loop leaves those cells unset.
        MySqlStr12 = "SELECT 'REM' As Type , '1' As Slno, remarks As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks is not null"
        MySqlStr11 = "SELECT 'REM' As Type , '2' As Slno, remarks1 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks1 is not null"
        MySqlStr10 = "SELECT 'REM' As Type , '3' As Slno, remarks2 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks2 is not null"
        MySqlStr9 = "SELECT 'REM' As Type , '4' As Slno, remarks3 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks3 is not null"
        MySqlStr8 = "SELECT 'REM' As Type , '5' As Slno, remarks4 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks4 is not null"
        MySqlStr7 = "SELECT 'REM' As Type , '6' As Slno, remarks5 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks5 is not null"
        MySqlStr6 = "SELECT 'REM' As Type , '7' As Slno, remarks6 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks6 is not null"
        MySqlStr5 = "SELECT 'REM' As Type , '8' As Slno, remarks7 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks7 is not null"
        MySqlStr4 = "SELECT 'REM' As Type , '9' As Slno, remarks8 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks8 is not null"
        MySqlStr3 = "SELECT 'REM' As Type , '10' As Slno, remarks9 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno " & _
       "FROM BMREq Where ltrim(rtrim(Protocolname)) = ? And Remarks9 is not null"

        ' UNION drops duplicate rows, so two identical equipment lines would appear only once. The
        ' SQL Order By is replaced by the in-memory sort after Fill.
        MySqlStr2 = MySqlStr1 & " UNION " & MySqlStr12 & " UNION " & MySqlStr11 & " UNION " & MySqlStr10 & " UNION " & MySqlStr9 & " UNION " & MySqlStr8 & " UNION " & MySqlStr7 & " UNION " & MySqlStr6 & " UNION " & MySqlStr5 & " UNION " & MySqlStr4 & " UNION " & MySqlStr3 & " Order By Type,Slno"

        SqlConStr = MySqlStr2
        'SET AS Old Software SQL Query 16 Jun 2010

        MyadapterNew.SelectCommand = New OleDb.OleDbCommand(SqlConStr, MyConn1)
        ' OleDb binds parameters by position and ignores their names, so one value is needed for
        ' each ? marker. There is one in the equipment query and one in each of the ten remarks
        ' queries, which makes 11. Adding or removing a query means changing this bound too.
        For Increment = 1 To 11
            MyadapterNew.SelectCommand.Parameters.AddWithValue("?", LTrim(RTrim(frm.Text6.Text)))
        Next
        MyadapterNew.Fill(MyDatatableNew)
        ' Slno is compared by its length first, so remark 10 follows remark 9 instead of remark 1.
        MyDatatableNew.Columns.Add("SlnoLen", GetType(Integer), "Len(Convert(Slno, 'System.String'))")
        ' Type sorts 'EQN' before 'REM', so equipment rows come first. Within remarks, '9' has
        ' length 1 and '10' has length 2, so the order is 9 then 10.
        MyDatatableNew.DefaultView.Sort = "Type,SlnoLen,Slno"
        ' ToTable copies the rows in view order. Rows(i) on the original table would ignore the
        ' DefaultView sort.
        MyDatatableNew = MyDatatableNew.DefaultView.ToTable()
        j = MyDatatableNew.Rows.Count
        ' If no rows come back, the grid stays empty, with no header row.
        If j > 0 Then
            'For New Protocol
            frm.dg1.Rows.Add()
            ' k always tracks the index of the row just added, which the following cell writes
            ' use.
            k = frm.dg1.RowCount - 1

            frm.dg1(0, k).Value = "STEP 1"
            frm.dg1(1, k).Value = "STEP 1"
            frm.dg1(2, k).Value = "STEP 1"
            frm.dg1(3, k).Value = "STEP 1"
            frm.dg1(4, k).Value = "STEP 1"
            frm.dg1(5, k).Value = "STEP 1"

            For i = 0 To MyDatatableNew.Rows.Count - 1
                MyRowType = MyDatatableNew.Rows(i).Item("Type").ToString
                ' A blank separator row goes in only when Type changes from an earlier non-empty
                ' value. Since the rows are sorted and only EQN and REM occur, this happens once,
                ' just before the first remark.
                If MyRowType <> MyTempStr Then
                    If MyTempStr <> "" Then

                        frm.dg1.Rows.Add()
                        k = frm.dg1.RowCount - 1

                        frm.dg1(0, k).Value = ""
                        frm.dg1(1, k).Value = ""
                        frm.dg1(2, k).Value = ""
                        frm.dg1(3, k).Value = ""
                        frm.dg1(4, k).Value = ""
                        frm.dg1(5, k).Value = ""


                    End If
                End If
                MyTempStr = MyDatatableNew.Rows(i).Item("Type").ToString

                ' DBNull.ToString returns an empty string, so null fields leave their cells unset
                ' rather than writing blanks. Column 6 holds the equipment Sno.
                If MyDatatableNew.Rows(i).Item("Type").ToString = "EQN" Then
                    frm.dg1.Rows.Add()
                    k = frm.dg1.RowCount - 1

                    If MyDatatableNew.Rows(i).Item("Slno").ToString <> "" Then
                        frm.dg1(0, k).Value = MyDatatableNew.Rows(i).Item("Slno").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("Sname").ToString <> "" Then
                        frm.dg1(1, k).Value = MyDatatableNew.Rows(i).Item("Sname").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("A").ToString <> "" Then
                        frm.dg1(2, k).Value = MyDatatableNew.Rows(i).Item("A").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("B").ToString <> "" Then
                        frm.dg1(3, k).Value = MyDatatableNew.Rows(i).Item("B").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("C").ToString <> "" Then
                        frm.dg1(4, k).Value = MyDatatableNew.Rows(i).Item("C").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("D").ToString <> "" Then
                        frm.dg1(5, k).Value = MyDatatableNew.Rows(i).Item("D").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("Sno").ToString <> "" Then
                        frm.dg1(6, k).Value = MyDatatableNew.Rows(i).Item("Sno").ToString
                    End If

                End If
                ' For a remark row, column 0 gets its number, and the remark text is repeated in
                ' columns 1 to 5. Column 6 stays empty.
                If MyDatatableNew.Rows(i).Item("Type").ToString = "REM" Then
                    frm.dg1.Rows.Add()
                    k = frm.dg1.RowCount - 1

                    If MyDatatableNew.Rows(i).Item("Slno").ToString <> "" Then
                        frm.dg1(0, k).Value = MyDatatableNew.Rows(i).Item("Slno").ToString
                    End If

                    If MyDatatableNew.Rows(i).Item("Sname").ToString <> "" Then
                        frm.dg1(1, k).Value = MyDatatableNew.Rows(i).Item("Sname").ToString
                    End If

                    If MyDatatableNew.Rows(i).Item("Sname").ToString <> "" Then
                        frm.dg1(2, k).Value = MyDatatableNew.Rows(i).Item("Sname").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("Sname").ToString <> "" Then
                        frm.dg1(3, k).Value = MyDatatableNew.Rows(i).Item("Sname").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("Sname").ToString <> "" Then
                        frm.dg1(4, k).Value = MyDatatableNew.Rows(i).Item("Sname").ToString
                    End If
                    If MyDatatableNew.Rows(i).Item("Sname").ToString <> "" Then
                        frm.dg1(5, k).Value = MyDatatableNew.Rows(i).Item("Sname").ToString
                    End If

                End If


            Next

        End If
        MyDatatableNew.Dispose()
        Finally
            ' The Finally block closes the connection whether the grid filled or an exception was
            ' thrown.
            MyConn1.Close()
        End Try

    End Sub

End Module
