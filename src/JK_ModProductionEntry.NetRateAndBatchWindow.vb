' Prices a production entry from stock rates and runs a batch-selection popup.
' JK_getTotalNetRateOnGrid walks the form's item grid and calls JK_GetNetRate for each row.
' JK_GetNetRate reads the purchase rate or the net rate of a product batch from the stock table,
' depending on which radio button is checked, and the total then gets other charges and a loss
' percentage added. jk_AdittionalItemSelectionWindow1 fills a shared multi-column selection form
' from SQL carried in the target box's Tag, can add per-godown quantity columns through
' asGetGodownWiseQuntityFromStockGodownTable, shows the form modally and writes the pick back.
' Runtime errors in all four routines are ignored through On Error Resume Next.
Option Compare Text
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Module JK_ModProductionEntry

    ''' <summary>
    ''' Returns the rate of one product batch, or 0 when no usable rate is found. RadPurRate selects
    ''' purchaserate and RadNetRate selects netrate; with neither checked, no query runs and the
    ''' result stays 0.
    ''' </summary>
    Public Function JK_GetNetRate(ByVal JK_FrmProductionEntry As Object, ByVal Pno1 As String, ByVal BatchNo As String) As Double
        On Error Resume Next
        Dim SqlText As String
        Dim Rs As ADODB.Recordset
        Dim cnt As Integer
        JK_GetNetRate = 0
        Rs = New ADODB.Recordset
        ' purchase rate selected 
        If (JK_FrmProductionEntry.RadPurRate.Checked = True) Then
            SqlText = "SELECT stock.quantity , stock.purchaserate FROM  stock   Where stock.pno1 = (" & Val(Pno1) & ") AND stock.batchno = '" & Replace(BatchNo, "'", "''") & "'"
            ' A static cursor is opened so that RecordCount gives a real count.
            Rs.Open(SqlText, G_Con, CursorTypeEnum.adOpenStatic)
            cnt = Rs.RecordCount
            If cnt > 0 Then
                ' Only the first matching row is read. A zero, negative or null rate, or a null
                ' quantity, leaves the result at 0.
                If ((Not IsDBNull(Rs.Fields("quantity").Value)) And Rs.Fields("purchaserate").Value > 0 And (Not IsDBNull(Rs.Fields("purchaserate").Value))) Then
                    JK_GetNetRate = Val(Rs.Fields("purchaserate").Value)
                Else
                    Exit Function
                End If

            End If
        ElseIf (JK_FrmProductionEntry.RadNetRate.Checked = True) Then
            SqlText = "SELECT stock.quantity , stock.netrate FROM  stock   Where stock.pno1 = (" & Val(Pno1) & ") AND stock.batchno = '" & Replace(BatchNo, "'", "''") & "'"
            Rs.Open(SqlText, G_Con, CursorTypeEnum.adOpenStatic)
            cnt = Rs.RecordCount
            If cnt > 0 Then
                If ((Not IsDBNull(Rs.Fields("quantity").Value)) And Rs.Fields("netrate").Value > 0 And (Not IsDBNull(Rs.Fields("netrate").Value))) Then
                    JK_GetNetRate = Val(Rs.Fields("netrate").Value)
                Else
                    Exit Function
                End If

            End If
        End If
        cnt = 0
        Rs = Nothing
        Return JK_GetNetRate
    End Function
    ''' <summary>
    ''' Sums rate times quantity over every grid row, adds other charges and then the loss
    ''' percentage, and shows the rounded total on the form.
    ''' </summary>
    Public Function JK_getTotalNetRateOnGrid(ByVal JK_FrmProductionEntry As Object) As Double
        On Error Resume Next
        Dim JK_RetStr As String
        Dim cnt As Integer
        Dim TotalNet As Double
        Dim i As Integer
        Dim RowNetRate As Double
        Dim PNO1 As String
        Dim totTRowQty As Double
        JK_RetStr = ""
        With JK_FrmProductionEntry
            TotalNet = 0
            RowNetRate = 0
            cnt = .MSHFlexGrid1.Rows
            If cnt > 1 Then
                ' Row 0 is the header. Column 0 holds the product number, column 2 the batch and
                ' column 3 the quantity.
                For i = 1 To cnt - 1
                    PNO1 = .MSHFlexGrid1.TextMatrix(i, 0)

                    totTRowQty = Val(.MSHFlexGrid1.TextMatrix(i, 3))
                    JK_RetStr = .MSHFlexGrid1.TextMatrix(i, 2)
                    RowNetRate = JK_GetNetRate(JK_FrmProductionEntry, PNO1, JK_RetStr)
                    ' For example, rows with rate 10 and qty 2 and with rate 5 and qty 4 give 20 +
                    ' 20 = 40.
                    TotalNet = TotalNet + (RowNetRate * totTRowQty)

                    PNO1 = ""
                    totTRowQty = 0
                Next i
            Else
                TotalNet = 0
                .TxtNetRate.Text = TotalNet
            End If
            ' Other charges are added before the loss, so the loss is charged on them too.
            TotalNet = TotalNet + Val(.TxtOtherCharge.Text) 'oct 2016 to add other charges
            ' if oth charges entered then loss will be calculated on oth charges too Oct 2016
            Dim LossOnOC = TotalNet * (Val(.TxtProductLoss.Text) / 100)
            ' Continuing the example, 40 plus other charge 10 gives 50, and a 2% loss adds 1, so
            ' the total is 51.
            TotalNet = TotalNet + LossOnOC

            ' The total is rounded to 3 decimals for display only; the caller gets the unrounded
            ' TotalNet.
            .TxtNetRate.Text = Math.Round(TotalNet, 3, MidpointRounding.AwayFromZero)
            .TextBox10.Text = .TxtNetRate.Text 'JUST 4 inserting same val in kaarigar grid

            cnt = 0
            RowNetRate = 0
            PNO1 = ""
            JK_RetStr = ""
            Return TotalNet
        End With
    End Function
    ''' <summary>
    ''' Opens a fresh selection form, loads it from SQL and shows it modally. It puts the chosen
    ''' text into P_Nbox and moves focus according to the form's exit code. The batch from column 1
    ''' is returned through P_batchno, the requested column values through ReturnColsVal, and the
    ''' exit code as the function result.
    ''' </summary>
    Function jk_AdittionalItemSelectionWindow1(ByVal P_Nbox As System.Windows.Forms.Control, ByVal P_Sql As String, ByVal P_Con As ADODB.Connection, ByVal P_Sbox As System.Windows.Forms.Control, Optional ByVal P_Colheading As String = "", Optional ByVal P_ColWidth As String = "", Optional ByVal P_ColAlignment As String = "", Optional ByVal P_FocusCol As Long = 0, Optional ByVal P_ReturnCol As Long = 0, Optional ByVal P_MasterForm As System.Windows.Forms.Form = Nothing, Optional ByVal P_Header As String = "", Optional ByVal P_Sort As Long = 0, Optional ByVal P_Alt As Long = 0, Optional ByVal P_MSQL As String = "", Optional ByVal P_SendTab As Long = 0, Optional ByVal P_Fbox As System.Windows.Forms.Control = Nothing, Optional ByVal P_KeyDStr As String = "", Optional ByVal P_SeriesNoCol As String = "", Optional ByVal P_SeriesColSort As Long = 0, Optional ByVal P_CRSQL As String = "", Optional ByVal P_CRCOL As Long = 0, Optional ByRef P_batchno As String = "", Optional ByVal godownName As String = "", Optional ByVal productCode As Integer = 0, Optional ByVal ReturnCols As String = "", Optional ByRef ReturnColsVal As String = "") As Long
        On Error Resume Next
        Dim LngColCnt As Integer
        Dim PointLock As System.Drawing.Point
        Dim Pointer1 As System.Drawing.Point
        Dim BoxName As String = ""
        Dim StrGrid As String
        Dim StrArr() As String
        Dim StrRows() As String
        Dim CntRow As Integer
        Dim CntCol As Integer
        Dim Clm_Arr() As String
        Dim Wdt_Arr() As String
        Dim Aln_Arr() As String
        Dim asStrData As String
        Dim asStrGdnArr() As String
        Dim asStrGdnArrCount As Integer
        Dim asGodownQty As Double

        ' A new list window: the product list that opens just before this batch list closes the shared one.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        With SK_FrmMulticolSelection
            ' The form's labels, tags and check boxes serve as the channel for passing these
            ' settings to the selection form.
            If P_SeriesNoCol <> "" Then
                .Label13.Text = P_SeriesNoCol
            Else
                .Label13.Text = ""
            End If

            .Label13.Tag = P_SeriesColSort
            .MSHFlexGrid1.Clear()
            ' Pointer1 starts at (0,0), so this gives the screen position of the parent's client
            ' origin.
            Pointer1 = P_Nbox.Parent.PointToScreen(Pointer1)
            .Label14.Text = Pointer1.Y
            .Label15.Text = Pointer1.X
            ' Check3 records whether a follow-up box P_Fbox was supplied.
            BoxName = P_Fbox.Name
            If BoxName.Trim <> "" Then
                .Check3.Checked = True
            Else
                .Check3.Checked = False
            End If

            If P_CRSQL.Trim <> "" Then
                .Label16.Text = P_CRSQL
            End If
            .Label16.Tag = P_CRCOL


            .Check1.Checked = True
            ' These module-level variables let the selection form reach the master form and the
            ' box being filled.
            P_SelWndMForm = P_MasterForm
            .Label10.Text = P_Header
            P_MulticolParentBox = P_Nbox
            SK_FrmMulticolSelection.Text1.Text = ""
            SK_FrmMulticolSelection.Text2.Text = ""
            SK_FrmMulticolSelection.Label1.Text = P_Nbox.Text
            SK_FrmMulticolSelection.MSHFlexGrid1.Tag = P_Sql
            .Label11.Tag = P_MSQL
            .Label11.Text = ""
            ' Opens the window with its top-left corner at P_Nbox's screen position.
            PointLock = P_Nbox.PointToScreen(PointLock)
            SK_FrmMulticolSelection.Top = PointLock.Y
            SK_FrmMulticolSelection.Left = PointLock.X

            ' If the window would run past the work area, it is shifted left with a 10-pixel
            ' margin. For example, left 1800, width 400 and work width 1920 give an overflow of
            ' 280, so the new left is 1510.
            If SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                SK_FrmMulticolSelection.Left = SK_FrmMulticolSelection.Left - (SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width - Screen.PrimaryScreen.WorkingArea.Width) - 10
            End If

            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.Cols = 7
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 0
            Dim xfNm As String = ""
            Dim xsq As String = ""
            Dim xAsCrt As String = ""
            Dim xSPrt() As String
            If P_Nbox.Tag.ToString.Trim <> "" Then
                xSPrt = Split(P_Nbox.Tag, "[::]", , vbTextCompare)
            End If
            xfNm = xSPrt(0)
            xsq = xSPrt(1) : xAsCrt = xSPrt(2)
            ' SQL stored in the Tag takes priority over the P_Sql argument.
            If xsq.Trim <> "" Then
                P_Sql = xsq
            End If
            .Label11.Text = xsq

            Dim cnt As Integer
            Dim StrTxt As String
            Dim StrQry() As String
            Dim clm As Integer
            Dim rsC As New ADODB.Recordset
            rsC.Open(P_Sql, P_Con, CursorTypeEnum.adOpenDynamic)
            ' The grid is bound only when the query returns rows.
            If Not rsC.EOF Then .MSHFlexGrid1.Recordset = rsC

            ' godownName is a comma-separated list of godowns. Their names become headers starting
            ' at column 4.
            If godownName <> "" Then ' fill qty  in grid accc to gdwn temp
                asStrGdnArr = Split(godownName, ",", , vbTextCompare)
                asStrGdnArrCount = .MSHFlexGrid1.Cols
                .MSHFlexGrid1.Cols = asStrGdnArrCount + asStrGdnArr.Length
                Dim cnt1 As Integer = 4
                For cnt = 0 To asStrGdnArr.Length() - 1
                    .MSHFlexGrid1.TextMatrix(0, cnt1) = asStrGdnArr(cnt)
                    cnt1 = cnt1 + 1
                Next

                For roww = 1 To .MSHFlexGrid1.Rows - 1
                    Dim strBatchno = .MSHFlexGrid1.TextMatrix(roww, 0)
                    ' Column 0 is used as the batch, and each header from column 4 onward is used
                    ' as a godown name for the lookup.
                    For col = 4 To .MSHFlexGrid1.Cols - 1
                        Dim asGname = .MSHFlexGrid1.TextMatrix(0, col)
                        Dim asRetQy = 0
                        asGodownQty = asGetGodownWiseQuntityFromStockGodownTable(productCode, strBatchno, asGname)
                        ' A zero quantity is shown as a blank cell.
                        If asGodownQty = 0 Then
                            .MSHFlexGrid1.TextMatrix(roww, col) = ""
                        Else
                            .MSHFlexGrid1.TextMatrix(roww, col) = asGodownQty.ToString
                        End If
                    Next
                Next
            End If
            'Set recordset high filter
            If xAsCrt.Trim <> "" Then
                ' The filter is added to Label11 so that it is saved in the Tag later and applied
                ' again on the next call.
                .Label11.Text = .Label11.Text & "[::]" & xAsCrt
                rsC.Filter = xAsCrt
                rsC.Filter = xAsCrt
                ' The filtered rows are turned into tab-separated text with one line per record.
                StrGrid = rsC.GetString(ADODB.StringFormatEnum.adClipString, -1, vbTab, vbCr, "")
                StrArr = Split(StrGrid, vbCr, , vbTextCompare)
                ' Every record ends with vbCr, so the last element is empty. For example, 3
                ' records split into 4 elements, UBound is 3, and the grid gets 4 rows including
                ' the header.
                CntRow = UBound(StrArr)
                If CntRow > 0 Then .MSHFlexGrid1.Clear()
                .MSHFlexGrid1.Rows = CntRow + 1
                .MSHFlexGrid1.FixedRows = 1
                .MSHFlexGrid1.FixedCols = 0
                .MSHFlexGrid1.Row = 1
                .MSHFlexGrid1.Col = 0
                .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
                .MSHFlexGrid1.ColSel = .MSHFlexGrid1.Cols - 1
                ' Clip fills the selected range from row 1, column 0 with the filtered text.
                .MSHFlexGrid1.Clip = StrGrid

                .MSHFlexGrid1.Row = 1
                .MSHFlexGrid1.Col = 0
                .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColor
            End If

            If Not rsC Is Nothing Then
                rsC.Close()
            End If
            CntCol = .MSHFlexGrid1.Cols
            ' Every column first gets width 1200 and alignment 1 on its header cell. The
            ' comma-separated lists below then override these by column index.
            For LngColCnt = 0 To CntCol - 1
                .MSHFlexGrid1.ColWidth(LngColCnt) = 1200
                .MSHFlexGrid1.Row = 0
                .MSHFlexGrid1.Col = LngColCnt
                .MSHFlexGrid1.CellAlignment = 1
            Next

            If P_Colheading.Trim <> "" Then
                Clm_Arr = Split(P_Colheading, ",", , vbTextCompare)
            End If
            If P_ColWidth.Trim <> "" Then
                Wdt_Arr = Split(P_ColWidth, ",", , vbTextCompare)
            End If
            If P_ColAlignment.Trim <> "" Then
                Aln_Arr = Split(P_ColAlignment, ",", , vbTextCompare)
            End If
            For LngColCnt = LBound(Clm_Arr) To UBound(Clm_Arr)
                .MSHFlexGrid1.TextMatrix(0, LngColCnt) = Clm_Arr(LngColCnt)
            Next
            For LngColCnt = LBound(Wdt_Arr) To UBound(Wdt_Arr)
                .MSHFlexGrid1.ColWidth(LngColCnt) = CInt(Wdt_Arr(LngColCnt))
            Next
            For LngColCnt = LBound(Aln_Arr) To UBound(Aln_Arr)
                .MSHFlexGrid1.ColAlignment(LngColCnt) = Val(Aln_Arr(LngColCnt))
            Next
            .MSHFlexGrid1.Col = P_FocusCol
            .Label9.Text = P_ReturnCol
            .MSHFlexGrid1.LeftCol = 0
            .Label8.Tag = P_Alt
            .MSHFlexGrid1.Row = 1
            ' Row reselection runs only when P_Sort is 0. It matches the last pick saved in the
            ' Tag, or the box's current text when no pick was saved.
            If xfNm.Trim = "" Then
                If P_Sort = 0 Then
                    Call SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, SK_FrmMulticolSelection.Label1.Text)
                End If
            Else
                If P_Sort = 0 Then Call SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, xfNm)
            End If
            ' Label8 holds the number of data rows, without the header.
            .Label8.Text = .MSHFlexGrid1.Rows - 1
            .Label6.Tag = P_KeyDStr
            SK_FrmMulticolSelection.MSHFlexGrid1.Focus()
            ' ShowDialog blocks until the user closes the form. The form then leaves the chosen
            ' text in Text1 and an exit code in Text2.
            SK_FrmMulticolSelection.ShowDialog()

            Dim Str1 As String
            Dim StrVal As String
            Str1 = .Text1.Text
            If Str1.Length > 0 Then
                ' ReturnCols lists column indexes to read from the selected row, and the values
                ' are joined with "|". For example, "0,3" on a row holding B12 and 5 gives
                ' "B12|5". A value already in ReturnColsVal is kept, and the new values are added
                ' after it.
                If ReturnCols <> "" Then
                    Dim StrCols() As String = ReturnCols.Split(",")
                    For CCntr As Integer = 0 To StrCols.Length - 1
                        If ReturnColsVal = "" Then
                            ReturnColsVal = .MSHFlexGrid1.TextMatrix(Val(.MSHFlexGrid1.Row), Val(StrCols(CCntr)))
                        Else
                            ReturnColsVal = ReturnColsVal & "|" & .MSHFlexGrid1.TextMatrix(Val(.MSHFlexGrid1.Row), Val(StrCols(CCntr)))
                        End If
                    Next
                End If
            End If
            ' Exit code 0 moves focus to P_Sbox, or sends TAB when P_SendTab is nonzero. Code 10
            ' moves to P_Fbox, and code 20 keeps focus on P_Nbox and replays the keys stored in
            ' Label12. Each case applies only when some text was chosen.
            If Val(.Text2.Text) = 0 And .Text1.Text.Trim.Length > 0 Then
                P_Nbox.Text = .Text1.Text
                If P_SendTab = 0 Then
                    P_Sbox.Focus()

                Else
                    SendKeys.Send("{TAB}")
                End If

            ElseIf Val(.Text2.Text) = "10" And .Text1.Text.Trim.Length > 0 Then
                P_Fbox.TabStop = True
                P_Nbox.Text = .Text1.Text
                P_Fbox.Focus()

            ElseIf Val(.Text2.Text) = "20" And .Text1.Text.Trim.Length > 0 Then
                P_Nbox.Text = .Text1.Text
                P_Nbox.Focus()
                SendKeys.Send(.Label12.Text)
            End If
            Dim RowNm As Integer = .MSHFlexGrid1.Row
            Dim xToRet As String = .MSHFlexGrid1.TextMatrix(RowNm, P_FocusCol)

            ' The batch is taken from column 1 of the selected row, while the godown lookup above
            ' used column 0.
            P_batchno = .MSHFlexGrid1.TextMatrix(RowNm, 1)

            P_Nbox.Tag = xToRet & "[::]" & .Label11.Text
            ' The numeric exit code is returned so that callers can tell how the window was left.
            jk_AdittionalItemSelectionWindow1 = Val(.Text2.Text)
            .Close()

        End With
        Exit Function
        MsgBox(Err.Description, MsgBoxStyle.Information, "Product Conversion")
        Resume Next
    End Function

    ''' <summary>
    ''' Returns the quantity of one product batch in one godown. Quotes in the text values are
    ''' doubled for the SQL literal, and the first matching row is read. The result is 0 when
    ''' nothing matches.
    ''' </summary>
    Public Function asGetGodownWiseQuntityFromStockGodownTable(ByRef asProductCode As Integer, ByRef asBatchNO As String, ByRef asGodownName As String) As Double
        On Error Resume Next
        Dim asStrSql As String = ""
        Dim asRec As New ADODB.Recordset
        Dim asCount As Integer
        asStrSql = "select quantity from stockgodown where pno1=" & asProductCode.ToString & " and batchno='" & Replace(asBatchNO, "'", "''") & "' and godownname='" & Replace(asGodownName, "'", "''") & "'"

        asRec.Open(asStrSql, G_Con, CursorTypeEnum.adOpenStatic)
        asCount = asRec.RecordCount
        asGetGodownWiseQuntityFromStockGodownTable = 0
        If asCount > 0 Then
            ' A null quantity cannot be converted to Double. The error is skipped, so the result
            ' stays 0.
            asGetGodownWiseQuntityFromStockGodownTable = asRec.Fields("quantity").Value
        End If
        asRec.Close()
    End Function
End Module
