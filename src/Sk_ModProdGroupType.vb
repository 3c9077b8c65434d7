' Keeps group entries in the ProdGroupType table, each keyed by a group number plus a one-letter
' type (R, P or F), and shows them in three two-column form grids. Sk_PrepareProdGroupTypeForm
' loads the grids. Sk_FillProdGroupTypeGrid handles an accept: it resolves the number through
' Sk_GetGroupNoByName, asks for confirmation when Sk_DuplicateGroup finds the number already in
' use, stores the entry through Sk_SaveProdGroupType and then writes the grid row. Removal runs
' from Sk_RemoveProdGroupTypeGridItem to Sk_RemoveProdGroupType. Each routine opens and closes its
' own connection, changes are logged through WriteUserlog, and Option Compare Text makes string
' comparisons in the module case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Module Sk_ModProdGroupType
    ''' <summary>
    ''' Fills dg1, dg2 and dg3 with the R, P and F rows, each sorted by name. The loop counter is
    ''' both the table row index and the grid row index, so the grids are expected to be empty on
    ''' entry. Under Resume Next a failed open or query leaves a grid short, and the routine carries
    ''' on with the next type.
    ''' </summary>
    Sub Sk_PrepareProdGroupTypeForm(ByVal frm As Sk_FrmISlipProdGroup)
        On Error Resume Next
        Dim Sk_Row As Integer
        Dim Sk_RowCount As Integer
        Dim Sk_PmsComMfg As New OleDbConnection
        Dim Sk_DtTabResource As New DataTable
        Dim Sk_DtTabProduct As New DataTable
        Dim Sk_DtTabFuel As New DataTable
        Dim Sk_DtTabProdCmd As New OleDbCommand
        Dim Sk_DtTabProdDa As New OleDbDataAdapter
        Dim Sk_DtTabProdCb As New OleDbCommandBuilder
        ' One connection stays open for all three fills. The single adapter is reused by replacing
        ' its SelectCommand before each fill.
        Sk_PmsComMfg.ConnectionString = PmsConMfg
        Sk_PmsComMfg.Open()
        'Fill Resource detail grid
        Dim Sk_Sqry As String = "Select gno,Groupname From ProdGroupType Where Type = 'R' Order By Groupname"
        Sk_DtTabProdDa.SelectCommand = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
        Sk_DtTabProdDa.Fill(Sk_DtTabResource)
        Sk_RowCount = Sk_DtTabResource.Rows.Count
        If Sk_RowCount > 0 Then
            For Sk_Row = 0 To Sk_DtTabResource.Rows.Count - 1
                frm.dg1.Rows.Add()
                If Not IsDBNull(Sk_DtTabResource.Rows(Sk_Row)("gno")) Then
                    frm.dg1.Item(0, Sk_Row).Value = Sk_DtTabResource.Rows(Sk_Row)("gno")
                Else
                    ' A null number is shown as 0, and a null name is also shown as 0, so both
                    ' cells of every added row always get a value.
                    frm.dg1.Item(0, Sk_Row).Value = 0
                End If
                If Not IsDBNull(Sk_DtTabResource.Rows(Sk_Row)("Groupname")) Then
                    frm.dg1.Item(1, Sk_Row).Value = Sk_DtTabResource.Rows(Sk_Row)("Groupname")
                Else
                    frm.dg1.Item(1, Sk_Row).Value = 0
                End If
            Next
        End If
        Sk_DtTabResource.Dispose()

        'Fill Product detail grid
        Sk_Sqry = "Select gno,Groupname From ProdGroupType Where Type = 'P' Order By Groupname"
        Sk_DtTabProdDa.SelectCommand = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
        Sk_DtTabProdDa.Fill(Sk_DtTabProduct)
        Sk_RowCount = Sk_DtTabProduct.Rows.Count
        If Sk_RowCount > 0 Then
            For Sk_Row = 0 To Sk_DtTabProduct.Rows.Count - 1
                frm.dg2.Rows.Add()
                If Not IsDBNull(Sk_DtTabProduct.Rows(Sk_Row)("gno")) Then
                    frm.dg2.Item(0, Sk_Row).Value = Sk_DtTabProduct.Rows(Sk_Row)("gno")
                Else
                    frm.dg2.Item(0, Sk_Row).Value = 0
                End If
                If Not IsDBNull(Sk_DtTabProduct.Rows(Sk_Row)("Groupname")) Then
                    frm.dg2.Item(1, Sk_Row).Value = Sk_DtTabProduct.Rows(Sk_Row)("Groupname")
                Else
                    frm.dg2.Item(1, Sk_Row).Value = 0
                End If
            Next
        End If
        Sk_DtTabProduct.Dispose()

        'Fill Fuel detail grid
        Sk_Sqry = "Select gno,Groupname From ProdGroupType Where Type = 'F' Order By Groupname"
        Sk_DtTabProdDa.SelectCommand = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
        Sk_DtTabProdDa.Fill(Sk_DtTabFuel)
        Sk_RowCount = Sk_DtTabFuel.Rows.Count
        If Sk_RowCount > 0 Then
            For Sk_Row = 0 To Sk_DtTabFuel.Rows.Count - 1
                frm.dg3.Rows.Add()
                If Not IsDBNull(Sk_DtTabFuel.Rows(Sk_Row)("gno")) Then
                    frm.dg3.Item(0, Sk_Row).Value = Sk_DtTabFuel.Rows(Sk_Row)("gno")
                Else
                    frm.dg3.Item(0, Sk_Row).Value = 0
                End If
                If Not IsDBNull(Sk_DtTabFuel.Rows(Sk_Row)("Groupname")) Then
                    frm.dg3.Item(1, Sk_Row).Value = Sk_DtTabFuel.Rows(Sk_Row)("Groupname")
                Else
                    frm.dg3.Item(1, Sk_Row).Value = 0
                End If
            Next
        End If
        Sk_DtTabFuel.Dispose()
        frm.Text1.Focus()
        Sk_PmsComMfg.Close()
    End Sub
    ''' <summary>
    ''' Handles an accept for one grid and type. It returns False when no number can be found or the
    ''' save fails. The empty-name exit, the declined-duplicate exit and the successful path all end
    ''' without setting a value, so each of them returns Nothing.
    ''' </summary>
    Function Sk_FillProdGroupTypeGrid(ByRef P_Tgt As DataGridView, ByRef P_Nbox1 As TextBox,
                                      ByRef P_Nbox2 As TextBox,
                                      ByRef P_Type As String, ByRef id As TextBox)
        Dim dataRow As Integer
        Dim ans As MsgBoxResult
        Dim SK_Gno As Integer
        Dim Sk_DtTextCode As String = P_Nbox1.Text.Trim()
        If Sk_DtTextCode = "" Then
            MsgBox("Please Enter Groupname ???", MsgBoxStyle.Information)
            P_Nbox1.Focus()
            Exit Function
        End If

        ' Val reads the leading number in the box, so "12abc" gives 12 and a blank box gives 0.
        ' Only when the result is 0 is the number looked up by name; for example, a name that maps
        ' to 7 puts "7" into the number box.
        SK_Gno = Val(P_Nbox2.Text)
        If SK_Gno = 0 Then
            SK_Gno = Sk_GetGroupNoByName(Sk_DtTextCode)
            If SK_Gno > 0 Then P_Nbox2.Text = SK_Gno.ToString()
        End If
        If SK_Gno = 0 Then
            MsgBox("Please select a valid Group Name from the list before accepting.", MsgBoxStyle.Information)
            P_Nbox1.Focus()
            Return False
        End If

        ' The answer starts as Yes, so a number not yet used under any type is saved without a
        ' prompt. The prompt appears only when the number exists under R, P or F, and it defaults
        ' to No.
        ans = MsgBoxResult.Yes
        If Sk_DuplicateGroup(SK_Gno) Then
            ans = MsgBox("Duplicate Groupname Allowed ???", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
        End If
        If ans = MsgBoxResult.Yes Then
            Dim saved = Sk_SaveProdGroupType(SK_Gno, Sk_DtTextCode, P_Type)
            If saved = False Then
                P_Nbox1.Focus()
                Return False
            Else
                ' A blank id means the row with the same number is updated, or a new row is added
                ' at the end if none has it. Otherwise id holds the grid row index of the entry
                ' being edited.
                If id.Text = "" Then
                    ' Rows.Count serves as the not-found marker. Example: the rows hold 3, 5 and
                    ' 9, and the saved number is 5, so index 1 is rewritten. For 8 nothing
                    ' matches, dataRow stays 3, and a row is appended and filled. The user's
                    ' new-row placeholder is never matched.
                    dataRow = P_Tgt.Rows.Count
                    For Each Sk_GridRow As DataGridViewRow In P_Tgt.Rows
                        If Not Sk_GridRow.IsNewRow AndAlso Val(Convert.ToString(Sk_GridRow.Cells(0).Value)) = SK_Gno Then
                            dataRow = Sk_GridRow.Index
                            Exit For
                        End If
                    Next
                    If dataRow = P_Tgt.Rows.Count Then P_Tgt.Rows.Add()
                Else
                    ' Val turns the id text into the grid row index of the entry being edited.
                    dataRow = Val(id.Text)
                End If
                P_Tgt.Item(0, dataRow).Value = SK_Gno
                P_Tgt.Item(1, dataRow).Value = Sk_DtTextCode
                ' Clearing both boxes and id resets the entry, so the next accept starts as an add
                ' or a match by number.
                P_Nbox1.Text = ""
                P_Nbox2.Text = ""
                id.Text = ""
                P_Nbox1.Focus()
            End If
        Else
            P_Nbox1.Focus()
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Saves one entry identified by the pair (Gno, Type). If the pair exists, only its trimmed
    ''' name is updated; otherwise a new row is inserted. It returns True after either branch, and
    ''' False after a message when the number is 0 or any database step raises. Finally runs on
    ''' every exit, including the early return before Open, where the state check skips Close.
    ''' </summary>
    Function Sk_SaveProdGroupType(ByRef P_Gno As Object, ByRef P_Gname As Object, ByRef P_Type As Object)
        Dim Sk_PmsComMfg As New OleDbConnection
        Dim Sk_DtTab1 As New DataTable
        Dim Sk_DtTabCmd As New OleDbCommand
        Dim Sk_DtTabDa As New OleDbDataAdapter
        Try
            If Val(P_Gno) = 0 Then
                MsgBox("Group No. is required. Please select Group Name from the list.", MsgBoxStyle.Information)
                Return False
            End If
            Sk_PmsComMfg.ConnectionString = PmsConMfg
            Sk_PmsComMfg.Open()
            Dim Sk_Sqry As String = "Select * From [ProdGroupType] where Gno = ? And Type = ?"
            Sk_DtTabDa.SelectCommand = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
            ' OleDb binds ? markers by position, so parameters must be added in the order they
            ' appear in the SQL; the @ names are not used for matching.
            Sk_DtTabDa.SelectCommand.Parameters.AddWithValue("@Gno", Val(P_Gno))
            Sk_DtTabDa.SelectCommand.Parameters.AddWithValue("@Type", P_Type.ToString())
            Sk_DtTabDa.Fill(Sk_DtTab1)
            If (Sk_DtTab1.Rows.Count > 0) Then
                Sk_Sqry = "update [ProdGroupType] Set Groupname = ? where Gno = ? And Type = ?"
                Sk_DtTabCmd = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
                Sk_DtTabCmd.Parameters.AddWithValue("@Groupname", P_Gname.ToString().Trim())
                Sk_DtTabCmd.Parameters.AddWithValue("@Gno", Val(P_Gno))
                Sk_DtTabCmd.Parameters.AddWithValue("@Type", P_Type.ToString())
                Sk_DtTabCmd.ExecuteNonQuery()
                ' Logs an edit keyed by the group number; the insert branch below logs an entry
                ' the same way.
                WriteUserlog("Product Group Edit", P_Gno, "MASTERCREATION", "", "", "", "", "", Nothing, 2, 0)
            Else
                Sk_Sqry = "insert into [ProdGroupType] (Gno,Groupname,Type) values (?,?,?)"
                Sk_DtTabCmd = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
                Sk_DtTabCmd.Parameters.AddWithValue("@Gno", Val(P_Gno))
                Sk_DtTabCmd.Parameters.AddWithValue("@Groupname", P_Gname.ToString().Trim())
                Sk_DtTabCmd.Parameters.AddWithValue("@Type", P_Type.ToString())
                Sk_DtTabCmd.ExecuteNonQuery()
                WriteUserlog("Product Group Entry", P_Gno, "MASTERCREATION", "", "", "", "", "", Nothing, 1, 0)
            End If
            Return True
        Catch ex As Exception
            MsgBox("Product Group Type was not saved." & Chr(13) & ex.Message, vbExclamation)
            Return False
        Finally
            Sk_DtTab1.Dispose()
            If Sk_PmsComMfg.State = ConnectionState.Open Then Sk_PmsComMfg.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads the number for a name from the Group table using G_Con's connection string, not the
    ''' ProdGroupType database. The name is trimmed, and ExecuteScalar takes the first column of the
    ''' first match. It returns 0 when no row matches, when the value is null, or when the query
    ''' fails (after a message), and the caller treats 0 as not found.
    ''' </summary>
    Private Function Sk_GetGroupNoByName(ByVal groupName As String) As Integer
        Dim cn As New OleDbConnection
        Try
            cn.ConnectionString = G_Con.ConnectionString
            cn.Open()
            Dim cmd As New OleDbCommand("Select Gno From [Group] Where Groupname = ?", cn)
            cmd.Parameters.AddWithValue("@Groupname", groupName.Trim())
            Dim res = cmd.ExecuteScalar()
            If res IsNot Nothing AndAlso Not IsDBNull(res) Then
                Return Val(res)
            End If
        Catch ex As Exception
            MsgBox("Unable to read Group No." & Chr(13) & ex.Message, vbExclamation)
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Deletes the record whose number is in P_Nbox2 for the given type and passes back the
    ''' delete's result. The grid row is not removed here, and P_Nbox1 only receives focus.
    ''' </summary>
    Function Sk_RemoveProdGroupTypeGridItem(ByRef P_Tgt As DataGridView,
                                            ByRef P_Nbox1 As TextBox, ByRef P_Nbox2 As TextBox, ByRef P_Type As String)
        On Error Resume Next

        Sk_RemoveProdGroupTypeGridItem = Sk_RemoveProdGroupType(P_Nbox2.Text, P_Type)
        P_Nbox1.Focus()
    End Function
    Function Sk_RemoveProdGroupType(ByRef P_Gno, ByRef P_Type)
        ' With Resume Next, a failing open or delete is skipped, nothing is logged, a message is
        ' shown and False is returned.
        On Error Resume Next
        Dim PmsConnection As New OleDbConnection
        Dim PmsCmd As New OleDbCommand
        PmsConnection.ConnectionString = PmsConMfg
        PmsConnection.Open()
        Dim sSql As String
        ' The number is passed as text and compared with Val of the stored Gno, matching the way
        ' Sk_DuplicateGroup selects rows.
        sSql = " delete  * From ProdGroupType " &
               "Where Val(Gno) = ? And Type = ?"


        PmsCmd = New OleDbCommand(sSql, PmsConnection)
        PmsCmd.Parameters.AddWithValue("@Gno", Convert.ToString(P_Gno))
        PmsCmd.Parameters.AddWithValue("@Type", Convert.ToString(P_Type))
        Dim Sk_Deleted As Integer = -1
        Sk_Deleted = PmsCmd.ExecuteNonQuery
        ' Zero matched rows still counts as success and returns True, but nothing is logged. Only
        ' an actual deletion writes a log entry.
        If Sk_Deleted > 0 Then
            WriteUserlog("Product Group Delete", P_Gno, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
        End If
        PmsConnection.Close()
        If Sk_Deleted < 0 Then
            MsgBox("Product Group Type was not deleted.", vbExclamation)
        End If
        Sk_RemoveProdGroupType = (Sk_Deleted >= 0)
    End Function
    ''' <summary>
    ''' Reports whether the number is already used under any of the three types, checking R, P and F
    ''' with separate queries. The result starts as False and is only ever set to True, so one match
    ''' is enough; for example, number 12 stored under P alone yields True. Under Resume Next a
    ''' failed query adds no rows and cannot set True, so a failed open makes all three checks come
    ''' up empty and the function returns False.
    ''' </summary>
    Function Sk_DuplicateGroup(ByRef P_Gno) As Boolean
        On Error Resume Next
        Dim Sk_PmsComMfg As New OleDbConnection
        Dim Sk_DtTabResource As New DataTable
        Dim Sk_DtTabProduct As New DataTable
        Dim Sk_DtTabFuel As New DataTable
        Dim Sk_DtTabProdCmd As New OleDbCommand
        Dim Sk_DtTabProdDa As New OleDbDataAdapter
        Dim Sk_RowCount As Integer

        Sk_PmsComMfg.ConnectionString = PmsConMfg
        Sk_PmsComMfg.Open()

        'Check Resource group type
        Dim Sk_Sqry As String = "Select * From ProdGroupType " &
                                "Where Val(Gno) = ? And Type = 'R'"
        Sk_DtTabProdDa.SelectCommand = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
        Sk_DtTabProdDa.SelectCommand.Parameters.AddWithValue("@Gno", Convert.ToString(P_Gno))
        Sk_DtTabProdDa.Fill(Sk_DtTabResource)
        Sk_RowCount = Sk_DtTabResource.Rows.Count
        If Sk_RowCount > 0 Then Sk_DuplicateGroup = True
        Sk_DtTabResource.Dispose()

        'Check Product group type
        Sk_Sqry = "Select * From ProdGroupType " &
               "Where Val(Gno) = ? And Type = 'P'"
        Sk_DtTabProdDa.SelectCommand = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
        Sk_DtTabProdDa.SelectCommand.Parameters.AddWithValue("@Gno", Convert.ToString(P_Gno))
        Sk_DtTabProdDa.Fill(Sk_DtTabProduct)
        Sk_RowCount = Sk_DtTabProduct.Rows.Count
        If Sk_RowCount > 0 Then Sk_DuplicateGroup = True
        Sk_DtTabProduct.Dispose()

        'Check Fuel group type
        Sk_Sqry = "Select * From ProdGroupType " &
               "Where Val(Gno) = ? And Type = 'F'"
        Sk_DtTabProdDa.SelectCommand = New OleDbCommand(Sk_Sqry, Sk_PmsComMfg)
        Sk_DtTabProdDa.SelectCommand.Parameters.AddWithValue("@Gno", Convert.ToString(P_Gno))
        Sk_DtTabProdDa.Fill(Sk_DtTabFuel)
        Sk_RowCount = Sk_DtTabFuel.Rows.Count
        If Sk_RowCount > 0 Then Sk_DuplicateGroup = True
        Sk_DtTabFuel.Dispose()
        Sk_PmsComMfg.Close()

    End Function
End Module
