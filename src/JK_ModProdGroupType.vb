' Maintains product group categorisation on a form with three two-column grids (group number,
' group name) for raw, pack and finished material groups, stored in the ProdGroupType table under
' type codes R, P and F. JK_GetProdGroupTypeSno resets the grids through the Resize routines and
' refills them from the database. The Fill routines validate a name and append it to a grid, and
' the Remove routines move a selected row back into the text boxes for editing.
' JK_AcceptProdGroupTypeSno replaces the whole table with the grid contents, and
' JK_DeleteProdGroupTypeSno empties it. All routines share the form's controls and the global
' connection G_Con. Option Compare Text makes the = tests on group names case-insensitive.
Option Compare Text
Imports ADODB
Module JK_ModProdGroupType

    ''' <summary>
    ''' Resets the raw materials grid to a header row only. Two rows are created first so that row 0
    ''' can be made the fixed header, and then the spare data row is dropped, leaving Rows = 1. The
    ''' Fill routines append at index Rows, so the first added group lands in row 1. Column 0 is
    ''' given a width of 1, so the number is kept but practically hidden. With On Error Resume Next,
    ''' any property set that fails is skipped and the rest still runs.
    ''' </summary>
    Sub JK_ResizeRowMeterialsGroupGrid(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim I As Integer
        With JK_FrmProdGroupTypeJK
            .MSHFlexGrid1.Clear()
            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.Cols = 2
            .MSHFlexGrid1.set_TextMatrix(0, 0, "Gno.")
            .MSHFlexGrid1.set_ColWidth(0, 1)
            .MSHFlexGrid1.set_ColAlignment(0, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .MSHFlexGrid1.set_ColAlignmentFixed(0, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .MSHFlexGrid1.set_TextMatrix(0, 1, "Group Name")
            .MSHFlexGrid1.set_ColWidth(1, 3000)
            .MSHFlexGrid1.set_ColAlignment(1, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .MSHFlexGrid1.set_ColAlignmentFixed(1, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .MSHFlexGrid1.FixedCols = 0
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
            ' Paints each header cell with the fixed-row colours and left alignment. Row and Col
            ' select the cell that the Cell* properties then act on.
            For I = 0 To .MSHFlexGrid1.Cols - 1
                .MSHFlexGrid1.Row = 0
                .MSHFlexGrid1.Col = I
                .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColorFixed
                .MSHFlexGrid1.CellForeColor = .MSHFlexGrid1.ForeColorFixed
                .MSHFlexGrid1.CellAlignment = MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same reset as the raw materials grid, applied to AxMSHFlexGrid1, which holds the pack
    ''' material groups.
    ''' </summary>
    Sub JK_ResizePackMeterialsGroupGrid(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim I As Integer
        With JK_FrmProdGroupTypeJK
            .AxMSHFlexGrid1.Clear()
            .AxMSHFlexGrid1.Rows = 2
            .AxMSHFlexGrid1.Cols = 2
            .AxMSHFlexGrid1.set_TextMatrix(0, 0, "Gno.")
            .AxMSHFlexGrid1.set_ColWidth(0, 1)
            .AxMSHFlexGrid1.set_ColAlignment(0, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid1.set_ColAlignmentFixed(0, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid1.set_TextMatrix(0, 1, "Group Name")
            .AxMSHFlexGrid1.set_ColWidth(1, 3000)
            .AxMSHFlexGrid1.set_ColAlignment(1, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid1.set_ColAlignmentFixed(1, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid1.FixedCols = 0
            .AxMSHFlexGrid1.FixedRows = 1
            .AxMSHFlexGrid1.Rows = .AxMSHFlexGrid1.Rows - 1
            For I = 0 To .AxMSHFlexGrid1.Cols - 1
                .AxMSHFlexGrid1.Row = 0
                .AxMSHFlexGrid1.Col = I
                .AxMSHFlexGrid1.CellBackColor = .AxMSHFlexGrid1.BackColorFixed
                .AxMSHFlexGrid1.CellForeColor = .AxMSHFlexGrid1.ForeColorFixed
                .AxMSHFlexGrid1.CellAlignment = MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            Next
        End With
    End Sub
    ''' <summary>
    ''' Same reset again, applied to AxMSHFlexGrid2, which holds the finished material groups.
    ''' </summary>
    Sub JK_ResizeFinishedMeterialsGroupGrid(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim I As Integer
        With JK_FrmProdGroupTypeJK
            .AxMSHFlexGrid2.Clear()
            .AxMSHFlexGrid2.Rows = 2
            .AxMSHFlexGrid2.Cols = 2
            .AxMSHFlexGrid2.set_TextMatrix(0, 0, "Gno.")
            .AxMSHFlexGrid2.set_ColWidth(0, 1)
            .AxMSHFlexGrid2.set_ColAlignment(0, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid2.set_ColAlignmentFixed(0, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid2.set_TextMatrix(0, 1, "Group Name")
            .AxMSHFlexGrid2.set_ColWidth(1, 3000)
            .AxMSHFlexGrid2.set_ColAlignment(1, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid2.set_ColAlignmentFixed(1, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .AxMSHFlexGrid2.FixedCols = 0
            .AxMSHFlexGrid2.FixedRows = 1
            .AxMSHFlexGrid2.Rows = .AxMSHFlexGrid2.Rows - 1
            For I = 0 To .AxMSHFlexGrid2.Cols - 1
                .AxMSHFlexGrid2.Row = 0
                .AxMSHFlexGrid2.Col = I
                .AxMSHFlexGrid2.CellBackColor = .AxMSHFlexGrid2.BackColorFixed
                .AxMSHFlexGrid2.CellForeColor = .AxMSHFlexGrid2.ForeColorFixed
                .AxMSHFlexGrid2.CellAlignment = MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            Next
        End With
    End Sub
    ''' <summary>
    ''' Adds the name in txtDetailName1 with the number in txtDetailNo1 as a new row of the raw
    ''' grid. Checks run in order: empty name, then the database check, then a name search across
    ''' all three grids. Any failure shows a message, returns focus to the name box and adds
    ''' nothing.
    ''' </summary>
    Sub JK_FillRowMeterialsGroupGrid(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        Dim Row As Integer
        Dim Gname As String
        With JK_FrmProdGroupTypeJK
            Gname = ""
            Gname = JK_CheckDuplicateProdGroupType(JK_FrmProdGroupTypeJK, .txtDetailName1)
            If .txtDetailName1.Text.Trim = "" Then
                MsgBox("Please Enter Row Meterials Group ???", MsgBoxStyle.Information)
                .txtDetailName1.Focus()
            Else
                If JK_DuplicateRowMeterialsGroup(JK_FrmProdGroupTypeJK) = True Then
                    MsgBox("Duplicate Group Name Not Allowed ???", MsgBoxStyle.Exclamation)
                    .txtDetailName1.Focus()
                    Exit Sub
                Else
                    ' A non-empty result names the grid that already holds this name, and the
                    ' message quotes it. For example, "Steel" already in the pack grid yields
                    ' "Pack Materials Group".
                    Gname = JK_CheckDuplicateProdGroupType(JK_FrmProdGroupTypeJK, .txtDetailName1)
                    If Gname.Trim <> "" Then
                        MsgBox("Duplicate Group Name Not Allowed ???" & vbCr & " Already Using Under " & Gname, MsgBoxStyle.Exclamation)
                        .txtDetailName1.Focus()
                        Exit Sub
                    End If
                    ' Rows is the index one past the last row, so it is where the new row goes.
                    ' With a header and two groups, Rows = 3, the new group is written to row 3
                    ' and Rows becomes 4.
                    Row = .MSHFlexGrid1.Rows
                    .MSHFlexGrid1.Rows = Row + 1
                    .MSHFlexGrid1.set_TextMatrix(Row, 1, .txtDetailName1.Text.Trim())
                    ' Val reads leading digits only, so "12a" is stored as 12 and an empty number
                    ' box as 0. The number box is not cleared, so the next add reuses it unless it
                    ' is changed.
                    .MSHFlexGrid1.set_TextMatrix(Row, 0, Val(.txtDetailNo1.Text))
                    .txtDetailName1.Text = ""
                    If .MSHFlexGrid1.Rows > 1 Then
                        .MSHFlexGrid1.FixedRows = 1
                    End If
                    .txtDetailName1.Focus()
                End If
            End If
        End With
        Row = 0
    End Sub
    ''' <summary>
    ''' The parameter is typed Object, so member access here is late-bound and resolved at run time.
    ''' The value must still be a JK_FrmProdGroupTypeJK, because it is passed on to routines typed
    ''' for that form.
    ''' </summary>
    Sub JK_FillPackMeterialsGroupGrid(ByVal JK_FrmProdGroupTypeJK As Object)
        Dim Row As Integer
        Dim Gname As String
        With JK_FrmProdGroupTypeJK
            Gname = ""
            Gname = JK_CheckDuplicateProdGroupType(JK_FrmProdGroupTypeJK, .txtDetailName2)
            If .txtDetailName2.Text.Trim = "" Then
                MsgBox("Please Enter Pack Meterials Group ???", MsgBoxStyle.Information)
                .txtDetailName2.Focus()
            Else
                If JK_DuplicatePackMeterialsGroup(JK_FrmProdGroupTypeJK) = True Then
                    MsgBox("Duplicate Group Name Not Allowed ???", MsgBoxStyle.Exclamation)
                    .txtDetailName2.Focus()
                    Exit Sub
                Else
                    Gname = JK_CheckDuplicateProdGroupType(JK_FrmProdGroupTypeJK, .txtDetailName2)
                    If Gname.Trim <> "" Then
                        MsgBox("Duplicate Group Name Not Allowed ???" & vbCr & " Already Using Under " & Gname, MsgBoxStyle.Exclamation)
                        .txtDetailName2.Focus()
                        Exit Sub
                    End If
                    ' Appends to AxMSHFlexGrid1, the pack grid, at index Rows, in the same way as
                    ' the raw grid.
                    Row = .AxMSHFlexGrid1.Rows
                    .AxMSHFlexGrid1.Rows = Row + 1
                    If Not IsDBNull(.txtDetailName2.Text.Trim()) Then
                        .AxMSHFlexGrid1.set_TextMatrix(Row, 1, .txtDetailName2.Text.Trim())
                    Else
                        .AxMSHFlexGrid1.set_TextMatrix(Row, 1, "")
                    End If
                    .AxMSHFlexGrid1.set_TextMatrix(Row, 0, Val(.txtDetailNo2.Text))
                    .txtDetailName2.Text = ""
                    If .AxMSHFlexGrid1.Rows > 1 Then
                        .AxMSHFlexGrid1.FixedRows = 1
                    End If
                    .txtDetailName2.Focus()
                End If
            End If
        End With
        Row = 0
    End Sub
    ''' <summary>
    ''' Finished group version of the add routine, using txtDetailName3, txtDetailNo3 and
    ''' AxMSHFlexGrid2.
    ''' </summary>
    Sub JK_FillFinishedMeterialsGroupGrid(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        Dim Row As Integer
        Dim Gname As String
        With JK_FrmProdGroupTypeJK
            Gname = ""
            Gname = JK_CheckDuplicateProdGroupType(JK_FrmProdGroupTypeJK, .txtDetailName3)
            If .txtDetailName3.Text.Trim = "" Then
                MsgBox("Please Enter Finished Meterials Group ???", MsgBoxStyle.Information)
                .txtDetailName3.Focus()
            Else
                If JK_DuplicateFinishedMeterialsGroup(JK_FrmProdGroupTypeJK) = True Then
                    MsgBox("Duplicate Group Name Not Allowed ???", MsgBoxStyle.Exclamation)
                    .txtDetailName3.Focus()
                    Exit Sub
                Else
                    Gname = JK_CheckDuplicateProdGroupType(JK_FrmProdGroupTypeJK, .txtDetailName3)
                    If Gname.Trim <> "" Then
                        MsgBox("Duplicate Group Name Not Allowed ???" & vbCr & " Already Using Under " & Gname, MsgBoxStyle.Exclamation)
                        .txtDetailName3.Focus()
                        Exit Sub
                    End If
                    Row = .AxMSHFlexGrid2.Rows
                    .AxMSHFlexGrid2.Rows = Row + 1
                    .AxMSHFlexGrid2.set_TextMatrix(Row, 1, .txtDetailName3.Text.Trim())
                    .AxMSHFlexGrid2.set_TextMatrix(Row, 0, Val(.txtDetailNo3.Text))
                    .txtDetailName3.Text = ""
                    If .AxMSHFlexGrid2.Rows > 1 Then
                        .AxMSHFlexGrid2.FixedRows = 1
                    End If
                    .txtDetailName3.Focus()
                End If
            End If
        End With
        Row = 0
    End Sub
    ''' <summary>
    ''' Takes the selected row out of the raw grid for editing. Row 0 is the header and is ignored.
    ''' Its name and number are copied into the text boxes, so adding again puts the edited row
    ''' back, at the end of the grid.
    ''' </summary>
    Sub JK_RemoveRowMeterialsGroupGridItem(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim Row As Integer
        With JK_FrmProdGroupTypeJK
            Row = .MSHFlexGrid1.Row
            If Row > 0 Then
                .txtDetailName1.Text = .MSHFlexGrid1.get_TextMatrix(Row, 1)
                .txtDetailNo1.Text = .MSHFlexGrid1.get_TextMatrix(Row, 0)
                ' Moving the selected row to the last position and then cutting one row removes it
                ' while keeping the order of the others. With Rows = 5 and row 2 selected, rows 3
                ' and 4 shift up to 2 and 3, and Rows becomes 4.
                .MSHFlexGrid1.set_RowPosition(Row, .MSHFlexGrid1.Rows - 1)
                .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
                .txtDetailName1.Focus()
            End If
        End With
        Row = 0
    End Sub
    ''' <summary>
    ''' Pack grid version of the remove routine, refilling txtDetailName2 and txtDetailNo2.
    ''' </summary>
    Sub JK_RemovePackMeterialsGroupGridItem(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim Row As Integer
        With JK_FrmProdGroupTypeJK
            Row = .AxMSHFlexGrid1.Row
            If Row > 0 Then
                .txtDetailName2.Text = .AxMSHFlexGrid1.get_TextMatrix(Row, 1)
                .txtDetailNo2.Text = .AxMSHFlexGrid1.get_TextMatrix(Row, 0)
                .AxMSHFlexGrid1.set_RowPosition(Row, .AxMSHFlexGrid1.Rows - 1)
                .AxMSHFlexGrid1.Rows = .AxMSHFlexGrid1.Rows - 1
                .txtDetailName2.Focus()
            End If
        End With
        Row = 0
    End Sub
    ''' <summary>
    ''' Finished grid version of the remove routine, refilling txtDetailName3 and txtDetailNo3.
    ''' </summary>
    Sub JK_RemoveFinishedMeterialsGroupGridItem(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim Row As Integer
        With JK_FrmProdGroupTypeJK
            Row = .AxMSHFlexGrid2.Row
            If Row > 0 Then
                .txtDetailName3.Text = .AxMSHFlexGrid2.get_TextMatrix(Row, 1)
                .txtDetailNo3.Text = .AxMSHFlexGrid2.get_TextMatrix(Row, 0)
                .AxMSHFlexGrid2.set_RowPosition(Row, .AxMSHFlexGrid2.Rows - 1)
                .AxMSHFlexGrid2.Rows = .AxMSHFlexGrid2.Rows - 1
                .txtDetailName3.Focus()
            End If
        End With
        Row = 0
    End Sub
    ''' <summary>
    ''' Saves by full replacement. Every stored ProdGroupType row is deleted, and then each data row
    ''' of the three grids is inserted with type R, P or F. Errors are not trapped here, so they
    ''' reach the caller, and rows deleted before the failure stay deleted.
    ''' </summary>
    Sub JK_AcceptProdGroupTypeSno(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        Dim gno As Integer
        Dim Cnt As Integer
        Dim RSTProducGroup As ADODB.Recordset
        Dim StrProdGroupType As String
        Dim StrProdGroupType1 As String
        Dim StrProdGroupType2 As String
        Dim StrProdGroupType3 As String
        Dim mode As Integer
        With JK_FrmProdGroupTypeJK
            RSTProducGroup = New ADODB.Recordset
            StrProdGroupType = "Select * from ProdGroupType "
            ' Cursor type 3 is a static cursor, so RecordCount holds the real count, and lock type
            ' 2 is pessimistic locking, so Delete is allowed.
            RSTProducGroup.Open(StrProdGroupType, G_Con, 3, 2)
            Cnt = RSTProducGroup.RecordCount
            ' mode 1 records a first entry into an empty table and mode 2 an edit of existing
            ' rows. The log call at the end uses it to pick the message.
            mode = IIf(Cnt = 0, 1, 2)
            If Cnt > 0 Then
                Do While Not RSTProducGroup.EOF()
                    RSTProducGroup.Delete()
                    RSTProducGroup.MoveNext()
                Loop
            End If
            If ((RSTProducGroup Is Nothing) = False) Then
                RSTProducGroup.Close()
            End If
            If .MSHFlexGrid1.Rows > 1 Then
                ' The loop starts at 1 to skip the header row. The recordset is reopened and
                ' closed for each inserted row. Gno is written as the Val of column 0, so an empty
                ' or non-numeric cell is saved as 0.
                For gno = 1 To .MSHFlexGrid1.Rows - 1
                    StrProdGroupType1 = "Select * from ProdGroupType"
                    RSTProducGroup.Open(StrProdGroupType1, G_Con, 3, 2)
                    RSTProducGroup.AddNew()
                    RSTProducGroup.Fields("Gno").Value = Val(.MSHFlexGrid1.get_TextMatrix(gno, 0))
                    RSTProducGroup.Fields("Groupname").Value = .MSHFlexGrid1.get_TextMatrix(gno, 1)
                    RSTProducGroup.Fields("Type").Value = "R"
                    RSTProducGroup.Update()
                    If ((RSTProducGroup Is Nothing) = False) Then
                        RSTProducGroup.Close()
                    End If
                Next
            End If
            If .AxMSHFlexGrid1.Rows > 1 Then
                For gno = 1 To .AxMSHFlexGrid1.Rows - 1
                    StrProdGroupType2 = "Select * from ProdGroupType"
                    RSTProducGroup.Open(StrProdGroupType2, G_Con, 3, 2)
                    RSTProducGroup.AddNew()
                    RSTProducGroup.Fields("Gno").Value = Val(.AxMSHFlexGrid1.get_TextMatrix(gno, 0))
                    RSTProducGroup.Fields("Groupname").Value = .AxMSHFlexGrid1.get_TextMatrix(gno, 1)
                    RSTProducGroup.Fields("Type").Value = "P"
                    RSTProducGroup.Update()
                    If ((RSTProducGroup Is Nothing) = False) Then
                        RSTProducGroup.Close()
                    End If
                Next
            End If
            If .AxMSHFlexGrid2.Rows > 1 Then
                For gno = 1 To .AxMSHFlexGrid2.Rows - 1
                    StrProdGroupType3 = "Select * from ProdGroupType"
                    RSTProducGroup.Open(StrProdGroupType3, G_Con, 3, 2)
                    RSTProducGroup.AddNew()
                    RSTProducGroup.Fields("Gno").Value = Val(.AxMSHFlexGrid2.get_TextMatrix(gno, 0))
                    RSTProducGroup.Fields("Groupname").Value = .AxMSHFlexGrid2.get_TextMatrix(gno, 1)
                    RSTProducGroup.Fields("Type").Value = "F"
                    RSTProducGroup.Update()
                    If ((RSTProducGroup Is Nothing) = False) Then
                        RSTProducGroup.Close()
                    End If
                Next
            End If
            If .BtnAccept.Text = "&Accept" Then
                .txtDetailName1.Focus()
            Else
                .txtDetailName1.Focus()
            End If
            ' Records the save in the user log as either an entry or an edit, depending on mode.
            WriteUserlog(IIf(mode = 1, "Product Group Categorisation Entry", "Product Group Categorisation Edit"), "ProdGroupType", "MASTERCREATION", "", "", "", "", "", Nothing, mode, 0)
        End With
        gno = 0
        Cnt = 0
        RSTProducGroup = Nothing
        StrProdGroupType = Nothing
        StrProdGroupType1 = Nothing
        StrProdGroupType2 = Nothing
        StrProdGroupType3 = Nothing
        mode = 0
    End Sub

    ''' <summary>
    ''' Returns which grid already holds the trimmed text of gname, or an empty string if none does.
    ''' Without MSHFlexGridValidate, it searches the raw, pack and finished grids in that order and
    ''' returns the label of the first match. For example, " steel " against a raw row "Steel"
    ''' returns "Raw Materials Group", since Option Compare Text ignores case.
    ''' </summary>
    Function JK_CheckDuplicateProdGroupType(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK, ByVal gname As System.Windows.Forms.TextBox, Optional ByVal MSHFlexGridValidate As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid = Nothing) As String
        On Error GoTo L0
        ' The result is a String, so assigning False stores the text "False". Every path that ends
        ' normally overwrites it with a label or the empty string.
        JK_CheckDuplicateProdGroupType = False
        Dim ROW As Integer
        Dim tablename As String
        Dim Col As Integer
        With JK_FrmProdGroupTypeJK
            If (MSHFlexGridValidate Is Nothing) Then
                If .MSHFlexGrid1.Rows > 1 Then
                    For ROW = 1 To .MSHFlexGrid1.Rows - 1
                        If .MSHFlexGrid1.get_TextMatrix(ROW, 1).Trim = gname.Text.Trim Then
                            tablename = "Raw Materials Group"
                            JK_CheckDuplicateProdGroupType = tablename
                            Exit Function
                        End If
                    Next
                End If
                If .AxMSHFlexGrid1.Rows > 1 Then
                    For ROW = 1 To .AxMSHFlexGrid1.Rows - 1
                        If .AxMSHFlexGrid1.get_TextMatrix(ROW, 1).Trim = gname.Text.Trim Then
                            tablename = "Pack Materials Group"
                            JK_CheckDuplicateProdGroupType = tablename
                            Exit Function
                        End If
                    Next
                End If
                If .AxMSHFlexGrid2.Rows > 1 Then
                    For ROW = 1 To .AxMSHFlexGrid2.Rows - 1
                        If .AxMSHFlexGrid2.get_TextMatrix(ROW, 1).Trim = gname.Text.Trim Then
                            tablename = "Finished Materials Group"
                            JK_CheckDuplicateProdGroupType = tablename
                            Exit Function
                        End If
                    Next
                End If
            Else
                ' When a specific grid is passed, only that grid is searched. A hit assigns True,
                ' which becomes the text "True", so callers that test for a non-empty result read
                ' it as a duplicate.
                If MSHFlexGridValidate.Rows > 1 Then
                    For ROW = 1 To MSHFlexGridValidate.Rows - 1
                        If MSHFlexGridValidate.get_TextMatrix(ROW, 1).Trim = gname.Text.Trim Then
                            JK_CheckDuplicateProdGroupType = True
                            Exit Function
                        End If
                    Next
                End If
            End If
        End With
        tablename = ""
        JK_CheckDuplicateProdGroupType = tablename
        ROW = 0
        Col = 0
        Exit Function
' Shows the error text and resumes at the next statement. The search then continues, and unless a
' later match exits first, the result is reset to an empty string at the end.
L0:
        MsgBox(Err.Description)
        Resume Next
    End Function
    ''' <summary>
    ''' Database check used before a raw group is added. It queries ProdGroupType rows whose
    ''' Groupname equals the numeric value of txtDetailNo1. It returns True only when such a row's
    ''' column at index 1 equals that same number, and False otherwise.
    ''' </summary>
    Function JK_DuplicateRowMeterialsGroup(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK) As Boolean
        On Error Resume Next
        Dim a As Integer
        Dim tcount As Integer
        Dim strname As String
        Dim rstCheck As ADODB.Recordset
        With JK_FrmProdGroupTypeJK
            JK_DuplicateRowMeterialsGroup = False
            rstCheck = New ADODB.Recordset

            ' Str puts a leading space before a non-negative number, so a number box holding "7"
            ' gives the condition Groupname =  7.
            strname = "Select * from ProdGroupType Where Groupname = " + Str(Val(.txtDetailNo1.Text.Trim)) + ""
            ' The static cursor (3) is what makes RecordCount meaningful here. Lock type -1 leaves
            ' the locking unspecified, since the recordset is only read.
            rstCheck.Open(strname, G_Con, 3, -1)
            tcount = rstCheck.RecordCount
            If tcount > 0 Then
                ' Only the first returned record is examined. With On Error Resume Next, a value
                ' that cannot convert to Integer is skipped and the comparison uses the previous
                ' value of a.
                a = rstCheck.Fields(1).Value
                If a = Val(.txtDetailNo1.Text) Then
                    JK_DuplicateRowMeterialsGroup = True
                    Exit Function
                End If
            End If
            If ((rstCheck Is Nothing) = False) Then
                rstCheck.Close()
            End If

        End With
        a = Nothing
        tcount = Nothing
        strname = Nothing
        rstCheck = Nothing
    End Function
    ''' <summary>
    ''' Pack group version of the database check. It uses txtDetailNo2 and compares column index 2
    ''' of the first matching record.
    ''' </summary>
    Function JK_DuplicatePackMeterialsGroup(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK) As Boolean
        On Error Resume Next
        Dim a As String
        Dim tcount As Integer
        Dim strname As String
        Dim rstCheck As ADODB.Recordset
        With JK_FrmProdGroupTypeJK
            JK_DuplicatePackMeterialsGroup = False
            rstCheck = New ADODB.Recordset

            strname = "Select * from ProdGroupType Where Groupname = " + Str(Val(.txtDetailNo2.Text.Trim)) + ""
            rstCheck.Open(strname, G_Con, 3, -1)
            tcount = rstCheck.RecordCount
            If tcount > 0 Then
                ' a is a String here, so comparing it with the number from Val converts it to a
                ' number first.
                a = rstCheck.Fields(2).Value
                If a = Val(.txtDetailNo2.Text) Then
                    JK_DuplicatePackMeterialsGroup = True
                End If
            End If
            If ((rstCheck Is Nothing) = False) Then
                rstCheck.Close()
            End If
        End With
        a = Nothing
        tcount = Nothing
        strname = Nothing
        rstCheck = Nothing
    End Function
    ''' <summary>
    ''' Finished group version of the database check. It uses txtDetailNo3 and compares column index
    ''' 3 of the first matching record.
    ''' </summary>
    Function JK_DuplicateFinishedMeterialsGroup(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK) As Boolean
        On Error Resume Next
        Dim a As String
        Dim tcount As Integer
        Dim strname As String
        Dim rstCheck As ADODB.Recordset
        With JK_FrmProdGroupTypeJK
            JK_DuplicateFinishedMeterialsGroup = False
            rstCheck = New ADODB.Recordset

            strname = "Select * from ProdGroupType Where Groupname = " + Str(Val(.txtDetailNo3.Text.Trim)) + ""
            rstCheck.Open(strname, G_Con, 3, -1)
            tcount = rstCheck.RecordCount
            If tcount > 0 Then
                a = rstCheck.Fields(3).Value
                If a = Val(.txtDetailNo3.Text) Then
                    JK_DuplicateFinishedMeterialsGroup = True
                End If
            End If
            If ((rstCheck Is Nothing) = False) Then
                rstCheck.Close()
            End If
        End With
        a = Nothing
        tcount = Nothing
        strname = Nothing
        rstCheck = Nothing
    End Function

    ''' <summary>
    ''' Deletes every ProdGroupType row, using the same static cursor with pessimistic locking as
    ''' the save. The delete is logged only when there were rows to remove, so clearing an empty
    ''' table leaves no log entry.
    ''' </summary>
    Sub JK_DeleteProdGroupTypeSno(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim Cnt As Integer
        Dim RSTProducGroup As ADODB.Recordset
        Dim StrProdGroupType As String
        With JK_FrmProdGroupTypeJK
            RSTProducGroup = New ADODB.Recordset
            StrProdGroupType = "Select * from ProdGroupType"
            RSTProducGroup.Open(StrProdGroupType, G_Con, 3, 2)
            Cnt = RSTProducGroup.RecordCount
            If Cnt > 0 Then
                Do While Not RSTProducGroup.EOF()
                    RSTProducGroup.Delete()
                    RSTProducGroup.MoveNext()
                Loop
            End If
            If ((RSTProducGroup Is Nothing) = False) Then
                RSTProducGroup.Close()
            End If
            If Cnt > 0 Then
                ' 3 is the mode value passed for deletions, alongside 1 for entry and 2 for edit
                ' in the save routine.
                WriteUserlog("Product Group Categorisation Delete", "ProdGroupType", "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
            End If
            .txtDetailName1.Focus()
        End With
        Cnt = 0
        RSTProducGroup = Nothing
        StrProdGroupType = Nothing
    End Sub

    ''' <summary>
    ''' Loads the stored categorisation into the three grids. It sets the Accept or Modify caption
    ''' and the Delete button from whether any row is stored.
    ''' </summary>
    Sub JK_GetProdGroupTypeSno(ByVal JK_FrmProdGroupTypeJK As JK_FrmProdGroupTypeJK)
        On Error Resume Next
        Dim Cnt As Integer
        Dim Row As Integer
        Dim RSTProducGroup As ADODB.Recordset
        Dim StrProdGroupType As String
        Dim StrProdGroupType1 As String
        Dim StrProdGroupType2 As String
        With JK_FrmProdGroupTypeJK
            ' The grids are reset first, so a reload replaces their contents instead of appending
            ' to rows already shown.
            JK_ResizeRowMeterialsGroupGrid(JK_FrmProdGroupTypeJK)
            JK_ResizePackMeterialsGroupGrid(JK_FrmProdGroupTypeJK)
            JK_ResizeFinishedMeterialsGroupGrid(JK_FrmProdGroupTypeJK)
            RSTProducGroup = New ADODB.Recordset
            ' The raw group query uses a LEFT JOIN, so an R row with no matching [Group] record
            ' still loads. Columns 0 and 1 come from [Group], not from ProdGroupType. A stored R
            ' row whose Gno has no group therefore shows an empty name and number 0, and the next
            ' save writes it back that way.
            StrProdGroupType = "SELECT [Group].gno As gno,[Group].groupname as groupname, ProdGroupType.* FROM (ProdGroupType LEFT JOIN [Group] ON ProdGroupType.Gno = [Group].gno) Where ProdGroupType.Type = 'R'"
            RSTProducGroup.Open(StrProdGroupType, G_Con, 3, -1)
            Cnt = RSTProducGroup.RecordCount
            ' Pack and finished rows load, and the form switches to Modify, whenever any row is
            ' stored, also with no 'R' rows, so a save (a full replace) keeps them. With an empty
            ' table the form stays in Accept mode with Delete disabled.
            If Cnt > 0 OrElse Not G_Con.Execute("Select * From ProdGroupType").EOF Then
                If Cnt > 0 Then
                    Do While Not RSTProducGroup.EOF()
                        Row = .MSHFlexGrid1.Rows
                        .MSHFlexGrid1.Rows = Row + 1
                        If IsDBNull(RSTProducGroup.Fields("groupname").Value) Then
                            .MSHFlexGrid1.set_TextMatrix(Row, 1, "")
                        Else
                            .MSHFlexGrid1.set_TextMatrix(Row, 1, RSTProducGroup.Fields("groupname").Value)
                        End If

                        If Not IsDBNull(RSTProducGroup.Fields("gno").Value) Then
                            .MSHFlexGrid1.set_TextMatrix(Row, 0, RSTProducGroup.Fields("gno").Value)
                        Else
                            .MSHFlexGrid1.set_TextMatrix(Row, 0, 0)
                        End If
                        RSTProducGroup.MoveNext()
                    Loop
                End If
                If ((RSTProducGroup Is Nothing) = False) Then
                    RSTProducGroup.Close()
                End If
                If .MSHFlexGrid1.Rows > 1 Then
                    .MSHFlexGrid1.FixedRows = 1
                End If

                ' The pack group query uses an INNER JOIN, so P rows whose Gno has no matching
                ' [Group] record are not loaded. Because the save is a full replace, those rows
                ' are dropped at the next save.
                StrProdGroupType1 = "SELECT [Group].gno As gno,[Group].groupname as groupname, ProdGroupType.* FROM (ProdGroupType INNER JOIN [Group] ON ProdGroupType.Gno = [Group].gno) Where ProdGroupType.Type = 'P'"
                RSTProducGroup.Open(StrProdGroupType1, G_Con, 3, -1)
                Cnt = RSTProducGroup.RecordCount
                If Cnt > 0 Then
                    Do While Not RSTProducGroup.EOF()
                        Row = .AxMSHFlexGrid1.Rows
                        .AxMSHFlexGrid1.Rows = Row + 1
                        If IsDBNull(RSTProducGroup.Fields("groupname").Value) Then
                            .AxMSHFlexGrid1.set_TextMatrix(Row, 1, "")
                        Else
                            .AxMSHFlexGrid1.set_TextMatrix(Row, 1, RSTProducGroup.Fields("groupname").Value)
                        End If
                        ' No null test is needed for gno here, because the inner join only returns
                        ' rows whose gno matched a [Group] record.
                        .AxMSHFlexGrid1.set_TextMatrix(Row, 0, RSTProducGroup.Fields("gno").Value)
                        RSTProducGroup.MoveNext()
                    Loop
                End If
                If ((RSTProducGroup Is Nothing) = False) Then
                    RSTProducGroup.Close()
                End If
                If .AxMSHFlexGrid1.Rows > 1 Then
                    .AxMSHFlexGrid1.FixedRows = 1
                End If


                StrProdGroupType2 = "SELECT [Group].gno As gno,[Group].groupname as groupname, ProdGroupType.* FROM (ProdGroupType INNER JOIN [Group] ON ProdGroupType.Gno = [Group].gno) Where ProdGroupType.Type = 'I' OR ProdGroupType.Type = 'F'"
                RSTProducGroup.Open(StrProdGroupType2, G_Con, 3, -1)
                Cnt = RSTProducGroup.RecordCount
                If Cnt > 0 Then
                    Do While Not RSTProducGroup.EOF()
                        Row = .AxMSHFlexGrid2.Rows
                        .AxMSHFlexGrid2.Rows = Row + 1
                        If IsDBNull(RSTProducGroup.Fields("groupname").Value) Then
                            .AxMSHFlexGrid2.set_TextMatrix(Row, 1, "")
                        Else
                            .AxMSHFlexGrid2.set_TextMatrix(Row, 1, RSTProducGroup.Fields("groupname").Value)
                        End If
                        .AxMSHFlexGrid2.set_TextMatrix(Row, 0, RSTProducGroup.Fields("gno").Value)
                        RSTProducGroup.MoveNext()
                    Loop
                End If
                If ((RSTProducGroup Is Nothing) = False) Then
                    RSTProducGroup.Close()
                End If
                If .AxMSHFlexGrid2.Rows > 1 Then
                    .AxMSHFlexGrid2.FixedRows = 1
                End If

                ' The Modify caption and the enabled Delete button mark that a stored
                ' categorisation exists. The save routine gives focus to the same box under either
                ' caption.
                .BtnAccept.Text = "&Modify"
                .BtnDelete.Enabled = True
            Else
                .BtnDelete.Enabled = False
                .BtnAccept.Text = "&Accept"
            End If
        End With
        Cnt = 0
        Row = 0
        RSTProducGroup = Nothing
        StrProdGroupType = Nothing
        StrProdGroupType1 = Nothing
        StrProdGroupType2 = Nothing
    End Sub

End Module
