' Reads, saves, lists and deletes rows of the ProblemMaster table for Dm_FrmProblemMaster, working
' directly on the controls of the form passed in. GetProblem, AcceptProblemMaster and
' DeleteProblem each first require Text1 and Text3 to agree, ignoring case and outer spaces. If
' they differ, each just puts focus back on Text1. Sno values go into the SQL trimmed, with single
' quotes doubled, and names are stored upper-cased. Saving and deleting both end by rebuilding
' MSHFlexGrid3 through ShowProblemInGrid, so the grid lists the table after each change.
Imports ADODB
Imports System.Drawing.Image
Imports PmsConversionNet4.common.clsFillCombo
Module DM_ModProblem
    ''' <summary>
    ''' Fills Text2 with the stored name for the Sno in Text1, or blanks it when there is none. If
    ''' Text1 and Text3 differ apart from case and outer spaces, it only returns focus to Text1.
    ''' </summary>
    Public Sub GetProblem(ByVal frm As Dm_FrmProblemMaster)
        On Error GoTo LastLevelCls
        Dim rs As Recordset
        Dim filter_ As String
        Dim StTmp As String
        filter_ = ""
        StTmp = ""
        With frm
            filter_ = ""
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            ' Text2 is cleared before the lookup, so a number with no stored row leaves the name
            ' box empty.
            .Text2.Text = ""
            rs = cmnFunctions.GetRecordset("SELECT * from ProblemMaster WHERE Sno='" + Replace(Trim(.Text1.Text), "'", "''") & "'")
            If rs.RecordCount > 0 Then
                .Text2.Text = rs("Sname")
            End If
            rs.Close()
        End With
        Exit Sub
LastLevelCls:
        ' Any runtime error in the routine jumps here and is passed to ERR_Handler with the
        ' routine name.
        ERR_Handler(Err, "GetProblem")
    End Sub
    ''' <summary>
    ''' Saves the entry. It inserts a row when no row has this Sno and otherwise updates the name.
    ''' It exits without saving when Text1 differs from Text3 or either box is empty. After saving,
    ''' Text1 moves on to the next free number.
    ''' </summary>
    Public Sub AcceptProblemMaster(ByVal frm As Dm_FrmProblemMaster)
        Dim rs As Recordset
        With frm
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            ' These checks see the untrimmed text, so a box holding only spaces still passes. The
            ' SQL below trims Sno but does not trim the name.
            If String.IsNullOrEmpty(.Text1.Text) Then Exit Sub
            If String.IsNullOrEmpty(.Text2.Text) Then Exit Sub
            rs = cmnFunctions.GetRecordset("SELECT * from ProblemMaster WHERE Sno='" + Replace(Trim(.Text1.Text), "'", "''") + "'")
            ' The lookup decides between insert and update. For example, Sno " 7 " becomes '7',
            ' and if no row '7' exists a row is inserted whose name, for input it's, is written as
            ' 'IT''S'.
            If rs.RecordCount <= 0 Then
                Dim Str As String
                Str = "INSERT INTO ProblemMaster( Sno, Sname )Values( '" & Replace(Trim(.Text1.Text), "'", "''") & "','" & Replace(UCase(.Text2.Text), "'", "''") & "')"
                cmnFunctions.ExecuteNonQuery(Str)
            Else
                Dim Str As String
                Str = "Update ProblemMaster set Sname='" & Replace(UCase(.Text2.Text), "'", "''") & "'WHERE Sno='" + Replace(Trim(.Text1.Text), "'", "''") + "'"
                cmnFunctions.ExecuteNonQuery(Str)
            End If
            ShowProblemInGrid(frm)
            ' Replacing Text1 raises the form's Text1_TextChanged, which re-runs the number checks
            ' and GetProblem for the new number.
            .Text1.Text = SK_NewMultiIntSNo("Sno", "ProblemMaster", common.G_Con, .Text1.Text, .Text2.Text)
        End With
        Exit Sub
    End Sub

    Public Sub ShowProblemInGrid(ByVal frm As Dm_FrmProblemMaster)
        On Error GoTo LastLevelCls
        Dim rs2 As ADODB.Recordset
        Dim k As Integer
        ' Grid row 0 is kept for headings, so data starts at row 1, and k tracks the row being
        ' written.
        k = 1
        Dim Str2 As String
        Str2 = "SELECT * FROM ProblemMaster order by Sno "
        rs2 = cmnFunctions.GetRecordset(Str2)
        With frm
            If rs2.RecordCount > 0 Then
                .MSHFlexGrid3.Clear()
                rs2.MoveFirst()
                .MSHFlexGrid3.set_ColAlignment(1, 1)
                ' The grid is reset to one row and then grows by one row per record. Three records
                ' therefore give Rows = 4: the header plus three data rows.
                .MSHFlexGrid3.Rows = 1
                Do While Not rs2.EOF
                    .MSHFlexGrid3.Rows = .MSHFlexGrid3.Rows + 1
                    .MSHFlexGrid3.set_RowHeight(k, 200)
                    .MSHFlexGrid3.set_TextMatrix(k, 0, rs2.Fields("Sno").Value)
                    .MSHFlexGrid3.set_TextMatrix(k, 1, rs2.Fields("Sname").Value)
                    rs2.MoveNext()
                    k = k + 1
                Loop
            Else
                ' With an empty table the grid contents are cleared, but its row count is left as
                ' it was.
                .MSHFlexGrid3.Clear()
            End If
        End With
        rs2.Close()
        Exit Sub
LastLevelCls:
        ERR_Handler(Err, "ShowProblemInGrid")
    End Sub

    Public Sub DeleteProblem(ByVal frm As Dm_FrmProblemMaster)

        Dim rs As Recordset
        With frm
            If UCase(Trim(.Text1.Text)) <> UCase(Trim(.Text3.Text)) Then
                .Text1.Focus()
                Exit Sub
            End If
            ' Deleting needs a name in Text2 as well, just as saving does, even though the
            ' statement only uses Sno.
            If String.IsNullOrEmpty(.Text1.Text) Then Exit Sub
            If String.IsNullOrEmpty(.Text2.Text) Then Exit Sub
            rs = cmnFunctions.GetRecordset("SELECT * from ProblemMaster WHERE Sno='" + Replace(Trim(.Text1.Text), "'", "''") + "'")
            ' The grid is refreshed only when a row was found and deleted, and Text1 keeps the
            ' removed number.
            If rs.RecordCount > 0 Then
                cmnFunctions.ExecuteNonQuery("DELETE From ProblemMaster WHERE Sno='" & (Replace(Trim(.Text1.Text), "'", "''") & "'"))
                ShowProblemInGrid(frm)
            End If
        End With
    End Sub
End Module
