' Shows a selection dialog with up to four grids, a text box and a check box, and stores the
' user's choices per report name and customer number in the Cusparty table over G_Con.
' Sk_LoadCusparty fills each requested grid through Sk_PrepareCuspartyGrid, either from a query or
' from a comma list, and lays the grids out. It then restores saved choices through
' Sk_GetCuspartyDefault and Sk_GetGridCuspartyDef, shows the form modally, and writes the choices
' back through Sk_SaveCuspartyDefault and Sk_GetCuspartyGridStatus. Every grid keeps a selection
' picture in column 0, a hidden 0/1 flag in column 1 and data from column 2 on. Option Compare
' Text makes string "=" tests here case-insensitive.
Option Compare Text
Imports common
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports ADODB
Module Sk_ModCusparty
    ''' <summary>
    ''' Late-bound form object shared by every function here; its controls (grids, labels, images,
    ''' Text1, Check1) are resolved by name at run time, so the grids filled before ShowDialog are
    ''' the same ones read when saving.
    ''' </summary>
    Private SK_FrmCusparty As Object
    'Types of parameters.
    'P_RSql1-P_RSql4(String) - Sql to be used to query the database .
    '                           Accepts Rsql,Parameter in the format (Rsql::Parameter)
    'P_SqlType1-P_SqlType4(long) - 0 if no recordset has to be passed,1 if only the condition is passed
    'P_Header1-P_Header4(String) - Captions of the grid if recordset is not passed(separated by commas).
    'P_ColWidth1-P_ColWidth4(String) - Column width of the grid if recordset is not passed(separated by commas).
    'P_Align1-P_Align4(String) - Alignment of the cells in the grid respectively (separated by commas).
    'P_SelType1-P_SelType4(long) - 1 for multiple , 2 for single select.
    'P_Cnn1- P_Cnn4(Connection type) - Connection,Condition based on these values.
    'P_AutoResize(long) - 1 if auto resize is needed,else default resizing mechanism applied.
    'P_Txthead(String) - Text to be displayed in the headerBarText.
    'P_ReportName (String)- ReportName.
    'P_CuspartyNo(long) - Client Type
    'P_GetGrid1Def-P_GetGrid4Def(long) - 1 to retrieve the grid entry settings,based on P_ReportName,P_CuspartyNo .
    'P_GetTextDef(long) - 1 to retrieve the text entry settings,based on P_ReportName,P_CuspartyNo.
    'P_GetCheckDef(long) - 1 to retrieve the checkbox settings,based on P_ReportName,P_CuspartyNo .

    Function Sk_LoadCusparty(ByVal P_RSql1 As String, ByVal P_SqlType1 As Long, ByVal P_Header1 As String, ByVal P_ColWidth1 As String, ByVal P_Align1 As String, ByVal P_SelType1 As Long, ByVal P_Cnn1 As ADODB.Connection _
  , Optional ByVal P_AutoResize As Long = 0, Optional ByVal P_Txthead As String = "", Optional ByVal P_ChkBoxCap As String = "", Optional ByVal P_RSql2 As String = "", Optional ByVal P_SqlType2 As Long = 0, Optional ByVal P_Header2 As String = "", Optional ByVal P_ColWidth2 As String = "", Optional ByVal P_Align2 As String = "" _
  , Optional ByVal P_SelType2 As Long = 0, Optional ByVal P_Cnn2 As ADODB.Connection = Nothing, Optional ByVal P_RSql3 As String = "", Optional ByVal P_SqlType3 As Long = 0, Optional ByVal P_Header3 As String = "", Optional ByVal P_ColWidth3 As String = "", Optional ByVal P_Align3 As String = "" _
  , Optional ByVal P_SelType3 As Long = 0, Optional ByVal P_Cnn3 As ADODB.Connection = Nothing, Optional ByVal P_RSql4 As String = "", Optional ByVal P_SqlType4 As Long = 0, Optional ByVal P_Header4 As String = "", Optional ByVal P_ColWidth4 As String = "", Optional ByVal P_Align4 As String = "" _
  , Optional ByVal P_SelType4 As Long = 0, Optional ByVal P_Cnn4 As ADODB.Connection = Nothing, Optional ByVal P_ReportName As String = "", Optional ByVal P_CuspartyNo As Long = 0, Optional ByVal P_GetGrid1Def As Long = 0 _
  , Optional ByVal P_GetGrid2Def As Long = 0, Optional ByVal P_GetGrid3Def As Long = 0, Optional ByVal P_GetGrid4Def As Long = 0, Optional ByVal P_GetTextDef As Long = 0, Optional ByVal P_GetCheckDef As Long = 0) As Long
        ' Grids are set up in the order 4, 3, 2, 1, and a grid is used only when its selection
        ' type is above zero. Each call ends with the form shown modally, and saved defaults are
        ' applied before the dialog and written after it.
        On Error GoTo ErrHandler
        Dim arrRsql1() As String
        Dim lRSql1 As String
        Dim arrRsql2() As String
        Dim lRSql2 As String
        Dim arrRsql3() As String
        Dim lRSql3 As String
        Dim arrRsql4() As String
        Dim lRSql4 As String
        Dim lColumns As Integer
        'Record Status
        Dim lGrid1_RecordStatus As Integer = 0
        Dim lGrid2_RecordStatus As Integer = 0
        Dim lGrid3_RecordStatus As Integer = 0
        Dim lGrid4_RecordStatus As Integer = 0
        Dim lCusTotalRows As Integer

        ' Starts from a hidden, cleared state, then places the grids in a 2x2 layout: grids 1 and
        ' 2 form the top row (193 high, at x 5 and 273), and grids 3 and 4 form the bottom row
        ' (117 high, at y 222).
        With SK_FrmCusparty
            .Label5.Text = "" 'Clear this First.
            .MSHFlexGrid1.Visible = False
            .MSHFlexGrid2.Visible = False
            .MSHFlexGrid3.Visible = False
            .MSHFlexGrid4.Visible = False
            .Label2.Visible = False
            .Text1.Visible = False
            .Check1.Visible = False
            .MSHFlexGrid1.Size = New System.Drawing.Size(265, 193)
            .MSHFlexGrid1.Location = New System.Drawing.Point(5, 26)
            .MSHFlexGrid2.Size = New System.Drawing.Size(265, 193)
            .MSHFlexGrid2.Location = New System.Drawing.Point(273, 26)
            .MSHFlexGrid3.Size = New System.Drawing.Size(265, 117)
            .MSHFlexGrid3.Location = New System.Drawing.Point(5, 222)
            .MSHFlexGrid4.Size = New System.Drawing.Size(265, 117)
            .MSHFlexGrid4.Location = New System.Drawing.Point(273, 222)
            ' With SQL type 0 the text is split on "::": part 0 is the query, kept in the label's
            ' Tag, and part 1, if present, becomes the label caption. For example, "Select A,B
            ' From T::Branch" gives the query "Select A,B From T" and the caption "Branch".
            If Val(P_SelType4) > 0 Then ' Fourth Recordset
                If P_SqlType4 = 0 Then ' To Extract criteria and sql string
                    arrRsql4 = Split(P_RSql4, "::")
                    lRSql4 = arrRsql4(0)
                    .LblGrid4.Tag = lRSql4
                    If UBound(arrRsql4) >= 1 Then
                        .LblGrid4.Text = arrRsql4(1)
                    End If
                Else
                    ' With any other SQL type the whole string is passed on unchanged, and
                    ' Sk_PrepareCuspartyGrid reads it as a comma-separated item list.
                    lRSql4 = P_RSql4
                End If
                ' The result is the grid row marked with "|CURP|" in list mode, or 0 when no row
                ' is marked.
                lGrid4_RecordStatus = Sk_PrepareCuspartyGrid(.MSHFlexGrid4, lRSql4, P_SqlType4, P_Header4, P_ColWidth4, P_Align4, P_SelType4, P_Cnn4, 4)
                ' Counts the grids in use, which decides the auto-resize layout below.
                lColumns = Val(lColumns) + 1
            End If
            If Val(P_SelType3) > 0 Then ' Third Recordset
                If P_SqlType3 = 0 Then ' To Extract criteria and sql string
                    arrRsql3 = Split(P_RSql3, "::")
                    lRSql3 = arrRsql3(0)
                    .LblGrid3.Tag = lRSql3
                    If UBound(arrRsql3) >= 1 Then
                        .LblGrid3.Text = arrRsql3(1)
                    End If
                Else
                    lRSql3 = P_RSql3
                End If
                lGrid3_RecordStatus = Sk_PrepareCuspartyGrid(.MSHFlexGrid3, lRSql3, P_SqlType3, P_Header3, P_ColWidth3, P_Align3, P_SelType3, P_Cnn3, 3)
                lColumns = Val(lColumns) + 1
            End If
            If Val(P_SelType2) > 0 Then ' Second Recordset
                If P_SqlType2 = 0 Then ' To Extract criteria and sql string
                    arrRsql2 = Split(P_RSql2, "::")
                    lRSql2 = arrRsql2(0)
                    .LblGrid2.Tag = lRSql2
                    If UBound(arrRsql2) >= 1 Then
                        .LblGrid2.Text = arrRsql2(1)
                    End If
                Else
                    lRSql2 = P_RSql2
                End If
                lGrid2_RecordStatus = Sk_PrepareCuspartyGrid(.MSHFlexGrid2, lRSql2, P_SqlType2, P_Header2, P_ColWidth2, P_Align2, P_SelType2, P_Cnn2, 2)
                lColumns = Val(lColumns) + 1
            End If
            If Val(P_SelType1) > 0 Then 'First Recordset
                If P_SqlType1 = 0 Then ' To Extract criteria and sql string
                    arrRsql1 = Split(P_RSql1, "::")
                    lRSql1 = arrRsql1(0)
                    .LblGrid1.Tag = lRSql1
                    If UBound(arrRsql1) >= 1 Then
                        .LblGrid1.Text = arrRsql1(1)
                    End If
                Else
                    lRSql1 = P_RSql1
                End If
                lGrid1_RecordStatus = Sk_PrepareCuspartyGrid(.MSHFlexGrid1, lRSql1, P_SqlType1, P_Header1, P_ColWidth1, P_Align1, P_SelType1, P_Cnn1, 1)
                lColumns = Val(lColumns) + 1
            End If
            ' With exactly one grid, every grid is moved to the top-left corner, but only the grid
            ' in use is enlarged to cover the whole area.
            If Val(lColumns) = 1 And P_AutoResize > 0 Then ' If only one recordset i gettin disp,then autoresize it to full size
                If Val(P_SelType1) > 0 Then
                    .MSHFlexGrid1.Size = New System.Drawing.Size(533, 313)
                End If
                .MSHFlexGrid1.Location = New System.Drawing.Point(5, 26)
                If Val(P_SelType2) > 0 Then
                    .MSHFlexGrid2.Size = New System.Drawing.Size(533, 313)
                End If
                .MSHFlexGrid2.Location = New System.Drawing.Point(5, 26)
                If Val(P_SelType3) > 0 Then
                    .MSHFlexGrid3.Size = New System.Drawing.Size(533, 313)
                End If
                .MSHFlexGrid3.Location = New System.Drawing.Point(5, 26)
                If Val(P_SelType4) > 0 Then
                    .MSHFlexGrid4.Size = New System.Drawing.Size(533, 313)
                End If
                .MSHFlexGrid4.Location = New System.Drawing.Point(5, 26)
            ElseIf Val(lColumns) <= 3 And P_AutoResize > 0 Then ' If there is only three gettin disp,then autoresize it to full half size
                ' When grids 1 and 2 are shown without grid 3, both stretch to full height side by
                ' side. When grids 1 and 3 are shown without grid 2, both stretch to full width,
                ' one above the other.
                If Val(P_SelType1) > 0 And Val(P_SelType2) > 0 And Val(P_SelType3) = 0 Then
                    ' The full height of 313 spans both rows plus the gap: 193 + 3 + 117 = 313, so
                    ' a grid starting at y 26 ends at 339, the same bottom edge as a bottom-row
                    ' grid (222 + 117). Any other combination keeps the 2x2 layout.
                    .MSHFlexGrid1.Size = New System.Drawing.Size(265, 313)
                    .MSHFlexGrid1.Location = New System.Drawing.Point(5, 26)
                    .MSHFlexGrid2.Size = New System.Drawing.Size(265, 313)
                    .MSHFlexGrid2.Location = New System.Drawing.Point(273, 26)
                End If
                If Val(P_SelType1) > 0 And Val(P_SelType3) > 0 And Val(P_SelType2) = 0 Then
                    ' The full width of 533 is two columns plus the gap: 265 + 3 + 265.
                    .MSHFlexGrid1.Size = New System.Drawing.Size(533, 193)
                    .MSHFlexGrid1.Location = New System.Drawing.Point(5, 26)
                    .MSHFlexGrid3.Size = New System.Drawing.Size(533, 117)
                    .MSHFlexGrid3.Location = New System.Drawing.Point(5, 222)
                End If
            End If
            'Populate(if any) Default settings,
            If Val(P_SelType4) > 0 Then
                ' Column 2 is the first data column because columns 0 and 1 hold the picture and
                ' the flag. Without a "|CURP|" row, the cursor goes to row 1.
                If Val(lGrid4_RecordStatus) > 0 Then ' If Rows exist in grid,then select a default Row and place the cursor 
                    .MSHFlexGrid4.Row = Val(lGrid4_RecordStatus)
                    .MSHFlexGrid4.Col = 2
                Else 'else select first row and place the cursor there
                    .MSHFlexGrid4.Row = 1
                    .MSHFlexGrid4.Col = 2
                End If
            End If
            If Val(P_SelType3) > 0 Then
                If Val(lGrid3_RecordStatus) > 0 Then ' If Rows exist in grid,then select a default Row and place the cursor 
                    .MSHFlexGrid3.Row = Val(lGrid3_RecordStatus)
                    .MSHFlexGrid3.Col = 2
                Else 'else select first row and place the cursor there
                    .MSHFlexGrid3.Row = 1
                    .MSHFlexGrid3.Col = 2
                End If
            End If
            If Val(P_SelType2) > 0 Then
                If Val(lGrid2_RecordStatus) > 0 Then ' If Rows exist in grid,then select a default Row and place the cursor 
                    .MSHFlexGrid2.Row = Val(lGrid2_RecordStatus)
                    .MSHFlexGrid2.Col = 2
                Else 'else select first row and place the cursor there
                    .MSHFlexGrid2.Row = 1
                    .MSHFlexGrid2.Col = 2
                End If
            End If
            If Val(P_SelType1) > 0 Then
                If Val(lGrid1_RecordStatus) > 0 Then ' If Rows exist in grid,then select a default Row and place the cursor 
                    .MSHFlexGrid1.Row = Val(lGrid1_RecordStatus)
                    .MSHFlexGrid1.Col = 2
                Else 'else select first row and place the cursor there
                    .MSHFlexGrid1.Row = 1
                    .MSHFlexGrid1.Col = 2
                End If
            End If
            ' Blank captions leave the text already on the form unchanged, but the check box,
            ' header label and text box are shown in every case.
            If P_ChkBoxCap.Trim <> "" Then
                .Check1.Text = P_ChkBoxCap
            End If
            .Check1.Visible = True
            If P_Txthead.Trim <> "" Then
                .Label2.Text = P_Txthead
            End If
            .Label2.Visible = True
            .Text1.Visible = True
            ' Any positive flag turns on both loading defaults before the dialog and saving after
            ' it. For example, P_GetTextDef = 1 alone gives 1, so the Cusparty row is read and
            ' rewritten even though no grid is restored.
            lCusTotalRows = P_GetGrid1Def + P_GetGrid2Def + P_GetGrid3Def + P_GetGrid4Def + P_GetTextDef + P_GetCheckDef
            If Val(lCusTotalRows) > 0 Then 'Get All the settings,based on which they can be disp
                Sk_GetCuspartyDefault(P_ReportName, P_CuspartyNo, P_GetGrid1Def, P_GetGrid2Def, P_GetGrid3Def, P_GetGrid4Def, P_GetTextDef, P_GetCheckDef, P_SelType1, P_SelType2, P_SelType3, P_SelType4)
            End If

            ' ShowDialog blocks until the form closes, so the save below records the user's final
            ' choices.
            .ShowDialog()
            If Val(lCusTotalRows) > 0 Then 'Save All the settings,based on which they can be disp
                ' Only the grid flags are passed, so the text box and check box values are written
                ' on every save.
                Sk_SaveCuspartyDefault(P_ReportName, P_CuspartyNo, P_GetGrid1Def, P_GetGrid2Def, P_GetGrid3Def, P_GetGrid4Def)
            End If
        End With

        ' Resets the locals to their defaults; this has no effect outside the function.
        lGrid1_RecordStatus = Nothing
        lGrid2_RecordStatus = Nothing
        lGrid3_RecordStatus = Nothing
        lGrid4_RecordStatus = Nothing
        arrRsql4 = Nothing : lRSql4 = Nothing : arrRsql3 = Nothing : lRSql3 = Nothing : lCusTotalRows = Nothing
        lGrid1_RecordStatus = Nothing : lGrid2_RecordStatus = Nothing : lGrid3_RecordStatus = Nothing : lGrid4_RecordStatus = Nothing : arrRsql2 = Nothing : lRSql2 = Nothing : arrRsql1 = Nothing
        lRSql1 = Nothing : lCusTotalRows = Nothing : lGrid1_RecordStatus = Nothing : arrRsql1 = Nothing : lRSql1 = Nothing : lCusTotalRows = Nothing
        lColumns = Nothing : arrRsql4 = Nothing : lRSql4 = Nothing
        Exit Function
ErrHandler:
        ' The log line takes the last 8 characters of the stack trace text as the position. The
        ' loop keeps only the name of the last frame it visits. createErrorLogDir runs before each
        ' append to the log file.
        Dim st As New StackTrace(Err.GetException, True)
        Dim lineNo As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim FUNName As String = ""
        For Each sf As StackFrame In st.GetFrames
            FUNName = sf.GetMethod().Name & Chr(13) & Chr(10)
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then ' Including Ws Checks for locks
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\operation\errorlog\ModCuspartySaveErr.txt", "  LN: -" & lineNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FUNName & Chr(13) & Chr(10), True)
            System.Threading.Thread.Sleep(2000)
            ' Resume runs the failing statement again after a 2-second wait. There is no retry
            ' count, so this repeats until the statement succeeds or raises a different error.
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\operation\errorlog\ModCuspartySaveErr.txt", "  LN: -" & lineNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FUNName & Chr(13) & Chr(10), True)
            ' Any other error is logged, and execution continues with the statement after the one
            ' that failed.
            Resume Next
        End If
    End Function
    Function Sk_GetCuspartyDefault(ByVal P_ReportName As String, ByVal P_CuspartyNo As Long, ByVal P_GetGrid1Def As Long, ByVal P_GetGrid2Def As Long, ByVal P_GetGrid3Def As Long, ByVal P_GetGrid4Def As Long, ByVal P_GetTextDef As Long, ByVal P_GetCheckDef As Long, ByVal P_SelType1 As Long _
  , ByVal P_SelType2 As Long, ByVal P_SelType3 As Long, ByVal P_SelType4 As Long) As Long
        ' Reads at most one Cusparty row for the report and customer number and pushes its values
        ' into the form. Grid lists are applied only where their flag is set, and an empty list
        ' leaves that grid as prepared.
        On Error GoTo ErrHandler
        Dim lRcount As Integer
        Dim lRst As New ADODB.Recordset
        Dim vg1 As String = "" 'Get gridcoldef1
        Dim vg2 As String = "" 'Get gridcoldef2
        Dim vg3 As String = "" 'Get gridcoldef3
        Dim vg4 As String = "" 'Get gridcoldef4
        Dim strQry As String = ""
        With SK_FrmCusparty
            lRcount = lRst.RecordCount
            ' Single quotes in the report name are doubled so the name stays inside its SQL string
            ' literal; the customer number is inserted as a number.
            strQry = "Select * From Cusparty " & "Where ReportName = '" & Replace(P_ReportName, "'", "''") & "' And cuspartyno = (" & P_CuspartyNo & ")"
            ' A static cursor gives a usable RecordCount, which is then used to tell "row found"
            ' from "no row".
            lRst.Open(strQry, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            lRcount = lRst.RecordCount
            ' When no row exists, vg1 to vg4 stay empty, so Sk_GetGridCuspartyDef changes nothing.
            If lRcount > 0 Then
                ' A null or empty value becomes ""; anything else is the comma list of 0/1 flags
                ' written by Sk_GetCuspartyGridStatus.
                If Not IsDBNull(lRst.Fields("Grid1").Value) Then
                    If lRst.Fields("Grid1").Value.ToString <> "" Then
                        vg1 = lRst.Fields("Grid1").Value
                    Else
                        vg1 = ""
                    End If
                Else
                    vg1 = ""
                End If
            If Not IsDBNull(lRst.Fields("Grid2").Value) Then
                If lRst.Fields("Grid2").Value.ToString <> "" Then
                    vg2 = lRst.Fields("Grid2").Value
                Else
                    vg2 = ""
                End If
            Else
                vg2 = ""
            End If
            If Not IsDBNull(lRst.Fields("Grid3").Value) Then
                If lRst.Fields("Grid3").Value.ToString <> "" Then
                    vg3 = lRst.Fields("Grid3").Value
                Else
                    vg3 = ""
                End If
            Else
                vg3 = ""
            End If
            If Not IsDBNull(lRst.Fields("Grid4").Value) Then
                If lRst.Fields("Grid4").Value.ToString <> "" Then
                    vg4 = lRst.Fields("Grid4").Value
                Else
                    vg4 = ""
                End If
            Else
                vg4 = ""
            End If
            End If
            ' Each grid's saved list is applied with that grid's own selection type, so the
            ' matching selected or unselected images are used.
            If P_GetGrid1Def > 0 Then
                Sk_GetGridCuspartyDef(.MSHFlexGrid1, vg1, P_SelType1)
            End If
            If P_GetGrid2Def > 0 Then
                Sk_GetGridCuspartyDef(.MSHFlexGrid2, vg2, P_SelType2)
            End If
            If P_GetGrid3Def > 0 Then
                Sk_GetGridCuspartyDef(.MSHFlexGrid3, vg3, P_SelType3)
            End If
            If P_GetGrid4Def > 0 Then
                Sk_GetGridCuspartyDef(.MSHFlexGrid4, vg4, P_SelType4)
            End If
            ' A null or empty stored value clears the text box instead of keeping what the form
            ' held.
            If P_GetTextDef > 0 Then
                If Not IsDBNull(lRst.Fields("Textvalue").Value) Then
                    If lRst.Fields("Textvalue").Value.ToString <> "" Then
                        .Text1.Text = lRst.Fields("Textvalue").Value
                    Else
                        .Text1.Text = ""
                    End If
                Else
                    .Text1.Text = ""
                End If
            End If
            ' The check box is set only when a row was found; otherwise it keeps its current
            ' state.
            If P_GetCheckDef > 0 AndAlso lRcount > 0 Then
                If lRst.Fields("Checkbox").Value = True Then
                    .Check1.Checked = True
                Else
                    .Check1.Checked = False
                End If
            End If
        End With
        If Not lRst Is Nothing Then
            lRst.Close()
        End If
        lRcount = Nothing : lRst = Nothing : strQry = Nothing : vg1 = Nothing : vg2 = Nothing : vg3 = Nothing : vg4 = Nothing
        Exit Function
ErrHandler:
        ' Same logging, retry and resume scheme as the handler in Sk_LoadCusparty.
        Dim st As New StackTrace(Err.GetException, True)
        Dim lineNo As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim FUNName As String = ""
        For Each sf As StackFrame In st.GetFrames
            FUNName = sf.GetMethod().Name & Chr(13) & Chr(10)
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then ' Including Ws Checks for locks
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\operation\errorlog\ModCuspartySaveErr.txt", "  LN: -" & lineNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FUNName & Chr(13) & Chr(10), True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\operation\errorlog\ModCuspartySaveErr.txt", "  LN: -" & lineNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FUNName & Chr(13) & Chr(10), True)
            Resume Next
        End If
    End Function
    Function Sk_GetGridCuspartyDef(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal P_DefVal As String, ByVal P_SelType As Long) As Long
        ' Flags are applied by position. Element i of the list goes to row i + 1, column 1, and
        ' Val turns non-numeric text into 0. With On Error Resume Next, entries beyond the grid's
        ' last row fail and are skipped.
        On Error Resume Next
        Dim lArrDefVal() As String 'To hold the test values
        Dim L_I As Integer
        With SK_FrmCusparty
            If P_DefVal.Trim <> "" Then
                lArrDefVal = Split(P_DefVal, ",")
                For L_I = LBound(lArrDefVal) To UBound(lArrDefVal)
                    P_Tgt.set_TextMatrix(L_I + 1, 1, Val(lArrDefVal(L_I)))
                    ' Flag 0 gets the unselected picture (Image1 for multiple select, Image3 for
                    ' single select). Any non-zero flag gets Image2 or Image4. For example,
                    ' "1,0,1" marks rows 1 and 3 as selected and row 2 as not selected.
                    If Val(lArrDefVal(L_I)) = 0 Then
                        P_Tgt.Row = L_I + 1
                        P_Tgt.Col = 0
                        If P_SelType = 1 Then
                            P_Tgt.CellPicture = .Image1.Image
                        End If
                        If P_SelType = 2 Then
                            P_Tgt.CellPicture = .Image3.Image
                        End If
                        P_Tgt.CellPictureAlignment = 4
                        P_Tgt.CellBackColor = P_Tgt.BackColorFixed
                        P_Tgt.set_ColWidth(0, 300)
                        P_Tgt.set_ColAlignmentFixed(0, 4)
                        P_Tgt.set_ColAlignment(0, 1)
                        P_Tgt.set_ColWidth(1, 1)
                    Else
                        P_Tgt.Row = L_I + 1
                        P_Tgt.Col = 0
                        If P_SelType = 1 Then
                            P_Tgt.CellPicture = .Image2.Image
                        End If
                        If P_SelType = 2 Then
                            P_Tgt.CellPicture = .Image4.Image
                        End If
                        P_Tgt.CellPictureAlignment = 4
                        P_Tgt.CellBackColor = P_Tgt.BackColorFixed
                        P_Tgt.set_ColWidth(0, 300)
                        P_Tgt.set_ColAlignmentFixed(0, 4)
                        P_Tgt.set_ColAlignment(0, 1)
                        P_Tgt.set_ColWidth(1, 1)
                    End If
                Next
                ' Because Sk_LoadCusparty calls this after putting the cursor on the "|CURP|" row,
                ' a non-empty saved list moves that grid's cursor back to row 1, column 2.
                P_Tgt.Row = 1
                P_Tgt.Col = 2
            End If
        End With
        lArrDefVal = Nothing : L_I = Nothing
    End Function
    Function Sk_SaveCuspartyDefault(ByVal P_ReportName As String, ByVal P_CuspartyNo As Long, ByVal P_GetGrid1Def As Long, ByVal P_GetGrid2Def As Long, ByVal P_GetGrid3Def As Long, ByVal P_GetGrid4Def As Long) As Long
        ' Replaces the stored row for this report and customer number with the form's current
        ' values. The delete and the insert run in one transaction on G_Con, and errors are
        ' skipped by On Error Resume Next.
        On Error Resume Next
        Dim vg1 As String = "" 'Get gridcoldef1
        Dim vg2 As String = "" 'Get gridcoldef2
        Dim vg3 As String = "" 'Get gridcoldef3
        Dim vg4 As String = "" 'Get gridcoldef4
        Dim lRst As New ADODB.Recordset
        Dim strQry As String = ""
        Dim strSelQry As String = ""
        With SK_FrmCusparty
            ' The transaction covers the delete and the AddNew below, so both are kept or both are
            ' undone.
            G_Con.BeginTrans()
            strQry = "Delete * From Cusparty " & "Where ReportName = '" & Replace(P_ReportName, "'", "''") & "' And cuspartyno = (" & P_CuspartyNo & ")"
            ' A DELETE returns no rows, so the recordset stays closed and can be opened again for
            ' the SELECT below.
            lRst.Open(strQry, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            strSelQry = "Select * From Cusparty " & "Where ReportName = '" & Replace(P_ReportName, "'", "''") & "' And cuspartyno = (" & P_CuspartyNo & ")"
            ' The SELECT matches the row just deleted and returns an empty, updatable set that
            ' AddNew appends to.
            lRst.Open(strSelQry, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            lRst.AddNew()
            lRst.Fields("ReportName").Value = P_ReportName
            lRst.Fields("cuspartyno").Value = P_CuspartyNo
            ' A blank text box leaves Textvalue unset on the new row; the check box is always
            ' written as True or False.
            If .Text1.Text.ToString.Trim <> "" Then
                lRst.Fields("Textvalue").Value = .Text1.Text
            End If
            If .Check1.Checked = True Then
                lRst.Fields("Checkbox").Value = True
            Else
                lRst.Fields("Checkbox").Value = False
            End If
            If P_GetGrid1Def > 0 Then
                vg1 = Sk_GetCuspartyGridStatus(.MSHFlexGrid1)
            End If
            If P_GetGrid2Def > 0 Then
                vg2 = Sk_GetCuspartyGridStatus(.MSHFlexGrid2)
            End If
            If P_GetGrid3Def > 0 Then
                vg3 = Sk_GetCuspartyGridStatus(.MSHFlexGrid3)
            End If
            If P_GetGrid4Def > 0 Then
                vg4 = Sk_GetCuspartyGridStatus(.MSHFlexGrid4)
            End If
            ' Grid fields are written only for flagged grids that produced a non-empty list, so
            ' the other Grid columns stay unset on the new row.
            If vg1.Trim <> "" Then
                lRst.Fields("Grid1").Value = vg1
            End If
            If vg2.Trim <> "" Then
                lRst.Fields("Grid2").Value = vg2
            End If
            If vg3.Trim <> "" Then
                lRst.Fields("Grid3").Value = vg3
            End If
            If vg4.Trim <> "" Then
                lRst.Fields("Grid4").Value = vg4
            End If
            lRst.Update()
            ' If Update failed (its error is skipped), the record is still in add mode. Cancelling
            ' and rolling back then also undoes the delete, so the previous row survives.
            If lRst.EditMode <> ADODB.EditModeEnum.adEditNone Then
                lRst.CancelUpdate()
                G_Con.RollbackTrans()
            Else
                G_Con.CommitTrans()
            End If
        End With
        If Not lRst Is Nothing Then
            lRst.Close()
        End If
        vg1 = Nothing : vg2 = Nothing : vg3 = Nothing : vg4 = Nothing : strQry = Nothing : strSelQry = Nothing
        lRst = Nothing
    End Function
    Function Sk_GetCuspartyGridStatus(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid) As String
        ' Builds the comma list stored in GridN by reading each data row's column 1 through Val in
        ' row order. For example, flags 1, 0, 1 give "1,0,1", and a grid with only the header row
        ' gives "". The list is positional, so it restores correctly only when the rows come back
        ' in the same order.
        On Error Resume Next
        Dim R_String As String = ""
        Dim L_Str As String = ""
        Dim L_I As Integer
        For L_I = 1 To P_Tgt.Rows - 1
            L_Str = Val(P_Tgt.get_TextMatrix(L_I, 1))
            If R_String = "" Then
                R_String = L_Str
            Else
                R_String = R_String & "," & L_Str
            End If
        Next
        Sk_GetCuspartyGridStatus = R_String
        R_String = Nothing : L_Str = Nothing : L_I = Nothing
    End Function
    Function Sk_PrepareCuspartyGrid(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal P_Sql As String _
 , ByVal P_SqlType As Long, ByVal P_Header As String, ByVal P_ColWidth As String _
 , ByVal P_Align As String, ByVal P_SelType As Long, ByVal P_Cnn As ADODB.Connection, ByVal P_GridNo As Long) As Object
        ' Fills one grid either from a query (SQL type 0) or from a comma list (any other type),
        ' then applies headers, widths and alignment to the data columns. The result is the
        ' "|CURP|" row index, or 0.
        On Error GoTo ErrHandler
        Dim lArrSql() As String
        Dim L_Row As Integer
        Dim L_Str As String
        Dim L_Len As Integer
        Dim arrHeader() As String
        Dim arrColWidth() As String
        Dim arrAlign() As String
        Dim lHdr As String
        Dim lColWid As String
        Dim lAlign As String
        Dim rs As New ADODB.Recordset
        Dim lRowsHold As Integer = 0
        Dim L_Temp As Integer
        Dim L_Temp1 As Integer

        With SK_FrmCusparty
            lRowsHold = 0
            If P_SqlType = 0 Then
                ' Presets a header row, one data row, two fixed columns and two data columns. If
                ' the query returns no rows, the recordset is not bound and this empty shape
                ' remains.
                P_Tgt.Rows = 2
                P_Tgt.Cols = 4
                P_Tgt.FixedRows = 1
                P_Tgt.FixedCols = 2
                rs.Open(P_Sql, P_Cnn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockUnspecified)
                If Not rs.EOF Then
                    P_Tgt.Recordset = rs
                End If
                If Not rs Is Nothing Then
                    rs.Close()
                End If
                P_Tgt.set_RowHeight(0, 250)
                ' With repeat fill, each cell property set next applies to the whole selected
                ' range. Rows 1 to Rows-1 of column 0 get the unselected picture, and column 1
                ' gets the flag 0.
                P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
                P_Tgt.Row = 1
                P_Tgt.Col = 0
                P_Tgt.RowSel = P_Tgt.Rows - 1
                P_Tgt.ColSel = 0
                If P_SelType = 1 Then
                    P_Tgt.CellPicture = .Image1.Image
                End If
                If P_SelType = 2 Then
                    P_Tgt.CellPicture = .Image3.Image
                End If
                P_Tgt.CellPictureAlignment = 4
                P_Tgt.CellBackColor = P_Tgt.BackColorFixed
                P_Tgt.Row = 1
                P_Tgt.Col = 1
                P_Tgt.RowSel = P_Tgt.Rows - 1
                P_Tgt.ColSel = 1
                P_Tgt.Text = 0
                P_Tgt.Row = 1
                P_Tgt.Col = 2
                ' Switching back to single fill makes later cell property writes affect only the
                ' current cell.
                P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
                P_Tgt.set_ColWidth(0, 300)
                P_Tgt.set_ColAlignmentFixed(0, 4)
                P_Tgt.set_ColAlignment(0, 1)
                ' Column 1 is given a width of 1 so the 0/1 flags stay almost invisible.
                P_Tgt.set_ColWidth(1, 1)
            Else
                ' List mode starts with the header row only and one data column (column 2); each
                ' item appends a row.
                P_Tgt.Rows = 1
                P_Tgt.Cols = 3
                lArrSql = Split(P_Sql, ",")
                For L_Row = LBound(lArrSql) To UBound(lArrSql)
                    L_Temp = P_Tgt.Rows
                    P_Tgt.Rows = L_Temp + 1
                    L_Str = lArrSql(L_Row).Trim
                    L_Len = L_Str.Length
                    L_Temp1 = 0
                    ' "|SL|" marks an item as pre-selected (flag 1, selected picture). "|CURP|"
                    ' marks the cursor row. Both prefixes are removed from the text, and the
                    ' length used is taken after trimming.
                    If Left(L_Str, 4) = "|SL|" Then ' To check whether this item has to be pre selected
                        L_Str = Right(L_Str, L_Len - 4)
                        L_Temp1 = 1
                    ElseIf Left(L_Str, 6) = "|CURP|" Then ' To check whether the cursor has to be placed at a particular cell
                        L_Str = Right(L_Str, L_Len - 6)
                        L_Temp1 = 0
                        ' If several items carry "|CURP|", the last one sets the row. For example,
                        ' "A,|SL|B,|CURP|C" gives rows A (0), B (1), C (0) and returns 3.
                        lRowsHold = L_Temp 'As the position of the grid entry has to be hold
                    End If
                    P_Tgt.set_TextMatrix(L_Temp, 2, L_Str)
                    P_Tgt.set_TextMatrix(L_Temp, 1, L_Temp1)
                    If L_Temp1 = 0 Then
                        P_Tgt.Row = L_Temp
                        P_Tgt.Col = 0
                        If P_SelType = 1 Then
                            P_Tgt.CellPicture = .Image1.Image
                        End If
                        If P_SelType = 2 Then
                            P_Tgt.CellPicture = .Image3.Image
                        End If
                        P_Tgt.CellPictureAlignment = 4
                        P_Tgt.CellBackColor = P_Tgt.BackColorFixed
                        P_Tgt.set_ColWidth(0, 300)
                        P_Tgt.set_ColAlignmentFixed(0, 4)
                        P_Tgt.set_ColAlignment(0, 1)
                        P_Tgt.set_ColWidth(1, 1)
                    Else
                        P_Tgt.Row = L_Temp
                        P_Tgt.Col = 0
                        If P_SelType = 1 Then
                            P_Tgt.CellPicture = .Image2.Image
                        End If
                        If P_SelType = 2 Then
                            P_Tgt.CellPicture = .Image4.Image
                        End If
                        P_Tgt.CellPictureAlignment = 4
                        P_Tgt.CellBackColor = P_Tgt.BackColorFixed
                        P_Tgt.set_ColWidth(0, 300)
                        P_Tgt.set_ColAlignmentFixed(0, 4)
                        P_Tgt.set_ColAlignment(0, 1)
                        P_Tgt.set_ColWidth(1, 1)
                    End If
                Next
                If P_Tgt.Rows > 1 Then
                    P_Tgt.FixedRows = 1
                End If
                If P_Tgt.Cols > 2 Then
                    P_Tgt.FixedCols = 2
                End If
                ' A header height of 1 hides the header row in list mode.
                P_Tgt.set_RowHeight(0, 1)
            End If
            arrHeader = Split(P_Header, ",")
            arrColWidth = Split(P_ColWidth, ",")
            arrAlign = Split(P_Align, ",")
            ' Header, width and alignment entries are matched to data columns from column 2 on, so
            ' entry 0 describes column 2.
            For L_Row = 2 To P_Tgt.Cols - 1
                ' Because of this reset, a missing entry (too few commas) raises an error that the
                ' handler skips with Resume Next, and the column falls back to a blank header,
                ' width 1500 and alignment 1.
                lHdr = "" : lColWid = "" : lAlign = ""
                lHdr = arrHeader(L_Row - 2)
                lColWid = arrColWidth(L_Row - 2)
                lAlign = arrAlign(L_Row - 2)
                If lHdr.Trim <> "" Then
                    P_Tgt.set_TextMatrix(0, L_Row, lHdr)
                End If
                If Val(lColWid) > 0 Then
                    P_Tgt.set_ColWidth(L_Row, Val(lColWid))
                Else
                    P_Tgt.set_ColWidth(L_Row, 1500)
                End If
                If Val(lAlign) > 0 Then
                    P_Tgt.set_ColAlignment(L_Row, Val(lAlign))
                Else
                    P_Tgt.set_ColAlignment(L_Row, 1)
                End If
                P_Tgt.set_ColAlignmentFixed(L_Row, 1)
            Next
            P_Tgt.Tag = P_SelType
            P_Tgt.Row = 1
            P_Tgt.Col = 2
            ' Only the grid named by P_GridNo is shown, so it must match P_Tgt.
            If P_GridNo = 1 Then
                .MSHFlexGrid1.Visible = True
            End If
            If P_GridNo = 2 Then
                .MSHFlexGrid2.Visible = True
            End If
            If P_GridNo = 3 Then
                .MSHFlexGrid3.Visible = True
            End If
            If P_GridNo = 4 Then
                .MSHFlexGrid4.Visible = True
            End If
            ' FixedRows must stay below Rows and FixedCols below Cols, hence the guards before
            ' setting them again.
            If P_Tgt.Rows > 1 Then
                P_Tgt.FixedRows = 1
            End If
            If P_Tgt.Cols > 2 Then
                P_Tgt.FixedCols = 2
            End If
            Sk_PrepareCuspartyGrid = Val(lRowsHold)
        End With
        lArrSql = Nothing : lRowsHold = Nothing : L_Row = Nothing : L_Str = Nothing : L_Len = Nothing : arrHeader = Nothing : arrColWidth = Nothing : arrAlign = Nothing : lHdr = Nothing : lColWid = Nothing : lAlign = Nothing : rs = Nothing : lRowsHold = Nothing : L_Temp = Nothing : L_Temp1 = Nothing
        Exit Function
ErrHandler:
        Dim st As New StackTrace(Err.GetException, True)
        Dim lineNo As String = Microsoft.VisualBasic.Right(st.ToString, 8)
        Dim FUNName As String = ""
        For Each sf As StackFrame In st.GetFrames
            FUNName = sf.GetMethod().Name & Chr(13) & Chr(10)
        Next
        createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then ' Including Ws Checks for locks
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\operation\errorlog\ModCuspartySaveErr.txt", "  LN: -" & lineNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FUNName & Chr(13) & Chr(10), True)
            System.Threading.Thread.Sleep(2000)
            Resume
        Else
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\operation\errorlog\ModCuspartySaveErr.txt", "  LN: -" & lineNo & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FUNName & Chr(13) & Chr(10), True)
            Resume Next
        End If
    End Function
    Function SK_ResetCuspartygridtext(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal P_Tx As String) As Long
        ' Incremental search on the grid's current column. The first row whose text starts with
        ' P_Tx (trimmed, case-insensitive) is scrolled to the top, selected and coloured lime.
        ' Only the current cell's colour is reset first.
        On Error Resume Next
        Dim I As Integer, J As Integer, VSearchStr As String, VStr As String, VMatchStr As String, VLeftStr As String
        Dim L_I As Integer
        If P_Tx <> "" Then
            P_Tgt.CellBackColor = P_Tgt.BackColor
            P_Tgt.Refresh()
            I = P_Tgt.Rows
            J = P_Tgt.Col
            For L_I = 1 To I - 1
                ' The length of the trimmed search text sets how much of each cell is compared.
                ' For example, "ab " compares the first 2 characters, so "Abacus" matches.
                VSearchStr = P_Tx.Trim.Length
                VStr = P_Tgt.get_TextMatrix(L_I, J)
                VMatchStr = P_Tx.Trim
                VLeftStr = Left(VStr, VSearchStr)
                ' If no row matches, the cursor stays where it was with its colour reset.
                If VMatchStr.ToUpper = VLeftStr.ToUpper Then
                    P_Tgt.TopRow = L_I
                    P_Tgt.Row = L_I
                    P_Tgt.Col = J
                    P_Tgt.CellBackColor = Color.Lime
                    Exit For
                End If
            Next
        Else
            P_Tgt.CellBackColor = P_Tgt.BackColor
            P_Tgt.Refresh()
            ' Empty search text re-sorts the grid and returns to row 1 with the lime highlight.
            P_Tgt.Sort = 1
            P_Tgt.Refresh()
            P_Tgt.TopRow = 1
            P_Tgt.Row = 1
            P_Tgt.CellBackColor = Color.Lime
        End If
        I = Nothing : J = Nothing : VSearchStr = Nothing : VStr = Nothing : VMatchStr = Nothing : VLeftStr = Nothing : L_I = Nothing
    End Function
    Private Function AS_Check_PCTextDataType_220411(ByVal PCText As String, ByVal vToCheck As String) As String
        ' Splits vToCheck on "#". If any part is not numeric, each "(" in PCText becomes "('" and
        ' each ")" becomes "')", so a list such as "(12)" becomes "('12')". When every part is
        ' numeric, PCText is returned unchanged.
        On Error Resume Next
        Dim arrvalue() As String
        arrvalue = Split(vToCheck, "#")
        Dim tempVal As Integer
        Dim FlagNotString As Boolean = False
        Dim RString As String

        'Extract data from the array passed.
        For tempVal = LBound(arrvalue) To UBound(arrvalue)
            'check whether the value passed is Numeric or Not.
            If Not IsNumeric(arrvalue(tempVal)) Then
                FlagNotString = True
                Exit For
            End If
        Next

        If FlagNotString Then
            RString = Replace(PCText, "(", "('", 1, -1, vbTextCompare)
            RString = Replace(RString, ")", "')", 1, -1, vbTextCompare)
        Else
            RString = PCText
        End If
        Return RString
    End Function
End Module
