' Loads a saved production BMR record, chosen by the serial number typed in Text1, into the form's
' fields and its equipment grid. Sk_GetProdMFGRecord clears the header boxes and runs the three
' detail loaders, one of which is Sk_GetSnoProdBMREqdetail below. It then reads the main ProdBMR
' row, and whether that row exists decides if the action button reads Modify or Accept. Each
' routine opens and closes its own OleDb connection on PmsConMfg and passes Text1 as a positional
' parameter. Option Compare Text makes the string comparisons here case-insensitive, including the
' EQN and REM type checks.
Option Compare Text

Partial Module SK_ModProdStartBMRdetail

    ''' <summary>
    ''' frm is typed as Object, so its controls are resolved at run time, and a renamed control on
    ''' the form fails only when this runs.
    ''' </summary>
    Public Sub Sk_GetProdMFGRecord(ByVal frm As Object)
        Dim i, k As Integer
        Dim cmd2 As New OleDb.OleDbCommand
        Dim da2 As New OleDb.OleDbDataAdapter
        Dim con As New OleDb.OleDbConnection
        Dim dt As New DataTable
        con.ConnectionString = PmsConMfg
        con.Open()
        ' Text6 is cleared here but not refilled by this routine. Text3, Text7 and Text8 are
        ' refilled only when a record is found, so an unsaved serial shows empty boxes.
        frm.Text3.Text = ""
        frm.Text6.Text = ""
        frm.Text7.Text = ""
        frm.Text8.Text = ""
        ' The detail grids load before the main row is read, so they follow Text1 even when no
        ' ProdBMR row exists and the form switches to Accept.
        Call Sk_GetSnoProdBMREqdetail(frm)
        Call SK_ProdSnoBMRReqdetail(frm)
        Call Sk_GetProdSnoBMRMFGdetail(frm)
        Dim str As String
        ' Val(Sno) compares stored serials by their leading number, so a stored "007" matches a
        ' Text1 of "7". The left join keeps the ProdBMR row when no product matches, and Pname
        ' then comes back as DBNull, which ToString turns into an empty string. The product table
        ' is qualified by whatever Sk_ProdBMRMainDbRef returns for this connection.
        str = "Select ProdBMR.*,product.pname From ProdBMR left join " & Sk_ProdBMRMainDbRef(con) & ".[product] on ProdBMR.Pno1=product.pno1 where val(Sno) = ?"

        da2.SelectCommand = New OleDb.OleDbCommand(str, con)
        da2.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        da2.Fill(dt)

        i = dt.Rows.Count
        ' Only the first matching row is used, and any further rows with the same leading number
        ' are ignored.
        If i > 0 Then
            'To  fill date
            If Not IsDBNull(dt.Rows(0)("Sdate")) Then
                ' The date is written as a two-digit day, a two-digit month and a four-digit year,
                ' separated by slashes.
                frm.MaskEdBox1.Text = Format(CDate(dt.Rows(0)("Sdate")), "dd/MM/yyyy").ToString()
            Else
                frm.MaskEdBox1.Text = ""
            End If
            'To  fill product name
            If Not IsDBNull(dt.Rows(0)("Prodno")) Then
                frm.Text14.Text = dt.Rows(0)("Prodno").ToString()
            Else
                frm.Text14.Text = ""
            End If
            'To  fill product name
            If Not IsDBNull(dt.Rows(0)("pno1")) Then
                frm.Text12.Text = dt.Rows(0)("Pno1").ToString()
                frm.Text3.Text = dt.Rows(0)("Pname").ToString()
            Else
                frm.Text12.Text = ""
                frm.Text3.Text = ""
            End If
            ' Validation runs on the product boxes after they are filled and before the supervisor
            ' fields, so it sees the stored product values.
            Call Sk_ModProdstart.SK_Prodstartvalidate(frm.Text14, frm.Text12, frm.Text3)
            'To  fill Supervisor
            If Not IsDBNull(dt.Rows(0)("Supervisor")) Then
                frm.Text7.Text = dt.Rows(0)("Supervisor").ToString()
            Else
                frm.Text7.Text = ""
            End If
            'To  fill Workmanager
            If Not IsDBNull(dt.Rows(0)("Workmanager")) Then
                frm.Text8.Text = dt.Rows(0)("Workmanager").ToString()
            Else
                frm.Text8.Text = ""
            End If
            ' The caption marks whether the serial already has a saved record: Modify when it is
            ' found, Accept otherwise.
            frm.Command2.Text = "&Modify"

        Else
            frm.Command2.Text = "&Accept"
        End If
        dt.Dispose()
        con.Close()
    End Sub

    ''' <summary>
    ''' Builds the grid dg1 from one UNION query of equipment rows tagged EQN and up to ten protocol
    ''' remark rows tagged REM. The rows are sorted so equipment comes first, then shown under a
    ''' STEP 1 heading with a blank row between the two groups.
    ''' </summary>
    Public Sub Sk_GetSnoProdBMREqdetail(frm As Sk_FrmProdStartBMRdetail)
        ' With On Error Resume Next, a failing statement is skipped and the next one runs, so a
        ' failed open or query leaves the grid empty or partly filled with no message.
        On Error Resume Next
        Dim Ptype As String = ""
        Dim ptp As String
        Dim k As Integer
        Dim sr As Integer
        Dim cmd2 As New OleDb.OleDbCommand
        Dim da2 As New OleDb.OleDbDataAdapter
        Dim con As New OleDb.OleDbConnection
        Dim dt As New DataTable
        con.ConnectionString = PmsConMfg
        con.Open()
        frm.dg1.DataSource = Nothing
        frm.dg1.Rows.Clear()
        Sk_ResizeProdBMREqdetailGrid()
        Dim str As String
        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim str4 As String
        Dim str5 As String
        Dim str6 As String
        Dim str7 As String
        Dim str8 As String
        Dim str9 As String
        Dim str10 As String, strREmark As String
        ' Every branch of the UNION shares the column aliases Type, Slno, Sname, A to D and Sno,
        ' and the loop below reads the columns by these names.
        str1 = "SELECT 'EQN' As Type,ProdBMREqdetail.Slno As Slno, Eqmaster.name  As Sname, ProdBMREqdetail.Operator As A, ProdBMREqdetail.Pharmacist As B, ProdBMREqdetail.Remarks1 As C, ProdBMREqdetail.Remarks2 As D, ProdBMREqdetail.Equipment As Sno FROM ProdBMREqdetail LEFT JOIN Eqmaster ON ProdBMREqdetail.Equipment = Eqmaster.Sno Where VAl(ProdBMREqdetail.Sno) = ?"

        ' Each remark branch reaches BMREq by going from ProdBMR.Prodno to ProdStart and then
        ' through its protocol name. It reads one remarks column and gives it a fixed Slno from 1
        ' to 10. Null remarks are dropped, so only filled remarks become rows.
        strREmark = "SELECT 'REM' As Type , '1' As Slno, BMREq.remarks As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks is not null"
        str10 = "SELECT 'REM' As Type , '2' As Slno, BMREq.remarks1 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks1 is not null"
        str9 = "SELECT 'REM' As Type , '3' As Slno, BMREq.remarks2 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks2 is not null"
        str8 = "SELECT 'REM' As Type , '4' As Slno, BMREq.remarks3 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks3 is not null"
        str7 = "SELECT 'REM' As Type , '5' As Slno, BMREq.remarks4 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks4 is not null"
        str6 = "SELECT 'REM' As Type , '6' As Slno, BMREq.remarks5 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks5 is not null"
        str5 = "SELECT 'REM' As Type , '7' As Slno, BMREq.remarks6 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks6 is not null"
        str4 = "SELECT 'REM' As Type , '8' As Slno, BMREq.remarks7 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks7 is not null"
        str3 = "SELECT 'REM' As Type , '9' As Slno, BMREq.remarks8 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks8 is not null"
        str2 = "SELECT 'REM' As Type , '10' As Slno, BMREq.remarks9 As Sname, '' As A , '' As B, '' As C ,'' As D ,'' As Sno FROM (ProdBMR LEFT JOIN ProdStart ON ProdBMR.Prodno = ProdStart.Sno) LEFT JOIN BMREq ON ProdStart.ProtocolName = BMREq.Protocolname Where VAl(ProdBMR.Sno) = ? And BMREq.Remarks9 is not null"
        ' UNION, not UNION ALL, removes duplicate rows, so two equipment entries that are
        ' identical in every selected column show only once.
        str = str1 & " UNION " & strREmark & " UNION " & str10 & " UNION " & str9 & " UNION " & str8 & " UNION " & str7 & " UNION " & str6 & " UNION " & str5 & " UNION " & str4 & " UNION " & str3 & " UNION " & str2 & " Order By Type,Slno"

        da2.SelectCommand = New OleDb.OleDbCommand(str, con)
        ' OleDb binds the ? placeholders by position and ignores these names, so exactly eleven
        ' values are needed, one per branch. Adding or removing a branch must change this count.
        For n As Integer = 1 To 11
            da2.SelectCommand.Parameters.AddWithValue("@Sno" & n, frm.Text1.Text)
        Next
        da2.Fill(dt)
        ' Slno is compared by its length first, so remark 10 follows remark 9 instead of remark 1.
        dt.Columns.Add("SlnoLen", GetType(Integer), "Len(Convert(Slno, 'System.String'))")
        dt.DefaultView.Sort = "Type,SlnoLen,Slno"
        ' ToTable copies the rows in view order, so the index loop below walks the sorted rows,
        ' whereas dt.Rows alone keeps the fill order.
        dt = dt.DefaultView.ToTable()

        sr = dt.Rows.Count
        frm.dg1.Rows.Clear()
        If sr > 0 Then
            ' A heading row with STEP 1 in the first six columns is added only when the query
            ' returned at least one row.
            frm.dg1.Rows.Add()
            k = frm.dg1.RowCount - 1
            frm.dg1.Item(0, k).Value = "STEP 1"
            frm.dg1.Item(1, k).Value = "STEP 1"
            frm.dg1.Item(2, k).Value = "STEP 1"
            frm.dg1.Item(3, k).Value = "STEP 1"
            frm.dg1.Item(4, k).Value = "STEP 1"
            frm.dg1.Item(5, k).Value = "STEP 1"
            For k = 0 To dt.Rows.Count - 1
                ptp = dt.Rows(k)("Type").ToString
                ' Ptype starts empty, so no separator comes before the first group. Each later
                ' change of Type inserts one blank row, and after sorting that change is the
                ' switch from EQN to REM.
                If ptp <> Ptype Then
                    If Ptype <> "" Then
                        frm.dg1.Rows.Add()
                        frm.dg1.Item(0, frm.dg1.RowCount - 1).Value = ""
                        frm.dg1.Item(1, frm.dg1.RowCount - 1).Value = ""
                        frm.dg1.Item(2, frm.dg1.RowCount - 1).Value = ""
                        frm.dg1.Item(3, frm.dg1.RowCount - 1).Value = ""
                        frm.dg1.Item(4, frm.dg1.RowCount - 1).Value = ""
                        frm.dg1.Item(5, frm.dg1.RowCount - 1).Value = ""
                    End If
                End If
                Ptype = dt.Rows(k)("Type").ToString
                If dt.Rows(k)("Type").ToString = "EQN" Then
                    ' An empty value leaves its cell unset instead of writing an empty string.
                    ' Column 6 keeps the equipment code that the Eqmaster join uses as its key.
                    frm.dg1.Rows.Add()
                    If dt.Rows(k)("Slno").ToString <> "" Then
                        frm.dg1.Item(0, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Slno").ToString ' Equipment  name code
                    End If
                    If dt.Rows(k)("Sname").ToString <> "" Then
                        frm.dg1.Item(1, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Sname").ToString ' Equipment  name code
                    End If
                    If dt.Rows(k)("A").ToString <> "" Then
                        frm.dg1.Item(2, frm.dg1.RowCount - 1).Value = dt.Rows(k)("A").ToString ' Req
                    End If
                    If dt.Rows(k)("B").ToString <> "" Then
                        frm.dg1.Item(3, frm.dg1.RowCount - 1).Value = dt.Rows(k)("B").ToString ' Req
                    End If
                    If dt.Rows(k)("C").ToString <> "" Then
                        frm.dg1.Item(4, frm.dg1.RowCount - 1).Value = dt.Rows(k)("C").ToString ' Req
                    End If
                    If dt.Rows(k)("D").ToString <> "" Then
                        frm.dg1.Item(5, frm.dg1.RowCount - 1).Value = dt.Rows(k)("D").ToString ' Req
                    End If
                    If dt.Rows(k)("Sno").ToString <> "" Then
                        frm.dg1.Item(6, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Sno").ToString 'slno grid
                    End If

                End If
                ' For remarks, the remark text is copied into columns 1, 2, 4 and 5, while column
                ' 3 receives Sno, which every remark branch sets to an empty string, and column 6
                ' stays unset. Every cell is guarded by Sname, so a remark whose text is an empty
                ' string yields a row holding only its number.
                If dt.Rows(k)("Type").ToString = "REM" Then
                    frm.dg1.Rows.Add()
                    If dt.Rows(k)("Slno").ToString <> "" Then
                        frm.dg1.Item(0, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Slno").ToString '  equipment  name code
                    End If
                    If dt.Rows(k)("Sname").ToString <> "" Then
                        frm.dg1.Item(1, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Sname").ToString '  equipment  name code
                    End If
                    If dt.Rows(k)("Sname").ToString <> "" Then
                        frm.dg1.Item(2, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Sname").ToString ' Req
                    End If
                    If dt.Rows(k)("Sname").ToString <> "" Then
                        frm.dg1.Item(3, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Sno").ToString ' Req
                    End If
                    If dt.Rows(k)("Sname").ToString <> "" Then
                        frm.dg1.Item(4, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Sname").ToString ' Req
                    End If
                    If dt.Rows(k)("Sname").ToString <> "" Then
                        frm.dg1.Item(5, frm.dg1.RowCount - 1).Value = dt.Rows(k)("Sname").ToString ' Req
                    End If
                End If

            Next
        End If
        ' The connection is closed only here, and because of On Error Resume Next this line still
        ' runs after an earlier failure.
        dt.Dispose()
        con.Close()
    End Sub

End Module
