' Deletes a processing entry and reverses its stock effects, and opens a shared multi-column
' selection dialog that writes the chosen value back into form controls. The delete routine works
' on the serial number in the form's Txtsno box. It removes the header row, then walks the input
' and output detail rows to adjust stock and godown stock and to build a log list, and only then
' deletes those detail rows. The selection helper loads a query into the grid of the single
' SK_FrmMulticolSelection instance. It passes its settings through labels, tags and shared module
' variables, shows the form modally, then reads the result code and text back from it. All
' database work goes through the open ADODB connection G_Con or the connection passed in.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports ADODB.CommandTypeEnum
Imports ADODB.ConnectModeEnum
Imports ADODB.ConnectOptionEnum
Imports ADODB.CursorLocationEnum
Imports ADODB.CursorTypeEnum
Imports ADODB.EventReasonEnum
Imports ADODB.EventStatusEnum
Imports ADODB.ExecuteOptionEnum
Imports ADODB.FieldAttributeEnum
Imports ADODB.MarshalOptionsEnum
Imports ADODB.ObjectStateEnum
Imports ADODB.ParameterAttributesEnum
Imports ADODB.ParameterDirectionEnum
Imports ADODB.SeekEnum
Imports ADODB.XactAttributeEnum

Imports ADODB.DataTypeEnum
Imports ADODB.FieldStatusEnum
Imports Microsoft.VisualBasic.DateInterval

Imports ADODB.LockTypeEnum
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Module JK_ModProductionEntry


    ''' <summary>
    ''' Reverses one processing entry identified by Val(Txtsno.Text); a non-numeric serial gives 0,
    ''' so every statement then targets Sno 0.
    ''' </summary>
    Public Sub JK_DeleteProductionEntry(ByVal JK_FrmProductionEntry As Object, Optional ByRef userLogProduct As List(Of common.UserLogModel) = Nothing)
        Dim dummy As Integer
        Dim MyRecordSet As New ADODB.Recordset
        Dim MyRecordSet1 As New ADODB.Recordset
        ' The list is replaced before the confirmation prompt, so a caller that answers No still
        ' gets back a new empty list.
        userLogProduct = New List(Of common.UserLogModel)

        Dim stockqty As Double
        Dim BalAftStockqty As Double
        Dim JK_FrmProd As Object
        JK_FrmProd = JK_FrmProductionEntry
        Dim NewUserLogProduct As common.UserLogModel
        Dim msgResult As MsgBoxStyle
        msgResult = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Conversion")
        If msgResult = MsgBoxResult.Yes Then
            Dim Myrecordset5 As New ADODB.Recordset
            Dim sqlstr5 As String
            ' The header row goes first, but the detail rows stay until the deletes further down,
            ' so both loops below can still read them.
            sqlstr5 = "Delete * From processing " & _
                    "Where Sno = (" & Val(JK_FrmProd.Txtsno.Text) & ")"
            Myrecordset5.Open(sqlstr5, G_Con, adOpenStatic, adLockUnspecified)
            Dim sqlstr7 As String
            ' Input detail rows: each input product and batch is added back to stock, because
            ' deleting the entry undoes its consumption.
            sqlstr7 = "Select processingindetail.inpno1 , " & _
                         "processingindetail.inpno1qty ," & _
                         "processingindetail.batchno," & _
                    "processingindetail.godownname " & _
                   "From  processingindetail " & _
                  " Where  processingindetail.Sno = (" & Val(JK_FrmProd.Txtsno.Text) & ")"
            MyRecordSet1.Open(sqlstr7, G_Con, adOpenStatic, adLockPessimistic)
            If MyRecordSet1.RecordCount > 0 Then
                Do While Not MyRecordSet1.EOF
                    ' One "D" log entry is added per detail row, even when no matching stock row
                    ' exists and no stock is changed.
                    NewUserLogProduct = New common.UserLogModel(Val(MyRecordSet1.Fields("inpno1").Value), CType(MyRecordSet1.Fields("batchno").Value, String), 0, 0, "D", 0)
                    userLogProduct.Add(NewUserLogProduct)
                    Dim sqlstr9 As String
                    sqlstr9 = "Select stock.quantity From stock " & _
                                " Where stock.pno1 = (" & Val(MyRecordSet1.Fields("inpno1").Value) & ")" & "  And   stock.batchno = '" & Replace(MyRecordSet1.Fields("batchno").Value.ToString, "'", "''") & "'"
                    ' Stock rows are matched by product number and batch; quotes in the batch text
                    ' are doubled so they stay inside the SQL literal.
                    MyRecordSet.Open("Select stock.quantity From stock " & _
                                " Where stock.pno1 = (" & Val(MyRecordSet1.Fields("inpno1").Value) & ")" & "  And   stock.batchno = '" & Replace(MyRecordSet1.Fields("batchno").Value.ToString, "'", "''") & "'", G_Con, adOpenStatic, adLockPessimistic)
                    ' Without a matching stock row, neither the stock quantity nor the godown
                    ' stock is touched for this detail row.
                    If MyRecordSet.RecordCount > 0 Then
                        stockqty = 0
                        ' A null, zero or negative detail quantity is treated as 0, so the stock
                        ' row is rewritten unchanged but the godown call still runs with 0.
                        If Not IsDBNull(MyRecordSet1.Fields("inpno1qty").Value) AndAlso MyRecordSet1.Fields("inpno1qty").Value > 0 Then
                            stockqty = Val(MyRecordSet1.Fields("inpno1qty").Value)
                        End If
                        If MyRecordSet1.Fields("godownname").Value.ToString <> "" Then
                            ' Godown stock is adjusted only when the detail row names a godown;
                            ' input rows pass 1 as the first argument, output rows pass 0.
                            Call dmSaveGodownStock(1, MyRecordSet1.Fields("inpno1").Value, MyRecordSet1.Fields("batchno").Value, stockqty, 0, MyRecordSet1.Fields("godownname").Value.ToString, "M", "")
                        End If
                        BalAftStockqty = Val(MyRecordSet.Fields("quantity").Value)
                        ' Example: stock 10.5 and input quantity 2.25 give 12.75, stored below as
                        ' "12.750".
                        BalAftStockqty = Val(BalAftStockqty + stockqty)
                        ' The quantity is written as text rounded to three decimals, so a sum such
                        ' as 1.23456 is stored as 1.235.
                        MyRecordSet.Fields("quantity").Value = VB.Format(BalAftStockqty, "######0.000")
                        ' Writes only the current stock record back before the recordset is closed
                        ' and reopened for the next detail row.
                        MyRecordSet.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
                        If MyRecordSet.State = 1 Then MyRecordSet.Close()
                    End If
                    If MyRecordSet.State = 1 Then MyRecordSet.Close()
                    MyRecordSet1.MoveNext()
                Loop
                If MyRecordSet1.State = 1 Then MyRecordSet1.Close()
                stockqty = 0
                BalAftStockqty = 0
            End If
            If MyRecordSet.State = 1 Then MyRecordSet.Close()
            If MyRecordSet1.State = 1 Then MyRecordSet1.Close()
            Dim sqlstrot As String
            Dim sqlstrtot As String
            ' Output detail rows: each produced product and batch is taken back out of stock.
            sqlstrtot = "Select processingoutdetail.outpno1 , " & _
                       "processingoutdetail.outpno1qty ," & _
                       "processingoutdetail.batchno," & _
                     "processingoutdetail.godownname " & _
                    "From  processingoutdetail " & _
                   " Where  processingoutdetail.Sno = (" & Val(JK_FrmProd.Txtsno.Text) & ")"
            MyRecordSet1.Open(sqlstrtot, G_Con, adOpenStatic, adLockPessimistic)
            If MyRecordSet1.RecordCount > 0 Then
                Do While Not MyRecordSet1.EOF
                    NewUserLogProduct = New common.UserLogModel(Val(MyRecordSet1.Fields("outpno1").Value), CType(MyRecordSet1.Fields("batchno").Value, String), 0, 0, "D", 0)
                    userLogProduct.Add(NewUserLogProduct)
                    sqlstrot = "Select stock.quantity From stock " & _
                                " Where stock.pno1 = (" & Val(MyRecordSet1.Fields("outpno1").Value) & ")" & "  And   stock.batchno = '" & Replace(MyRecordSet1.Fields("batchno").Value.ToString, "'", "''") & "'"
                    MyRecordSet.Open(sqlstrot, G_Con, adOpenStatic, adLockPessimistic)

                    If MyRecordSet.RecordCount > 0 Then
                        stockqty = 0
                        If Not IsDBNull(MyRecordSet1.Fields("outpno1qty").Value) AndAlso MyRecordSet1.Fields("outpno1qty").Value > 0 Then
                            stockqty = Val(MyRecordSet1.Fields("outpno1qty").Value)
                        End If
                        If MyRecordSet1.Fields("godownname").Value.ToString <> "" Then
                            Call dmSaveGodownStock(0, MyRecordSet1.Fields("outpno1").Value, MyRecordSet1.Fields("batchno").Value, stockqty, 0, MyRecordSet1.Fields("godownname").Value, "M", "")
                        End If
                        BalAftStockqty = Val(MyRecordSet.Fields("quantity").Value)
                        ' Example: stock 5 and output quantity 2 leave 3.000; stock 3 and output 3
                        ' leave 0.000.
                        BalAftStockqty = Val(BalAftStockqty - stockqty)
                        MyRecordSet.Fields("quantity").Value = VB.Format(BalAftStockqty, "######0.000")
                        MyRecordSet.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
                        ' A stock row whose quantity falls to exactly zero is removed, so a fully
                        ' reversed output leaves no empty batch row behind.
                        If MyRecordSet.Fields("quantity").Value = 0 Then
                            MyRecordSet.Delete()
                        End If
                        If MyRecordSet.State = 1 Then MyRecordSet.Close()
                    End If
                    If MyRecordSet.State = 1 Then MyRecordSet.Close()
                    MyRecordSet1.MoveNext()
                Loop
                If MyRecordSet1.State = 1 Then MyRecordSet1.Close()
                stockqty = 0
                BalAftStockqty = 0
            End If
            If MyRecordSet.State = 1 Then MyRecordSet.Close()
            If MyRecordSet1.State = 1 Then MyRecordSet1.Close()
            Dim sqlstr1 As String
            ' Detail rows are deleted only after both loops have used them for the stock reversal;
            ' running these deletes earlier would leave the loops with nothing to reverse.
            sqlstr1 = "Delete * From processingindetail " & _
                        "Where Sno = (" & Val(JK_FrmProd.Txtsno.Text) & ")"
            Myrecordset5.Open(sqlstr1, G_Con, adOpenDynamic, adLockPessimistic)
            If Myrecordset5.State = 1 Then Myrecordset5.Close()
            Dim sqlstr2 As String
            sqlstr2 = "Delete * From processingoutdetail " & _
                        "Where Sno = (" & Val(JK_FrmProd.Txtsno.Text) & ")"
            Myrecordset5.Open(sqlstr2, G_Con, adOpenDynamic, adLockPessimistic)
            ' Clearing the serial box and writing the same number back makes its text actually
            ' change twice instead of being set to an identical value.
            dummy = JK_FrmProd.Txtsno.Text
            JK_FrmProd.Txtsno.Text = ""
            JK_FrmProd.Txtsno.Text = dummy
            JK_FrmProd.Txtsno.Focus()
            Myrecordset5 = Nothing
        End If
        JK_FrmProd = Nothing
        dummy = Nothing
        msgResult = Nothing
        MyRecordSet1 = Nothing
        stockqty = Nothing
        BalAftStockqty = Nothing
    End Sub
    ''' <summary>
    ''' Fills the shared selection form's grid from P_Sql (or from SQL stored in P_Nbox.Tag) and
    ''' shows it modally. It then copies the picked text into P_Nbox, and optionally a second column
    ''' into P_Rbox, and moves focus according to the code the form leaves in Text2.
    ''' </summary>
    Private Function Jk_AdittionalItemSelectionWindow(ByVal P_Nbox As Control, _
                                             ByVal P_Sql As String, _
                                             ByVal P_Con As ADODB.Connection, _
                                             ByVal P_Sbox As Control, _
                                             Optional ByVal P_Colheading As String = "", _
                                             Optional ByVal P_ColWidth As String = "", _
                                             Optional ByVal P_ColAlignment As String = "", _
                                             Optional ByVal P_FocusCol As Long = 0, _
                                             Optional ByVal P_ReturnCol As Long = 0, _
                                             Optional ByVal P_MasterForm As Form = Nothing, _
                                             Optional ByVal P_Header As String = "", _
                                             Optional ByVal P_Sort As Long = 0, _
                                             Optional ByVal P_Alt As Long = 0, _
                                             Optional ByVal P_MSQL As String = "", _
                                             Optional ByVal P_SendTab As Long = 0, _
                                             Optional ByVal P_Fbox As Control = Nothing, _
                                             Optional ByVal P_KeyDStr As String = "", _
                                              Optional ByVal P_SeriesNoCol As String = "", _
                                              Optional ByVal P_SeriesColSort As Long = 0, _
                                              Optional ByVal P_CRSQL As String = "", _
                                             Optional ByVal P_CRCOL As Long = 0, _
                                              Optional ByVal P_Rbox As Control = Nothing, _
                                              Optional ByVal P_RetCol As Long = 0 _
                                            ) As Long
        ' Any runtime error shows its description and then resumes at the statement after the one
        ' that failed, so setup continues and the dialog may still open.
        On Error GoTo FunctionErr

        Dim SearchText, TagSql, TagFilter As String, TagParts() As String
        Dim whichrow As Integer
        Dim R_strArr() As String, colcount As Integer, j As Integer
        Dim R_titleArr() As String, R_titleArrsize() As String, R_titleAlign() As String, R_NarT As Integer

        Dim SK_FrmSelectionWindow As SK_FrmMulticolSelectionJK
        Dim SP As System.Drawing.Point
        ' Every call works on the same default form instance, so all labels, checks and
        ' Text1/Text2 must be reset here on each call.
        SK_FrmSelectionWindow = SK_FrmMulticolSelection

        P_Rbox.Text = ""
        ' Label13 carries the series-number column, and its Tag carries that column's sort flag,
        ' to the form.
        If P_SeriesNoCol <> "" Then
            SK_FrmSelectionWindow.Label13.Text = P_SeriesNoCol
        Else
            SK_FrmSelectionWindow.Label13.Text = ""
        End If

        SK_FrmSelectionWindow.Label13.Tag = P_SeriesColSort
        Dim OriginPt As New Point
        Dim NewNboxName As String = ""

        ' Label14/15 receive the screen Y/X of the top-left corner of P_Nbox's parent container.
        SP = P_Nbox.Parent.PointToScreen(OriginPt)
        SK_FrmSelectionWindow.Label14.Text = CStr(SP.Y)
        SK_FrmSelectionWindow.Label15.Text = CStr(SP.X)
        NewNboxName = P_Fbox.Name
        ' Check3 is set only when P_Fbox has a non-blank name; result code 10 below moves focus to
        ' that box.
        If NewNboxName.Trim <> "" Then
            SK_FrmSelectionWindow.Check3.Checked = True
        Else
            SK_FrmSelectionWindow.Check3.Checked = False
        End If
        If P_CRSQL.Trim <> "" Then
            SK_FrmSelectionWindow.Label16.Text = P_CRSQL
        End If
        SK_FrmSelectionWindow.Label16.Tag = P_CRCOL
        SK_FrmSelectionWindow.Check1.Checked = True

        ' These shared module variables tell the form which master form and which parent box it
        ' serves.
        P_SelWndMForm = P_MasterForm
        SK_FrmSelectionWindow.Label10.Text = P_Header
        P_MulticolParentBox = P_Nbox
        ' Text1 (chosen text) and Text2 (result code) are cleared so that a leftover value from an
        ' earlier call is not read after the dialog closes.
        SK_FrmMulticolSelection.Text1.Text = ""
        SK_FrmMulticolSelection.Text2.Text = ""
        SK_FrmMulticolSelection.Label1.Text = P_Nbox.Text
        SK_FrmMulticolSelection.MSHFlexGrid1.Tag = P_Sql
        SK_FrmSelectionWindow.Label11.Tag = P_MSQL
        SK_FrmSelectionWindow.Label11.Text = ""


        ' Opens the form at the screen position of P_Nbox's top-left corner.
        SP = P_Nbox.PointToScreen(OriginPt)
        SK_FrmMulticolSelection.Top = SP.Y
        SK_FrmMulticolSelection.Left = SP.X
        ' Example: Left 1500, Width 600, working width 1920 overshoots by 180, so Left becomes
        ' 1500 − 180 − 10 = 1310 and the right edge sits 10 pixels inside.
        If SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            SK_FrmMulticolSelection.Left = SK_FrmMulticolSelection.Left - (SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width - Screen.PrimaryScreen.WorkingArea.Width) - 10
        End If
        SK_FrmSelectionWindow.MSHFlexGrid1.Rows = 2
        SK_FrmSelectionWindow.MSHFlexGrid1.Cols = 7
        SK_FrmSelectionWindow.MSHFlexGrid1.FixedRows = 1
        SK_FrmSelectionWindow.MSHFlexGrid1.FixedCols = 0
        SearchText = ""
        TagSql = ""
        TagFilter = ""

        ' P_Nbox.Tag has the form "search[::]sql[::]filter". For example, "ABC[::]" yields
        ' SearchText "ABC" and an empty TagSql, so P_Sql stays in use.
        If P_Nbox.Tag IsNot Nothing AndAlso P_Nbox.Tag.ToString.Trim <> "" Then TagParts = Split(P_Nbox.Tag, "[::]")
        If TagParts IsNot Nothing Then
            SearchText = TagParts(0)
            If UBound(TagParts) >= 1 Then TagSql = TagParts(1)
            If UBound(TagParts) >= 2 Then TagFilter = TagParts(2)
        End If
        ' SQL saved in the tag from an earlier use replaces the caller's query, and it is kept in
        ' Label11 so the write-back below preserves it.
        If TagSql.Trim <> "" Then P_Sql = TagSql
        SK_FrmSelectionWindow.Label11.Text = TagSql

        Dim GbqRec As New ADODB.Recordset
        GbqRec.Open(P_Sql, P_Con, adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If Not GbqRec.EOF Then
            SK_FrmSelectionWindow.MSHFlexGrid1.Recordset = CType(GbqRec, MSHierarchicalFlexGridLib.IRecordset)
        End If
        ' The filter is appended to Label11 in the same "[::]" form, so the next tag written back
        ' still carries it.
        If TagFilter.Trim <> "" Then
            SK_FrmSelectionWindow.Label11.Text += "[::]" & TagFilter
            GbqRec.Filter = TagFilter
        End If
        GbqRec.Filter = TagFilter
        Dim ClipStr As String
        Dim R_strArrTCount As Integer
        ' Tabs separate fields and carriage returns end each row. With 3 records the split gives 4
        ' pieces, because of the trailing delimiter, so UBound is 3 and the grid gets 4 rows: the
        ' header plus 3 data rows.
        ClipStr = GbqRec.GetString(ADODB.StringFormatEnum.adClipString, -1, Chr(9), Chr(13))
        R_strArr = Split(ClipStr, Chr(13))
        R_strArrTCount = UBound(R_strArr)
        ' The grid is cleared only when at least one data row came back.
        If R_strArrTCount > 0 Then
            SK_FrmSelectionWindow.MSHFlexGrid1.Clear()
        End If
        SK_FrmSelectionWindow.MSHFlexGrid1.Rows = R_strArrTCount + 1
        SK_FrmSelectionWindow.MSHFlexGrid1.FixedRows = 1
        SK_FrmSelectionWindow.MSHFlexGrid1.FixedCols = 0
        SK_FrmSelectionWindow.MSHFlexGrid1.Row = 1
        SK_FrmSelectionWindow.MSHFlexGrid1.Col = 0

        ' Selecting from row 1, column 0 to the last cell lets the Clip assignment spread the
        ' tab/CR text across the data rows under the header.
        SK_FrmSelectionWindow.MSHFlexGrid1.RowSel = SK_FrmSelectionWindow.MSHFlexGrid1.Rows - 1
        SK_FrmSelectionWindow.MSHFlexGrid1.ColSel = SK_FrmSelectionWindow.MSHFlexGrid1.Cols - 1
        SK_FrmSelectionWindow.MSHFlexGrid1.Clip = ClipStr
        SK_FrmSelectionWindow.MSHFlexGrid1.Row = 1
        SK_FrmSelectionWindow.MSHFlexGrid1.Col = 0
        SK_FrmSelectionWindow.MSHFlexGrid1.CellBackColor = SK_FrmSelectionWindow.MSHFlexGrid1.BackColor
        If Not GbqRec Is Nothing Then GbqRec.Close()

        colcount = SK_FrmSelectionWindow.MSHFlexGrid1.Cols
        ' Each column starts at width 1200 with header alignment 1, so the comma lists below only
        ' need to override the columns they cover.
        For j = 0 To colcount - 1
            SK_FrmSelectionWindow.MSHFlexGrid1.set_ColWidth(j, 1200)
            SK_FrmSelectionWindow.MSHFlexGrid1.Row = 0
            SK_FrmSelectionWindow.MSHFlexGrid1.Col = j
            SK_FrmSelectionWindow.MSHFlexGrid1.CellAlignment = 1
        Next j
        ' Headings, widths and alignments are positional comma lists applied from column 0. For
        ' example, "Code,Name" with "800,3000" sets only the first two columns.
        If P_Colheading.Trim <> "" Then R_titleArr = Split(P_Colheading, ",")
        If P_ColWidth.Trim <> "" Then R_titleArrsize = Split(P_ColWidth, ",")
        If P_ColAlignment.Trim <> "" Then R_titleAlign = Split(P_ColAlignment, ",")

        For R_NarT = LBound(R_titleArr) To UBound(R_titleArr)
            SK_FrmSelectionWindow.MSHFlexGrid1.set_TextMatrix(0, R_NarT, R_titleArr(R_NarT))
        Next
        For R_NarT = LBound(R_titleArrsize) To UBound(R_titleArrsize)
            SK_FrmSelectionWindow.MSHFlexGrid1.set_ColWidth(R_NarT, R_titleArrsize(R_NarT))
        Next

        For R_NarT = LBound(R_titleAlign) To UBound(R_titleAlign)
            SK_FrmSelectionWindow.MSHFlexGrid1.set_ColAlignment(R_NarT, Val(R_titleAlign(R_NarT)))
        Next

        ' Label9 carries the return column and Label8.Tag the P_Alt value to the form; the focus
        ' column is also the column read back into the tag after closing.
        SK_FrmSelectionWindow.MSHFlexGrid1.Col = P_FocusCol
        SK_FrmSelectionWindow.Label9.Text = P_ReturnCol
        SK_FrmSelectionWindow.MSHFlexGrid1.LeftCol = 0
        SK_FrmSelectionWindow.Label8.Tag = P_Alt
        SK_FrmSelectionWindow.MSHFlexGrid1.Row = 1
        ' The initial search text is the remembered part of the tag, or else the box's current
        ' text; it is applied only when P_Sort is 0.
        If SearchText.Trim = "" Then
            If P_Sort = 0 Then SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, SK_FrmMulticolSelection.Label1.Text)
        Else
            If P_Sort = 0 Then SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, SearchText)
        End If
        ' Label8 receives the number of data rows, not counting the header.
        SK_FrmSelectionWindow.Label8.Text = SK_FrmSelectionWindow.MSHFlexGrid1.Rows - 1
        SK_FrmSelectionWindow.Label6.Tag = P_KeyDStr
        SK_FrmSelectionWindow.MSHFlexGrid1.Focus()
        ' Blocks until the form closes; Text1 and Text2 then hold its outcome.
        SK_FrmSelectionWindow.ShowDialog()

        ' Result code 0 with non-empty text puts the text in P_Nbox, then either focuses P_Sbox or
        ' sends a Tab when P_SendTab is non-zero. Empty text leaves P_Nbox unchanged in every
        ' case.
        If VB.Val(SK_FrmSelectionWindow.Text2.Text) = 0 And SK_FrmSelectionWindow.Text1.Text.Trim.Length > 0 Then
            P_Nbox.Text = SK_FrmSelectionWindow.Text1.Text
            If P_SendTab = 0 Then
                P_Sbox.Focus()
            Else
                SendKeys.Send("{TAB}")
            End If
        Else
            ' Code 10 makes P_Fbox reachable by Tab and moves focus there.
            If VB.Val(SK_FrmSelectionWindow.Text2.Text) = "10" And SK_FrmSelectionWindow.Text1.Text.Trim.Length > 0 Then
                P_Fbox.TabStop = True
                P_Nbox.Text = SK_FrmSelectionWindow.Text1.Text
                P_Fbox.Focus()
            Else
                ' Code 20 keeps focus on P_Nbox and replays the keystrokes the form stored in
                ' Label12.
                If VB.Val(SK_FrmSelectionWindow.Text2.Text) = "20" And SK_FrmSelectionWindow.Text1.Text.Trim.Length > 0 Then
                    P_Nbox.Text = SK_FrmSelectionWindow.Text1.Text
                    P_Nbox.Focus()
                    SendKeys.Send(SK_FrmSelectionWindow.Label12.Text)
                End If
            End If
        End If
        whichrow = SK_FrmSelectionWindow.MSHFlexGrid1.Row
        Dim TmpStr As String

        ' The focus-column text of the current row is stored as the next search text, together
        ' with the remembered SQL and filter. For example, picking "ABC" with no tag SQL leaves
        ' "ABC[::]".
        TmpStr = SK_FrmSelectionWindow.MSHFlexGrid1.get_TextMatrix(whichrow, P_FocusCol)
        P_Nbox.Tag = TmpStr & "[::]" & SK_FrmSelectionWindow.Label11.Text
        ' P_Rbox is filled from column P_RetCol of the same row only for result code 0 with
        ' non-empty text and P_RetCol above 0.
        If VB.Val(SK_FrmSelectionWindow.Text2.Text) = 0 And SK_FrmSelectionWindow.Text1.Text.Trim.Length > 0 Then
            If Not IsNothing(P_Rbox) And P_RetCol > 0 Then
                whichrow = SK_FrmSelectionWindow.MSHFlexGrid1.Row
                P_Rbox.Text = SK_FrmSelectionWindow.MSHFlexGrid1.get_TextMatrix(whichrow, P_RetCol)
            End If
        End If
        SK_FrmSelectionWindow.Close()
        SK_FrmSelectionWindow = Nothing
        SearchText = Nothing
        TagSql = Nothing
        TagFilter = Nothing
        TagParts = Nothing
        whichrow = Nothing
        R_strArr = Nothing
        colcount = Nothing
        j = Nothing
        R_titleArr = Nothing
        R_titleArrsize = Nothing
        R_titleAlign = Nothing
        R_NarT = Nothing
        SP = Nothing
        TmpStr = Nothing
        Exit Function
' Shared handler for every error in the function; after the message box, execution continues with
' the next statement.
FunctionErr:
        MsgBox(Err.Description, MsgBoxStyle.Information, "Product Conversion")
        Resume Next
    End Function


End Module
