' Runs modal pick-list dialogs. A grid on a selection form is filled from an ADO query or from a
' comma-separated string. After the dialog closes, the form's Text1 is copied back to the caller,
' and Text2 acts as a status code that decides whether the copy happens and where focus goes.
' Type-ahead keeps a prefix in a label and jumps to the first row that starts with it. F2 handlers
' reload a grid from the SQL in its Tag, either filtered by colon-separated criteria turned into
' Like clauses or, with Alt, unfiltered, and they keep the column formatting. Multi-select grids
' keep a 0/1 flag per row in column 1.
Option Compare Text
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Option Compare Text makes every string equality test in this module case-insensitive, including
''' the comma and colon scans and the Text2 comparisons. The Public fields below are the only state
''' held between a launcher call and the code that runs while its dialog is open. The launchers that
''' set a field overwrite it on every call, so a call without a master form leaves P_SelWndMForm as
''' Nothing.
''' </summary>
Module Sk_ModSelection

    ''' <summary>
    ''' Master form for the dialog now open. Sk_Selectionwindow and both multi-column launchers
    ''' assign it from P_MasterForm. Sk_SelWndMasterCreation reads it and only shows a message while
    ''' it is Nothing. Sk_Selectionwindow also shows ButtonCreateNew when it is set.
    ''' </summary>
    Public P_SelWndMForm As Form
    ''' <summary>
    ''' Connection that Sk_SelWndMasterCreation uses to requery the grid after the master form
    ''' closes. Sk_Selectionwindow sets it. When it is still Nothing, Sk_SelWndMasterCreation
    ''' replaces it with G_Con, and that value then stays for later calls.
    ''' </summary>
    Public P_SelWndCon As ADODB.Connection
    ''' <summary>
    ''' Holds the control that opened the most recent multi-column dialog; both multi-column
    ''' launchers assign it before ShowDialog.
    ''' </summary>
    Public P_MulticolParentBox As TextBox
    ''' <summary>
    ''' Create-new callback passed to Sk_Selectionwindow. Within this module only whether it is
    ''' Nothing matters: together with P_SelWndMForm it decides whether ButtonCreateNew is visible.
    ''' </summary>
    Public P_SelWndCreateNewAction As Action(Of Form)
    Public Sk_RequisitionProductCreateNew As Action(Of Form)

    ''' <summary>
    ''' Handles one character code for a single-column pick list. Enter (13) copies column 0 of the
    ''' current row into Nbox, hides Container and refocuses Nbox. Esc (27) only hides and
    ''' refocuses. Backspace (8) drops the last character of the search prefix held in Slbl, and any
    ''' other code appends its character. After a prefix change SK_Resetgridtext repositions P_Tgt.
    ''' The return value is never assigned, so callers always get 0.
    ''' </summary>
    Public Function Sk_Setsearchtext(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal Nbox As TextBox, ByVal Slbl As Label, ByVal KeyAscii As Integer, ByVal Container As GroupBox) As Integer
        ' Any failing control call below is skipped and the next statement runs, so an error
        ' inside this handler does not reach the caller.
        On Error Resume Next
        Dim i As Integer
        Dim j As Integer

        Select Case KeyAscii
            Case 13
                Cursor.Current = Cursors.WaitCursor
                i = P_Tgt.Row
                ' Column 0 is read whatever column is current, so the value handed back is always
                ' the first column of the highlighted row.
                Nbox.Text = P_Tgt.get_TextMatrix(i, 0)
                Nbox.Focus()
                Container.Visible = False
                Cursor.Current = Cursors.Default
            Case 27
                Cursor.Current = Cursors.WaitCursor
                Container.Visible = False
                Nbox.Focus()
                Cursor.Current = Cursors.Default
            Case 8
                Cursor.Current = Cursors.WaitCursor
                ' j starts at 0 on each call, so an empty prefix stays empty; otherwise one
                ' character is cut: "ABC" gives i = 3, j = 2, and Left returns "AB".
                i = Slbl.Text.Trim.Length
                If i > 0 Then
                    j = i - 1
                End If
                Slbl.Text = Left(Trim(Slbl.Text), j)
                ' The prefix is kept upper case for display; SK_Resetgridtext upper-cases both
                ' sides before comparing, so matching does not depend on it.
                Slbl.Text = Slbl.Text.ToUpper
                SK_Resetgridtext(P_Tgt, Slbl.Text)
                Cursor.Current = Cursors.Default
            Case Else
                Cursor.Current = Cursors.WaitCursor
                ' Chr turns the code back into its character: 97 becomes "a", stored as "A" by the
                ' next line. Control codes other than 8, 13 and 27 are appended as well.
                Slbl.Text = Slbl.Text & Chr(KeyAscii)
                Slbl.Text = Slbl.Text.ToUpper
                SK_Resetgridtext(P_Tgt, Slbl.Text)
                Cursor.Current = Cursors.Default
        End Select
        i = 0
        j = 0
    End Function

    ''' <summary>
    ''' Type-ahead search in the grid's current column. With a non-blank TX it sorts the grid
    ''' ascending, then walks data rows 1 to Rows - 1 and stops at the first cell whose first
    ''' Len(TX) characters equal TX, ignoring case. That row is scrolled to the top, made current
    ''' and painted yellow. If no row matches, the selection stays where the sort left it. A blank
    ''' TX re-sorts the grid and highlights row 1. TX is late-bound and must hold a String for Trim
    ''' to work.
    ''' </summary>
    Public Function SK_Resetgridtext(ByVal Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef TX As Object) As Object
        On Error Resume Next
        Dim i As Integer
        Dim J As Integer
        Dim X As Integer
        Dim Z As Integer
        Dim a As String
        Dim c As String
        Dim b As String

        If TX.Trim <> "" Then
            ' The current cell's colour from an earlier search is reset before the cursor moves,
            ' so only the new match ends up yellow.
            Tgt.CellBackColor = Tgt.BackColor
            Tgt.Sort = 1
            Tgt.Refresh()

            i = Tgt.Rows
            J = Tgt.Col

            ' Worked example: TX "CH" with rows "APPLE", "CHAIR", "CHEST" in column J. Z = 2, so
            ' "AP" fails and "CH" from row 2 matches. Row 2 becomes TopRow and the loop ends, even
            ' though row 3 would also match.
            For X = 1 To i - 1
                Z = TX.Trim.Length
                a = Tgt.get_TextMatrix(X, J)
                c = TX.Trim
                b = Left(a, Z)
                If c.ToUpper = b.ToUpper Then
                    ' TopRow scrolls the match to the first visible line. Row and Col then make it
                    ' the current cell, so CellBackColor paints exactly that cell.
                    Tgt.TopRow = X
                    Tgt.Row = X
                    Tgt.Col = J
                    Tgt.CellBackColor = Color.Yellow
                    Exit For
                End If
            Next
        Else
            ' Blank prefix: sorting is switched off and back to ascending with a refresh after
            ' each change, then the first data row becomes current and is highlighted.
            Tgt.CellBackColor = Tgt.BackColor
            Tgt.Sort = 0
            Tgt.Refresh()
            Tgt.Sort = 1
            Tgt.Refresh()
            Tgt.TopRow = 1
            Tgt.Row = 1
            Tgt.CellBackColor = Color.Yellow
        End If
        i = 0
        J = 0
        X = 0
        Z = 0
        a = Nothing
        c = Nothing
        b = Nothing
    End Function

    ''' <summary>
    ''' Opens the shared single-column selection form for a query. It stores the master form,
    ''' connection and create-new action in the module fields and seeds the search label with the
    ''' box text. It keeps P_SQL in the grid Tag for the F2 handlers and Sk_SelWndMasterCreation,
    ''' binds the query result, and shows the form modally at the box's screen position. Afterwards
    ''' it copies Text1 into P_Nbox only when Text2 evaluates to 0, then focuses P_Sbox. It always
    ''' returns 0.
    ''' </summary>
    Public Function Sk_Selectionwindow(ByVal P_Nbox As TextBox, ByVal P_SQL As String, ByVal P_Title As String, ByVal P_Con As ADODB.Connection, ByVal P_Sbox As Control, Optional ByVal P_MasterForm As Form = Nothing, Optional ByVal P_CreateNewAction As Action(Of Form) = Nothing) As Integer
        ' Errors in any step are skipped. The only failure reported to the user is the query open,
        ' which is checked through Err below.
        On Error Resume Next
        Dim i As Integer
        ' Fmload and Sk_FrmSelection refer to the same form object. Settings written through
        ' either name land on one instance, and its Text1 and Text2 are the values read back after
        ' ShowDialog.
        Dim Fmload As Sk_FrmSelectionJK = Sk_FrmSelection

        P_SelWndMForm = P_MasterForm
        P_SelWndCon = P_Con
        P_SelWndCreateNewAction = P_CreateNewAction
        ' Text1 and Text2 are the form's return channel and are emptied so that values from an
        ' earlier use of this form cannot carry over. Val("") is 0, so an untouched Text2 counts
        ' as a normal pick.
        Sk_FrmSelection.Text1.Text = ""
        Sk_FrmSelection.Text2.Text = ""
        ' The button is visible when either P_MasterForm or P_CreateNewAction was supplied, and
        ' hidden when both are Nothing.
        Sk_FrmSelection.ButtonCreateNew.Visible = (P_SelWndMForm IsNot Nothing) OrElse (P_SelWndCreateNewAction IsNot Nothing)
        Sk_FrmSelection.Label1.Text = P_Nbox.Text.Trim
        Sk_FrmSelection.MSHFlexGrid1.Tag = P_SQL
        Dim htl As New ADODB.Recordset
        Dim Tpnt As Point
        Dim Blnk As New Point
        ' PointToScreen of (0, 0) gives the box's top-left corner in screen pixels, so the form
        ' opens over the box itself.
        Tpnt = P_Nbox.PointToScreen(Blnk)
        Sk_FrmSelection.Top = Tpnt.Y
        Sk_FrmSelection.Left = Tpnt.X
        ' A 2-row grid with one fixed row keeps an empty data row when the query returns nothing,
        ' since FixedRows must stay below Rows.
        Fmload.MSHFlexGrid1.Rows = 2
        Fmload.MSHFlexGrid1.FixedRows = 1
        Fmload.MSHFlexGrid1.FixedCols = 0
        ' Err is cleared right before Open, so a non-zero Err.Number afterwards can only come from
        ' the query. The message is shown, and the dialog still opens with the empty grid.
        Err.Clear()
        htl.Open(P_SQL, P_Con, ADODB.CursorTypeEnum.adOpenDynamic)
        If Err.Number <> 0 Then
            MsgBox(Err.Description)
            Err.Clear()
        End If
        ' An empty recordset is not bound, which leaves the blank layout set above in place.
        If htl.EOF = False Then Fmload.MSHFlexGrid1.Recordset = htl
        htl.Close()
        Fmload.MSHFlexGrid1.set_ColWidth(0, 3750)
        Fmload.MSHFlexGrid1.ColAlignmentFixed = 1
        Fmload.MSHFlexGrid1.ColAlignment = 1
        Fmload.MSHFlexGrid1.set_TextMatrix(0, 0, P_Title)
        ' When the box already holds text, the list opens positioned on the first row that starts
        ' with it.
        If Sk_FrmSelection.Label1.Text.Trim <> "" Then SK_Resetgridtext(Sk_FrmSelection.MSHFlexGrid1, Sk_FrmSelection.Label1.Text)
        ' Rows counts the header row too. With 20 rows the label reads "7 MORE RECORDS".
        If Fmload.MSHFlexGrid1.Rows > 13 Then
            Fmload.Label2.Visible = True
            Fmload.Label3.Visible = True
            i = Fmload.MSHFlexGrid1.Rows - 13
            Fmload.Label3.Text = i & " MORE RECORDS"
        End If
        Fmload.ShowDialog()
        ' Any status other than 0 leaves P_Nbox unchanged. This includes the "5" that
        ' Sk_SelWndMasterCreation writes before closing this form.
        If Val(Fmload.Text2.Text) = 0 Then
            P_Nbox.Text = Fmload.Text1.Text
        End If
        ' Focus moves to P_Sbox whether or not a value was picked.
        P_Sbox.Focus()
        Fmload.Close()
        Fmload = Nothing
        i = 0
    End Function

    ''' <summary>
    ''' Same pick list as Sk_Selectionwindow, but the rows come from the comma-separated P_Stx
    ''' instead of a query, and each call creates and disposes a fresh form instance. The form is
    ''' placed at the box's corner and pulled back inside the primary screen when it would overflow.
    ''' Afterwards Text1 is copied to P_Nbox whatever the status, and P_Sbox is focused only when
    ''' Text2 is 0. No result is assigned, so the return value is Nothing.
    ''' </summary>
    Public Function Sk_SelectionwindowTx(ByVal P_Nbox As TextBox, ByVal P_Stx As String, ByVal P_Title As String, ByVal P_Sbox As Control) As Object
        On Error Resume Next
        Dim i As Integer
        Dim J As String
        Dim Str2 As String
        Dim X As Integer
        Dim Y As Integer
        Dim Str1 As String
        Dim L1 As Double
        Dim L2 As Double
        Dim L3 As Double
        Dim L4 As Double
        Dim L5 As Double
        Dim L6 As Double
        Dim L7 As RECT
        Dim Fmload As New Sk_FrmSelectionJK

        Fmload.Text1.Text = ""
        Fmload.Text2.Text = ""
        Fmload.Label1.Text = LTrim(RTrim(P_Nbox.Text))
        ' GetWindowRect fills L7 with the box's screen rectangle in pixels. The next four lines
        ' turn its edges into twips using the VB6 compatibility factors.
        GetWindowRect(P_Nbox.Handle.ToInt32, L7)
        L6 = L7.Top * VB6.TwipsPerPixelY()
        L5 = L7.Left_Renamed * VB6.TwipsPerPixelX()
        L4 = L7.Bottom * VB6.TwipsPerPixelX()
        L3 = L7.Right_Renamed * VB6.TwipsPerPixelX()
        ' L2 and L1 are the form's right and bottom edges in twips if it were placed at the box's
        ' top-left corner.
        L2 = VB6.PixelsToTwipsX(Fmload.Width) + L5
        L1 = VB6.PixelsToTwipsY(Fmload.Height) + L6
        ' If the right edge would pass the screen width, the form moves left so its right edge
        ' lines up with the box's right edge. Example at 15 twips per pixel: box left 900 px, form
        ' 400 px and screen 1280 px give L2 = 13500 + 6000 = 19500, which is more than 19200, so
        ' L5 becomes L3 - 6000.
        If L2 > VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) Then L5 = L3 - VB6.PixelsToTwipsX(Fmload.Width)
        ' Likewise, if the bottom would pass the screen height, the form's bottom is lined up with
        ' the box's bottom edge instead.
        If L1 > VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) Then L6 = L4 - VB6.PixelsToTwipsY(Fmload.Height)
        Fmload.Top = VB6.TwipsToPixelsY(L6)
        Fmload.Left = VB6.TwipsToPixelsX(L5)
        ' Rows and Cols go to 0 first to discard any earlier content, then the grid is rebuilt
        ' with a single header cell.
        Fmload.MSHFlexGrid1.Rows = 0
        Fmload.MSHFlexGrid1.Cols = 0
        Fmload.MSHFlexGrid1.Rows = 1
        Fmload.MSHFlexGrid1.Cols = 1
        Fmload.MSHFlexGrid1.set_ColWidth(0, 3750)
        Fmload.MSHFlexGrid1.set_ColAlignmentFixed(0, 1)
        Fmload.MSHFlexGrid1.set_ColAlignment(0, 1)
        Fmload.MSHFlexGrid1.set_TextMatrix(0, 0, P_Title)
        Str1 = LTrim(RTrim(P_Stx))
        Y = Len(Trim(Str1))
        ' Each pass splits at the first comma: J gets the text before it and Str1 keeps the rest.
        ' For "Red, Green,Blue" the passes add "Red", then "Green". With no comma left, J stays
        ' empty, and the else branch adds the remaining "Blue" and empties Str1, which ends the
        ' loop.
        While Y <> 0
            For X = 1 To Y
                Str2 = Mid(Str1, X, 1)
                If Str2 = "," Then
                    J = Left(Str1, X - 1)
                    Str1 = Right(Str1, (Y - X))
                    Exit For
                End If
            Next X

            ' A blank J means either that no comma was found or that the item before the comma was
            ' empty. In both cases the whole remaining Str1 becomes one row, so "A,,B,C" gives the
            ' rows "A" and "B,C".
            If LTrim(RTrim(J)) <> "" Then
                i = Fmload.MSHFlexGrid1.Rows
                Fmload.MSHFlexGrid1.Rows = i + 1
                Fmload.MSHFlexGrid1.set_TextMatrix(i, 0, LTrim(RTrim(J)))
                J = ""
            Else
                i = Fmload.MSHFlexGrid1.Rows
                Fmload.MSHFlexGrid1.Rows = i + 1
                Fmload.MSHFlexGrid1.set_TextMatrix(i, 0, LTrim(RTrim(Str1)))
                Str1 = ""
                J = ""
            End If
            ' Str1 is trimmed again so blanks after a comma do not count toward Y, and Y = 0 ends
            ' the loop.
            Str1 = LTrim(RTrim(Str1))
            Y = Len(Trim(Str1))
        End While

        ' With no items only the header exists, so one empty row is added before FixedRows = 1,
        ' which needs Rows to exceed FixedRows.
        If Fmload.MSHFlexGrid1.Rows > 1 Then
            Fmload.MSHFlexGrid1.FixedRows = 1
        Else
            Fmload.MSHFlexGrid1.Rows = Fmload.MSHFlexGrid1.Rows + 1
            Fmload.MSHFlexGrid1.FixedRows = 1
        End If
        If LTrim(RTrim(Fmload.Label1.Text)) <> "" Then SK_Resetgridtext(Fmload.MSHFlexGrid1, Fmload.Label1.Text)
        If Fmload.MSHFlexGrid1.Rows > 13 Then
            Fmload.Label2.Visible = True
            Fmload.Label3.Visible = True
            i = Fmload.MSHFlexGrid1.Rows - 13
            Fmload.Label3.Text = i & " MORE RECORDS"
        End If
        Fmload.ShowDialog()

        ' Text1 is copied without checking the status, so whatever the form left in Text1 replaces
        ' the box text.
        P_Nbox.Text = Fmload.Text1.Text
        Dim P_Ky As Integer = 0
        ' The status is read into P_Ky before Close and Dispose. Focus moves to P_Sbox only for
        ' status 0.
        P_Ky = Val(Fmload.Text2.Text)
        Fmload.Close()
        Fmload.Dispose()
        If P_Ky = 0 Then
            P_Sbox.Focus()
        End If

        Y = 0
        Str1 = Nothing
        J = Nothing
        Str2 = Nothing
    End Function

    ''' <summary>
    ''' Multi-column pick list on a new SK_FrmMulticolSelectionJK. Caller options reach the form
    ''' through labels, tags and check boxes. The query comes from P_Sql or from state that the
    ''' previous call saved in P_Nbox.Tag, and a saved ADO filter is applied by pasting the filtered
    ''' rows. After the dialog the Text2 status decides where Text1 goes and where focus moves. The
    ''' focus-column value of the current row is saved back into P_Nbox.Tag, and the status is
    ''' returned.
    ''' </summary>
    Public Function Sk_MultiColSelectionWindow(ByVal P_Nbox As Control, ByVal P_Sql As String, ByVal P_Con As ADODB.Connection, ByVal P_Sbox As Control, Optional ByVal P_Colheading As String = "", Optional ByVal P_ColWidth As String = "", Optional ByVal P_ColAlignment As String = "", Optional ByVal P_FocusCol As Long = 0, Optional ByVal P_ReturnCol As Long = 0, Optional ByVal P_MasterForm As Form = Nothing, Optional ByVal P_Header As String = "", Optional ByVal P_Sort As Long = 0, Optional ByVal P_Alt As Long = 0, Optional ByVal P_MSQL As String = "", Optional ByVal P_SendTab As Long = 0, Optional ByVal P_Fbox As Control = Nothing, Optional ByVal P_KeyDStr As String = "", Optional ByVal P_SeriesNoCol As String = "", Optional ByVal P_SeriesColSort As Long = 0, Optional ByVal P_CRSQL As String = "", Optional ByVal P_CRCOL As Long = 0) As Long
        ' Errors are skipped throughout, so absent optional objects and short Tag strings leave
        ' the variables they feed at their starting values.
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim clp As Object
        Dim P_ClipArr As Object
        Dim RowNo As Integer
        Dim totRows As Integer
        Dim Colcount As Integer
        Dim GridRow As Integer
        Dim Colhead As Object
        Dim Colwidth As Object
        Dim Colalign As Object
        Dim ParentBoxName As String = ""
        With SK_FrmMulticolSelection
            ' Label13's text and tag carry P_SeriesNoCol and P_SeriesColSort to the form; an empty
            ' name is stored as an empty string.
            If P_SeriesNoCol <> "" Then
                .Label13.Text = P_SeriesNoCol
            Else
                .Label13.Text = ""
            End If
            .Label13.Tag = P_SeriesColSort

            Dim ScreenPoint As Point
            Dim BlankPoints As New Point

            ' Label14 and Label15 receive, as text, the screen Y and X of the box's parent
            ' container for the form to read.
            ScreenPoint = P_Nbox.Parent.PointToScreen(BlankPoints)
            .Label14.Text = ScreenPoint.Y
            .Label15.Text = ScreenPoint.X
            ' When P_Fbox is Nothing, reading Name fails and the assignment is skipped.
            ' ParentBoxName then stays empty and Check3 ends up unchecked, so Check3 records
            ' whether a follow-up control was supplied.
            ParentBoxName = P_Fbox.Name
            If ParentBoxName.Trim <> "" Then
                .Check3.Checked = True
            Else
                .Check3.Checked = False
            End If
            ' Label16 receives P_CRSQL only when it is non-blank; its Tag always gets P_CRCOL.
            If P_CRSQL.Trim <> "" Then
                .Label16.Text = P_CRSQL
            End If
            .Label16.Tag = P_CRCOL
            .Check1.Checked = True
            P_SelWndMForm = P_MasterForm
            .Label10.Text = P_Header
            P_MulticolParentBox = P_Nbox
            SK_FrmMulticolSelection.Text1.Text = ""
            SK_FrmMulticolSelection.Text2.Text = ""
            SK_FrmMulticolSelection.Label1.Text = P_Nbox.Text
            SK_FrmMulticolSelection.MSHFlexGrid1.Tag = P_Sql
            .Label11.Tag = P_MSQL
            .Label11.Text = ""
            ' The form opens at the box's own top-left screen corner; ScreenPoint is reused after
            ' the parent coordinates were stored.
            ScreenPoint = P_Nbox.PointToScreen(BlankPoints)
            SK_FrmMulticolSelection.Top = ScreenPoint.Y
            SK_FrmMulticolSelection.Left = ScreenPoint.X
            ' If the form would cross the right edge of the working area, it shifts left by the
            ' overflow plus 10 pixels. Left 1000, Width 500 and a 1366-pixel working area give an
            ' overflow of 134 and a new Left of 856.
            If (SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width) > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width Then
                SK_FrmMulticolSelection.Left = SK_FrmMulticolSelection.Left - ((SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width) - System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width) - 10
            End If
            ' This 2-row, 7-column layout with one fixed row is what remains when nothing gets
            ' bound.
            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.Cols = 7
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 0

            Dim NBSTR As String = ""
            Dim NBSQL As String = ""
            Dim NBFLT As String = ""
            Dim WrStr() As String

            ' P_Nbox.Tag holds "text[::]sql[::]filter", written at the end of an earlier call.
            ' NBSTR becomes the search text, a non-blank NBSQL replaces P_Sql, and NBFLT is
            ' applied again as an ADO filter. With an empty Tag, or fewer than three parts, the
            ' failing index reads are skipped and the affected strings stay empty.
            If P_Nbox.Tag.ToString.Trim <> "" Then
                WrStr = Split(P_Nbox.Tag, "[::]", , CompareMethod.Text)
            End If
            NBSTR = WrStr(0)
            NBSQL = WrStr(1)
            NBFLT = WrStr(2)

            If NBSQL.Trim <> "" Then P_Sql = NBSQL

            ' Label11 starts as the saved SQL. With a filter it becomes "sql[::]filter", the same
            ' shape this function later writes back into the Tag.
            SK_FrmMulticolSelection.Label11.Text = NBSQL
            Dim HTL As New ADODB.Recordset
            Err.Clear()
            HTL.Open(P_Sql, P_Con, ADODB.CursorTypeEnum.adOpenDynamic)
            If Err.Number <> 0 Then MsgBox(Err.Description)
            If HTL.EOF = False Then .MSHFlexGrid1.Recordset = HTL
            ' With a saved filter, the bound rows are replaced by the filtered ones. GetString
            ' returns them with a tab between fields and a CR after each row, which is the format
            ' the grid's Clip property pastes into a selected block.
            If NBFLT.Trim <> "" Then
                SK_FrmMulticolSelection.Label11.Text = SK_FrmMulticolSelection.Label11.Text & "[::]" & NBFLT
                HTL.Filter = NBFLT

                HTL.Filter = NBFLT
                clp = HTL.GetString(, , vbTab, vbCr)

                P_ClipArr = Split(clp, vbCr, , vbTextCompare)

                ' GetString ends every row with the CR, so the split yields one trailing empty
                ' element and UBound equals the row count. Two filtered rows split into three
                ' parts, UBound is 2, and Rows becomes 3: the header plus two data rows.
                totRows = UBound(P_ClipArr, 1)
                If totRows > 0 Then
                    .MSHFlexGrid1.Clear()
                End If
                .MSHFlexGrid1.Rows = totRows + 1

                .MSHFlexGrid1.FixedRows = 1
                .MSHFlexGrid1.FixedCols = 0

                ' The selection covers every data cell so that assigning Clip fills the whole
                ' block from row 1, column 0. The cursor then returns to row 1 with the normal
                ' back colour.
                .MSHFlexGrid1.Row = 1
                .MSHFlexGrid1.Col = 0
                .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
                .MSHFlexGrid1.ColSel = .MSHFlexGrid1.Cols - 1

                .MSHFlexGrid1.Clip = clp
                .MSHFlexGrid1.Row = 1
                .MSHFlexGrid1.Col = 0
                .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColor

            End If
            If Not HTL Is Nothing Then HTL.Close()
            ' Every column first gets 1200 twips and a header alignment of 1; the comma lists
            ' below then override these by position.
            Colcount = .MSHFlexGrid1.Cols
            For cnt As Integer = 0 To Colcount - 1
                .MSHFlexGrid1.set_ColWidth(cnt, 1200)
                .MSHFlexGrid1.Row = 0
                .MSHFlexGrid1.Col = cnt
                .MSHFlexGrid1.CellAlignment = 1
            Next
            ' Headings, widths and alignments are comma lists applied from column 0. P_ColWidth
            ' "800,3000" sets column 0 to 800 and column 1 to 3000, and later columns keep 1200.
            If P_Colheading.Trim <> "" Then
                Colhead = Split(P_Colheading, ",", , CompareMethod.Text)
            End If
            If P_ColWidth.Trim <> "" Then
                Colwidth = Split(P_ColWidth, ",", , CompareMethod.Text)
            End If
            If P_ColAlignment.Trim <> "" Then
                Colalign = Split(P_ColAlignment, ",", , CompareMethod.Text)
            End If
            For COLNO As Integer = LBound(Colhead, 1) To UBound(Colhead, 1)
                .MSHFlexGrid1.set_TextMatrix(0, COLNO, Colhead(COLNO))
            Next
            For CLW As Integer = LBound(Colwidth, 1) To UBound(Colwidth, 1)
                .MSHFlexGrid1.set_ColWidth(CLW, Colwidth(CLW))
            Next
            For CLA As Integer = LBound(Colalign, 1) To UBound(Colalign, 1)
                .MSHFlexGrid1.set_ColAlignment(CLA, Val(Colalign(CLA)))
            Next
            ' P_FocusCol becomes the current column. It is both the column SK_Resetgridtext
            ' searches and the column whose value is saved to the Tag after the dialog. Label9
            ' passes the return column to the form.
            .MSHFlexGrid1.Col = P_FocusCol
            .Label9.Text = P_ReturnCol
            .MSHFlexGrid1.LeftCol = 0
            .Label8.Tag = P_Alt
            .MSHFlexGrid1.Row = 1
            ' Type-ahead runs only when P_Sort is 0. It uses the text saved by the previous call
            ' if there is one, else the box text.
            If NBSTR.Trim = "" Then
                If P_Sort = 0 Then SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, SK_FrmMulticolSelection.Label1.Text)
            Else
                If P_Sort = 0 Then SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, NBSTR)
            End If

            ' Label8 receives the data row count, excluding the header.
            .Label8.Text = .MSHFlexGrid1.Rows - 1
            .Label6.Tag = P_KeyDStr

            .MSHFlexGrid1.Focus()

            .ShowDialog()
            ' Status 0 with a non-blank Text1 copies it, then focuses P_Sbox or, when P_SendTab is
            ' non-zero, sends a Tab keystroke. Status 10 makes P_Fbox a tab stop, copies, and
            ' focuses P_Fbox. Status 20 copies, refocuses P_Nbox and sends the keystrokes held in
            ' Label12. Any other status, or a blank Text1, leaves the box as it was.
            If Val(.Text2.Text) = 0 And .Text1.Text.Trim.Length > 0 Then
                P_Nbox.Text = .Text1.Text
                If P_SendTab = 0 Then
                    P_Sbox.Focus()
                Else
                    SendKeys.Send("{TAB}")
                End If
            Else
                If Val(.Text2.Text) = "10" And .Text1.Text.Trim.Length > 0 Then
                    P_Fbox.TabStop = True
                    P_Nbox.Text = .Text1.Text
                    P_Fbox.Focus()
                Else
                    If Val(.Text2.Text) = "20" And .Text1.Text.Trim.Length > 0 Then
                        P_Nbox.Text = .Text1.Text
                        P_Nbox.Focus()
                        SendKeys.Send(.Label12.Text)
                    End If
                End If
            End If
            ' The focus-column value of the current row goes through CInt; if it is not numeric
            ' the assignment is skipped and RowNo stays 0. It is stored with Label11's text after
            ' the dialog, giving "row[::]sql[::]filter" for the next call to restore.
            GridRow = .MSHFlexGrid1.Row
            RowNo = CInt(.MSHFlexGrid1.get_TextMatrix(GridRow, P_FocusCol))
            P_Nbox.Tag = RowNo & "[::]" & .Label11.Text

            ' Returning the numeric status lets callers branch on 0, 10, 20 or any other code the
            ' form writes.
            Sk_MultiColSelectionWindow = Val(.Text2.Text)
            .Close()
        End With
        Exit Function
EL:     MsgBox(Err.Description)
        Resume Next
        totRows = 0
        clp = Nothing
        P_ClipArr = Nothing
        Colcount = 0
        GridRow = 0
        RowNo = 0
        Colhead = Nothing
        Colwidth = Nothing
        Colalign = Nothing
    End Function


    ''' <summary>
    ''' Multi-select pick list for a query on a new SK_FrmMulticolMultiSelectionjk. Columns 0 and 1
    ''' are fixed. Column 0 shows Image1 on the fixed back colour. Column 1 is narrowed to 1 twip
    ''' and holds a 0/1 flag, set to 0 for every row, which SK_MultiSelection toggles and
    ''' Sk_MultiColSelStr reads. Caller headings, widths and alignments start at column 2. After the
    ''' dialog Text1 is copied into P_Nbox whatever the status.
    ''' </summary>
    Public Function Sk_MultiColMultiSelectionWindow(ByVal P_Nbox As Control, ByVal P_Sql As Object, ByVal P_Con As ADODB.Connection, ByVal P_Sbox As Control, Optional ByVal P_Colheading As String = "", Optional ByVal P_ColWidth As String = "", Optional ByVal P_ColAlignment As String = "", Optional ByVal P_FocusCol As Integer = 0, Optional ByVal P_ReturnCol As Integer = 0, Optional ByVal P_MSQL As String = "", Optional ByVal IsOrd As Boolean = False)
        On Error Resume Next
        SK_FrmMulticolMultiSelection = New SK_FrmMulticolMultiSelectionjk
        Dim Colalign As String()
        Dim Colwidth As String()
        Dim Colhead As String()
        Dim cnt As Integer
        Dim L1 As Double
        Dim L2 As Double
        Dim L3 As Double
        Dim L4 As Double
        Dim nWidth As Double
        Dim nHeight As Double
        Dim l As RECT
        Dim HTL As ADODB.Recordset
        With SK_FrmMulticolMultiSelection
            ' chkOrd is checked when IsOrd is True and otherwise left as the new form created it.
            If IsOrd = True Then
                .chkOrd.CheckState = CheckState.Checked
            End If
            SK_FrmMulticolMultiSelection.Text1.Text = ""
            SK_FrmMulticolMultiSelection.Text2.Text = ""
            SK_FrmMulticolMultiSelection.Label1.Text = P_Nbox.Text
            SK_FrmMulticolMultiSelection.MSHFlexGrid1.Tag = P_Sql
            GetWindowRect(P_Nbox.Handle.ToInt32, l)
            .Label10.Text = ""
            .Label10.Text = P_MSQL

            Dim tmp As New Point(0, 0)
            ' The form's top-left is placed one pixel below the box's bottom edge, aligned with
            ' its left edge.
            Dim pt1 As Point = P_Nbox.PointToScreen(tmp)
            Dim pt2 As New Point(pt1.X, pt1.Y + P_Nbox.Height + 1)
            nHeight = pt2.Y
            nWidth = pt2.X
            .Top = nHeight
            .Left = nWidth
            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.Cols = 10
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 2
            HTL = New ADODB.Recordset
            HTL.Open(P_Sql, P_Con, ADODB.CursorTypeEnum.adOpenDynamic)
            If HTL.EOF = False Then .MSHFlexGrid1.Recordset = HTL
            If Not HTL Is Nothing Then HTL.Close()
            ' With FillStyle set to Repeat, the cell writes that follow apply to the whole block
            ' from Row to RowSel and from Col to ColSel. One assignment therefore sets the picture
            ' and colour of column 0 in every data row. FillStyle returns to Single before the
            ' per-column settings.
            .MSHFlexGrid1.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
            .MSHFlexGrid1.Row = 1
            .MSHFlexGrid1.Col = 0
            .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
            .MSHFlexGrid1.ColSel = 0
            .MSHFlexGrid1.CellPicture = .Image1.Image
            .MSHFlexGrid1.CellPictureAlignment = 4
            .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColorFixed

            .MSHFlexGrid1.Row = 1
            .MSHFlexGrid1.Col = 1
            .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
            .MSHFlexGrid1.ColSel = 1
            ' Setting Text while the repeat fill covers column 1 writes 0 into every flag cell, so
            ' every row starts unselected.
            .MSHFlexGrid1.Text = 0

            .MSHFlexGrid1.Row = 1
            .MSHFlexGrid1.Col = 2
            .MSHFlexGrid1.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
            .MSHFlexGrid1.set_ColWidth(0, 300)
            .MSHFlexGrid1.set_ColAlignmentFixed(0, 4)
            .MSHFlexGrid1.set_ColAlignment(0, 1)
            ' Column 1 is 1 twip wide, which keeps the flag in the grid but out of sight.
            .MSHFlexGrid1.set_ColWidth(1, 1)

            For cnt = 2 To .MSHFlexGrid1.Cols - 1
                .MSHFlexGrid1.set_ColWidth(cnt, 1200)
                .MSHFlexGrid1.set_ColAlignmentFixed(cnt, 1)
            Next
            If P_Colheading.Trim <> "" Then
                Colhead = Split(P_Colheading, ",", , CompareMethod.Text)
            End If
            If P_ColWidth.Trim <> "" Then
                Colwidth = Split(P_ColWidth, ",", , CompareMethod.Text)
            End If
            If P_ColAlignment.Trim <> "" Then
                Colalign = Split(P_ColAlignment, ",", , CompareMethod.Text)
            End If
            ' The caller lists are offset by two: the first heading goes to column 2, after the
            ' picture and flag columns.
            For cnt = LBound(Colhead, 1) To UBound(Colhead, 1)
                .MSHFlexGrid1.set_TextMatrix(0, cnt + 2, Colhead(cnt))
            Next
            For cnt = LBound(Colwidth, 1) To UBound(Colwidth, 1)
                .MSHFlexGrid1.set_ColWidth(cnt + 2, Colwidth(cnt))
            Next
            For cnt = LBound(Colalign, 1) To UBound(Colalign, 1)
                .MSHFlexGrid1.set_ColAlignment(cnt + 2, Colalign(cnt))
            Next
            .MSHFlexGrid1.Col = P_FocusCol
            .Label9.Text = P_ReturnCol
            ' SK_Resetgridtext runs even when the box text is blank; in that case it re-sorts the
            ' grid and selects row 1.
            SK_Resetgridtext(SK_FrmMulticolMultiSelection.MSHFlexGrid1, SK_FrmMulticolMultiSelection.Label1.Text)
            .Label8.Text = .MSHFlexGrid1.Rows - 1
            .ShowDialog()
            ' Text1 replaces the box text whatever the status; focus moves to P_Sbox only for
            ' status 0.
            P_Nbox.Text = .Text1.Text
            If Val(.Text2.Text) = 0 Then
                P_Sbox.Focus()
            End If
            .Close()
        End With
        cnt = 0
        L1 = 0
        L2 = 0
        L3 = 0
        L4 = 0
        nWidth = 0
        nHeight = 0
        HTL = Nothing
        Colhead = Nothing
        Colwidth = Nothing
        Colalign = Nothing
    End Function


    ''' <summary>
    ''' Same flow as Sk_MultiColSelectionWindow plus one step: after loading, each data row's
    ''' DRoom_GetIndex cell is used as a numeric key for DRoom_Sql. The first field of every
    ''' returned record is joined into that row's DRoom_SetIndex cell. It works on the
    ''' SK_FrmMulticolSelection instance already held instead of creating one, shows no message when
    ''' the main query fails, and stores the focus-column value in the Tag as text. It returns the
    ''' Text2 status.
    ''' </summary>
    Public Function JK_MultiColSelectionWindowForRoomNoDisplay(ByVal P_Nbox As Control, ByVal P_Sql As String, ByVal DRoom_Sql As String, ByVal DRoom_GetIndex As Integer, ByVal DRoom_SetIndex As Integer, _
                                                            ByVal P_Con As ADODB.Connection, ByVal P_Sbox As Control, Optional ByVal P_Colheading As String = "", _
                                                            Optional ByVal P_ColWidth As String = "", Optional ByVal P_ColAlignment As String = "", _
                                                            Optional ByVal P_FocusCol As Long = 0, Optional ByVal P_ReturnCol As Long = 0, _
                                                            Optional ByVal P_MasterForm As Form = Nothing, Optional ByVal P_Header As String = "", _
                                                            Optional ByVal P_Sort As Long = 0, Optional ByVal P_Alt As Long = 0, _
                                                            Optional ByVal P_MSQL As String = "", Optional ByVal P_SendTab As Long = 0, _
                                                            Optional ByVal P_Fbox As Control = Nothing, Optional ByVal P_KeyDStr As String = "", _
                                                            Optional ByVal P_SeriesNoCol As String = "", Optional ByVal P_SeriesColSort As Long = 0, _
                                                            Optional ByVal P_CRSQL As String = "", Optional ByVal P_CRCOL As Long = 0) As Long
        On Error Resume Next
        With SK_FrmMulticolSelection
            If P_SeriesNoCol <> "" Then
                .Label13.Text = P_SeriesNoCol
            Else
                .Label13.Text = ""
            End If
            .Label13.Tag = P_SeriesColSort
            Dim ScreenPoint As Point
            Dim BlankPoints As New Point
            Dim ParentBoxName As String = String.Empty

            ScreenPoint = P_Nbox.Parent.PointToScreen(BlankPoints)
            .Label14.Text = ScreenPoint.Y
            .Label15.Text = ScreenPoint.X
            ' A Nothing P_Fbox makes this read fail and leaves ParentBoxName empty, which unchecks
            ' Check3.
            ParentBoxName = P_Fbox.Name
            If ParentBoxName.Trim <> "" Then
                .Check3.Checked = True
            Else
                .Check3.Checked = False
            End If
            If P_CRSQL.Trim <> "" Then
                .Label16.Text = P_CRSQL
            End If
            .Label16.Tag = P_CRCOL
            .Check1.Checked = True
            P_SelWndMForm = P_MasterForm
            .Label10.Text = P_Header
            P_MulticolParentBox = P_Nbox
            SK_FrmMulticolSelection.Text1.Text = ""
            SK_FrmMulticolSelection.Text2.Text = ""
            SK_FrmMulticolSelection.Label1.Text = P_Nbox.Text
            SK_FrmMulticolSelection.MSHFlexGrid1.Tag = P_Sql
            .Label11.Tag = P_MSQL
            .Label11.Text = ""
            ScreenPoint = P_Nbox.PointToScreen(BlankPoints)
            SK_FrmMulticolSelection.Top = ScreenPoint.Y
            SK_FrmMulticolSelection.Left = ScreenPoint.X
            If (SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width) > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width Then
                SK_FrmMulticolSelection.Left = SK_FrmMulticolSelection.Left - ((SK_FrmMulticolSelection.Left + SK_FrmMulticolSelection.Width) - System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width) - 10
            End If
            .MSHFlexGrid1.Rows = 2
            .MSHFlexGrid1.Cols = 7
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 0

            Dim WrStr
            Dim NBSTR As String = ""
            Dim NBSQL As String = ""
            Dim NBFLT  As String = ""
            ' Restores "text[::]sql[::]filter" from P_Nbox.Tag as in Sk_MultiColSelectionWindow;
            ' missing parts leave the strings empty.
            If P_Nbox.Tag.ToString.Trim <> "" Then
                WrStr = Split(P_Nbox.Tag, "[::]", , CompareMethod.Text)
            End If
            NBSTR = WrStr(0)
            NBSQL = WrStr(1)
            NBFLT = WrStr(2)

            If NBSQL.Trim <> "" Then P_Sql = NBSQL

            SK_FrmMulticolSelection.Label11.Text = NBSQL

            Dim HTL As New ADODB.Recordset
            HTL.Open(P_Sql, P_Con, ADODB.CursorTypeEnum.adOpenDynamic)
            If HTL.EOF = False Then .MSHFlexGrid1.Recordset = HTL
          
            ' Filtered rows are pasted through Clip. The row count comes from splitting the
            ' GetString output on CR, which has one trailing empty element.
            If NBFLT.Trim <> "" Then
                SK_FrmMulticolSelection.Label11.Text = SK_FrmMulticolSelection.Label11.Text & "[::]" & NBFLT
                HTL.Filter = NBFLT

                HTL.Filter = NBFLT
                Dim clp
                clp = HTL.GetString(, , vbTab, vbCr)
                Dim P_ClipArr
                P_ClipArr = Split(clp, vbCr, , vbTextCompare)
                Dim totRows As Integer = UBound(P_ClipArr, 1)
                If totRows > 0 Then
                    .MSHFlexGrid1.Clear()
                End If
                .MSHFlexGrid1.Rows = totRows + 1
                .MSHFlexGrid1.FixedRows = 1
                .MSHFlexGrid1.FixedCols = 0

                .MSHFlexGrid1.Row = 1
                .MSHFlexGrid1.Col = 0
                .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
                .MSHFlexGrid1.ColSel = .MSHFlexGrid1.Cols - 1

                .MSHFlexGrid1.Clip = clp
                .MSHFlexGrid1.Row = 1
                .MSHFlexGrid1.Col = 0
                .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColor

            End If

            ' Runs only when a lookup SQL is given and the grid has data rows. For each row, a
            ' space and Val of the DRoom_GetIndex cell are appended to DRoom_Sql, so a key cell
            ' "12" adds " 12". A static cursor is used so that RecordCount is known before
            ' reading.
            If DRoom_Sql <> "" And .MSHFlexGrid1.Rows > 1 Then
                Dim HTL2 As New ADODB.Recordset
                Dim RoomNo As String = ""
                For st As Integer = 1 To .MSHFlexGrid1.Rows - 1
                    RoomNo = ""
                    HTL2.Open(DRoom_Sql & " " & Val(.MSHFlexGrid1.get_TextMatrix(st, DRoom_GetIndex)), P_Con, ADODB.CursorTypeEnum.adOpenStatic)
                    If HTL2.RecordCount > 0 Then
                        ' Values are joined with " , ", so two records 101 and 102 give "101 ,
                        ' 102". Rows whose lookup returns nothing keep their existing cell text.
                        Do While HTL2.EOF = False
                            If RoomNo = "" Then
                                RoomNo = HTL2.Fields(0).Value
                            Else
                                RoomNo = RoomNo & " , " & HTL2.Fields(0).Value
                            End If
                            HTL2.MoveNext()
                        Loop
                        .MSHFlexGrid1.set_TextMatrix(st, DRoom_SetIndex, RoomNo)
                    End If
                    ' HTL2 is reused for every row, so it is closed after each query before the
                    ' next Open.
                    If Not HTL2 Is Nothing Then HTL2.Close()
                Next
            End If
            If Not HTL Is Nothing Then HTL.Close()
            Dim Colcount As Integer = .MSHFlexGrid1.Cols
            For cnt As Integer = 0 To Colcount - 1
                .MSHFlexGrid1.set_ColWidth(cnt, 1200)
                .MSHFlexGrid1.Row = 0
                .MSHFlexGrid1.Col = cnt
                .MSHFlexGrid1.CellAlignment = 1
            Next
            Dim Colhead As Object
            Dim Colwidth As Object
            Dim Colalign As Object
            If P_Colheading.Trim <> "" Then
                Colhead = Split(P_Colheading, ",", , CompareMethod.Text)
            End If
            If P_ColWidth.Trim <> "" Then
                Colwidth = Split(P_ColWidth, ",", , CompareMethod.Text)
            End If
            If P_ColAlignment.Trim <> "" Then
                Colalign = Split(P_ColAlignment, ",", , CompareMethod.Text)
            End If
            For COLNO As Integer = LBound(Colhead, 1) To UBound(Colhead, 1)
                .MSHFlexGrid1.set_TextMatrix(0, COLNO, Colhead(COLNO))
            Next
            For CLW As Integer = LBound(Colwidth, 1) To UBound(Colwidth, 1)
                .MSHFlexGrid1.set_ColWidth(CLW, Colwidth(CLW))
            Next
            For CLA As Integer = LBound(Colalign, 1) To UBound(Colalign, 1)
                .MSHFlexGrid1.set_ColAlignment(CLA, Val(Colalign(CLA)))
            Next
            .MSHFlexGrid1.Col = P_FocusCol
            .Label9.Text = P_ReturnCol
            .MSHFlexGrid1.LeftCol = 0
            .Label8.Tag = P_Alt
            .MSHFlexGrid1.Row = 1
            If NBSTR.Trim = "" Then
                If P_Sort = 0 Then SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, SK_FrmMulticolSelection.Label1.Text)
            Else
                If P_Sort = 0 Then SK_Resetgridtext(SK_FrmMulticolSelection.MSHFlexGrid1, NBSTR)
            End If

            .Label8.Text = .MSHFlexGrid1.Rows - 1
            .Label6.Tag = P_KeyDStr

            .MSHFlexGrid1.Focus()

            .ShowDialog()
            If Val(.Text2.Text) = 0 And .Text1.Text.Trim.Length > 0 Then
                P_Nbox.Text = .Text1.Text
                If P_SendTab = 0 Then
                    P_Sbox.Focus()
                Else
                    SendKeys.Send("{TAB}")
                End If
            Else
                If Val(.Text2.Text) = "10" And .Text1.Text.Trim.Length > 0 Then
                    P_Fbox.TabStop = True
                    P_Nbox.Text = .Text1.Text
                    P_Fbox.Focus()
                Else
                    If Val(.Text2.Text) = "20" And .Text1.Text.Trim.Length > 0 Then
                        P_Nbox.Text = .Text1.Text
                        P_Nbox.Focus()
                        SendKeys.Send(.Label12.Text)
                    End If
                End If
               
            End If
            Dim GridRow As Integer = .MSHFlexGrid1.Row
            ' RowNo stays late-bound text, so a non-numeric key is saved in the Tag unchanged.
            Dim RowNo = .MSHFlexGrid1.get_TextMatrix(GridRow, P_FocusCol)
            
            P_Nbox.Tag = RowNo & "[::]" & .Label11.Text

            JK_MultiColSelectionWindowForRoomNoDisplay = Val(.Text2.Text)
            .Close()
        End With
        Exit Function
EL:     MsgBox(Err.Description)
        Resume Next
    End Function

    ''' <summary>
    ''' Shows the criteria form prefilled with P_CellText and turns what the user leaves in Text1
    ''' into a filter on field P_Fd. Each colon-separated value becomes "P_Fd Like 'v' Or P_Fd Like
    ''' 'v%'", and the pieces are joined with " or ". Example: field pname and text "AB:C'D" give
    ''' pname Like 'AB' Or pname Like 'AB%' or pname Like 'C''D' Or pname Like 'C''D%'. A blank
    ''' entry returns an empty string, and callers then leave their grid alone.
    ''' </summary>
    Public Function JK_GetSelectionCreteria(ByVal P_Fd, ByVal P_CellText) As Object
        On Error Resume Next
        Dim Str1 As String
        Dim n2 As String
        Dim fnstr As String
        Dim arr As Object
        Dim n1 As Object
        Sk_Frmcreteria = New Sk_FrmcreteriaJK
        With Sk_Frmcreteria
            .Text1.Text = P_CellText
            .ShowDialog()
            Str1 = .Text1.Text.Trim
            .Close()
            If Str1.Trim <> "" Then
                ' Split with -1 keeps every part. An empty part between two colons yields Like ''
                ' Or Like '%', which matches any non-null value.
                arr = Split(Str1, ":", -1, CompareMethod.Text)
                For cnt As Integer = LBound(arr, 1) To UBound(arr, 1)
                    ' Single quotes are doubled so a value containing ' stays inside its string
                    ' literal.
                    n1 = Replace(arr(cnt), "'", "''")
                    n2 = P_Fd & " Like '" & n1 & "' Or " & P_Fd & " Like '" & n1 & "%'"
                    If fnstr = "" Then
                        fnstr = n2
                    Else
                        fnstr = fnstr & " or " & n2
                    End If
                Next
                JK_GetSelectionCreteria = fnstr
            Else
                JK_GetSelectionCreteria = ""
            End If
        End With
        Str1 = Nothing
        n2 = Nothing
        fnstr = Nothing
        arr = Nothing
        n1 = Nothing
    End Function

    ''' <summary>
    ''' Same Like-clause builder as JK_GetSelectionCreteria, but the criteria form opens empty and
    ''' the colon list is taken apart by hand. Each pass cuts at the first colon, emits a clause for
    ''' the part before it and continues with the trimmed remainder. The last part is emitted after
    ''' the loop. Example "A:B" on field F: pass one emits A and keeps "B"; pass two finds no colon,
    ''' the loop ends, and B is added.
    ''' </summary>
    Public Function Sk_GetSelectionCreteria(ByVal P_Fd As String) As String
        On Error Resume Next
        Dim Str1 As String
        Dim Nd1 As String
        Dim Nd2 As String
        Dim Tempstr As String
        Dim Restr As String
        Dim len1 As Integer
        Dim len2 As Integer
        Dim sepstr As String
        Sk_Frmcreteria = New Sk_FrmcreteriaJK
        With Sk_Frmcreteria
            .ShowDialog()
            Str1 = .Text1.Text.Trim

            .Close()
            If Str1.Trim <> "" Then
                len1 = Str1.Trim.Length
                len2 = Str1.Length
                sepstr = Str1
                ' len2 is the length of what follows the colon. It reaches 0 on a pass that finds
                ' no colon, because Nd2 was reset to empty.
                While len2 <> 0
                    len1 = sepstr.ToString.Length
                    Nd1 = ""
                    Nd2 = ""

                    For mi As Integer = 1 To len1
                        Tempstr = Mid(sepstr, mi, 1)
                        If Tempstr = ":" Then
                            Nd1 = Left(sepstr, mi - 1)
                            Nd2 = Right(sepstr, len1 - mi)
                            Nd2 = Nd2.Trim
                            Exit For
                        End If
                    Next
                    If Nd1 <> "" Then
                        Nd1 = Replace(Nd1, "'", "''")
                        Nd1 = P_Fd & " Like '" & Nd1 & "' Or " & P_Fd & " Like '" & Nd1 & "%'"
                        If Restr = "" Then
                            Restr = Nd1
                        Else
                            Restr = Restr & " Or " & Nd1
                        End If
                    End If
                    len2 = Nd2.Trim.Length
                    ' sepstr is replaced only by a non-empty remainder, so after the loop it still
                    ' holds the last part for the tail clause.
                    If len2 > 0 Then
                        sepstr = Nd2
                    End If
                End While
                If sepstr <> "" Then
                    sepstr = Replace(sepstr, "'", "''")
                    sepstr = P_Fd & " Like '" & sepstr & "' Or " & P_Fd & " Like '" & sepstr & "%'"
                    If Restr = "" Then
                        Restr = sepstr
                    Else
                        Restr = Restr & " or " & sepstr
                    End If
                End If
                Sk_GetSelectionCreteria = Restr
            Else
                Sk_GetSelectionCreteria = ""
            End If
        End With
        Str1 = Nothing
        sepstr = Nothing
        Restr = Nothing
        Nd1 = Nothing
        Nd2 = Nothing
    End Function

    ''' <summary>
    ''' Two-argument overload that produces the same output as JK_GetSelectionCreteria: the criteria
    ''' form is prefilled with P_CellText, each colon-separated value becomes a pair of Like clauses
    ''' on P_Fd, and the pairs are joined with " or ". Calls with one argument go to the String
    ''' overload, which opens the form empty.
    ''' </summary>
    Public Function Sk_GetSelectionCreteria(ByRef P_Fd, ByRef P_CellText) As Object
        On Error Resume Next
        Sk_Frmcreteria = New Sk_FrmcreteriaJK
        Sk_Frmcreteria.Text1.Text = P_CellText
        Sk_Frmcreteria.ShowDialog()
        Dim n1 As Object
        Dim n2 As String
        Dim fnstr As String
        Dim arr As Object
        Dim cnt As Object
        Dim Str1 As String = Sk_Frmcreteria.Text1.Text.Trim
        Sk_Frmcreteria.Close()
        If Str1.Trim <> "" Then
            arr = Split(Str1, ":", -1, CompareMethod.Text)
            For cnt = LBound(arr, 1) To UBound(arr, 1)
                n1 = Replace(arr(cnt), "'", "''")
                n2 = P_Fd & " Like '" & n1 & "' Or " & P_Fd & " Like '" & n1 & "%'"
                If fnstr = "" Then
                    fnstr = n2
                Else
                    fnstr = fnstr & " or " & n2
                End If
            Next
            Sk_GetSelectionCreteria = fnstr
        Else
            Sk_GetSelectionCreteria = ""
        End If
        Exit Function
        Str1 = Nothing
        n2 = Nothing
        fnstr = Nothing
        arr = Nothing
        cnt = Nothing
    End Function

    ''' <summary>
    ''' F2 handler for a grid whose Tag holds its SQL. Plain F2 asks for criteria on the current
    ''' column's data field, prefilled with the cell text. It reopens the Tag SQL on G_Con, filters
    ''' by the criteria, pastes the matches and returns the criteria. Alt+F2 reloads unfiltered SQL
    ''' and returns an empty string. Both paths save and restore each column's heading, width and
    ''' alignments around Clear, keep the Tag as unfiltered SQL, and highlight row 1 of the original
    ''' column in lime.
    ''' </summary>
    Public Function JK_ResetSelectionWnd(ByVal Shift As Short, ByVal KeyCode As Short, ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, Optional ByVal P_Lbl As Label = Nothing, Optional ByVal P_Type As Long = 0, Optional ByVal P_MSQL As String = "")
        ' The L1 handler resumes at the next statement, so any failing step is skipped just as
        ' with Resume Next.
        On Error GoTo L1
        Dim i As Integer
        Dim Rcol As Object
        Dim j As Integer
        Dim lc As Integer
        Dim GetCatch As Object
        Dim Sqtext As Object
        Dim Fielno As Object
        Dim ClpSrch As Object
        Dim cpstr As Object
        Dim cpstrarr As Object
        Dim ArrSev As Object
        If KeyCode = Keys.F2 Then

            Dim HTL3 As New ADODB.Recordset
            i = 0
            GetCatch = P_Tgt.Text
            Rcol = P_Tgt.Col
            Sqtext = P_Tgt.Tag
            ' j, the last column index, sizes the arrays that hold the column formatting across
            ' Clear.
            j = P_Tgt.Cols - 1
            i = 0
            Dim Mycriteria As String
            If Shift = 0 Then
                If Sqtext.ToString.Trim <> "" Then
                    ' get_DataField(0, Rcol) is the field name bound to the current column in band
                    ' 0, so the criteria refer to a recordset field that the ADO Filter can
                    ' evaluate.
                    Fielno = P_Tgt.get_DataField(0, Rcol)
                    Mycriteria = JK_GetSelectionCreteria(Fielno, GetCatch)
                 
                    If Mycriteria.Trim <> "" Then
                        Dim Colhead() As Object
                        Dim Colwidth() As Object
                        Dim Colalign() As Object
                        Dim Colalignfix() As Object
                        ReDim Colhead(j)
                        ReDim Colwidth(j)
                        ReDim Colalign(j)
                        ReDim Colalignfix(j)
                        ' Clear empties every cell, headings included. Each column's heading,
                        ' width and both alignments are therefore copied out first and written
                        ' back by position after the reload; the column count itself is kept.
                        For cnt As Integer = 0 To P_Tgt.Cols - 1
                            Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                            Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                            Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                            Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                        Next
                        P_Tgt.Clear()
                        P_Tgt.Rows = 2
                        P_Tgt.FixedRows = 1
                        P_Tgt.FixedCols = 0
                        P_Tgt.Redraw = True

                        ClpSrch = Mycriteria
          
                        HTL3.Open(Sqtext, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)


                        HTL3.Filter = ClpSrch
                        ' Matching rows are pasted with Clip using the same GetString and split
                        ' row count as Sk_MultiColSelectionWindow. When nothing matches, j is 0
                        ' and the grid keeps its two empty rows; the grid is hidden while it is
                        ' resized and filled.
                        cpstr = HTL3.GetString(, , vbTab, vbCr)
                        cpstrarr = Split(cpstr, vbCr, , CompareMethod.Text)
                        j = UBound(cpstrarr, 1)
                        If j > 0 Then
                            P_Tgt.Visible = False
                            P_Tgt.Clear()
                            P_Tgt.Rows = j + 1
                            P_Tgt.FixedRows = 1
                            P_Tgt.FixedCols = 0
                            P_Tgt.Row = 1
                            P_Tgt.Col = 0
                            P_Tgt.RowSel = P_Tgt.Rows - 1
                            P_Tgt.ColSel = P_Tgt.Cols - 1
                            P_Tgt.Clip = cpstr
                            P_Tgt.Row = 1
                            P_Tgt.Col = 0
                            P_Tgt.CellBackColor = P_Tgt.BackColor
                            P_Tgt.Visible = True
                        End If
                        If Not HTL3 Is Nothing Then HTL3.Close()

                        For cnt As Integer = 0 To P_Tgt.Cols - 1
                            P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                            P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                            P_Tgt.set_ColAlignment(cnt, Colalign(cnt))
                            P_Tgt.set_ColAlignmentFixed(cnt, Colalignfix(cnt))
                            P_Tgt.set_ColData(cnt, 0)
                        Next
                        ' With P_Type 1, P_Lbl keeps "unfiltered SQL[::]criteria", so a later
                        ' Alt+F2 can recover the SQL from the part before the separator.
                        If P_Type = 1 Then P_Lbl.Text = P_Tgt.Tag & "[::]" & Mycriteria

                        JK_ResetSelectionWnd = Mycriteria

                        ' The Tag is set back to the unfiltered SQL, so a second F2 filters the
                        ' full query again instead of narrowing the previous result.
                        P_Tgt.Tag = Sqtext
                        For Rst As Integer = 0 To P_Tgt.Cols - 1
                            P_Tgt.set_ColData(Rst, 0)
                        Next 'None of the column should be locked

                        P_Tgt.Col = Rcol
                        P_Tgt.Row = 1
                        P_Tgt.CellBackColor = Color.Lime
                        P_Tgt.Focus()
                    End If
                End If
            ElseIf Shift = 4 Then
                ' Source of the reload: the SQL part of the state saved in P_Lbl, after which the
                ' label is cleared; otherwise P_MSQL, which is also stored in the label. With
                ' neither, Sqtext is still the grid Tag read at the start.
                If P_Type = 1 And P_Lbl.Text.Trim <> "" Then
                    ArrSev = Split(P_Lbl.Text, "[::]", , CompareMethod.Text)
                    Sqtext = ArrSev(0)
                    P_Lbl.Text = ""
                Else
                    If P_MSQL.Trim <> "" Then
                        Sqtext = P_MSQL
                        P_Lbl.Text = P_MSQL
                    End If
                End If

                If Sqtext.ToString.Trim <> "" Then
                    ' A ColData of "120" on column 13 is remembered in i before the columns are
                    ' reset.
                    If P_Tgt.get_ColData(13) = "120" Then
                        i = 5
                    End If
                    Dim Colhead() As Object
                    Dim Colwidth() As Object
                    Dim Colalign() As Object
                    Dim Colalignfix() As Object
                    ReDim Colhead(j)
                    ReDim Colwidth(j)
                    ReDim Colalign(j)
                    ReDim Colalignfix(j)
                    For cnt As Integer = 0 To P_Tgt.Cols - 1
                        Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                        Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                        Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                        Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                    Next
                    P_Tgt.Clear()
                    P_Tgt.Rows = 2
                    P_Tgt.FixedRows = 1
                    P_Tgt.FixedCols = 0

                    HTL3.Open(Sqtext, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)

                    ' An empty result is not bound, which leaves the two cleared rows.
                    If HTL3.EOF = False Then P_Tgt.Recordset = HTL3
                   
                    lc = 5
                    For cnt As Integer = 0 To P_Tgt.Cols - 1
                        P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                        P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                        P_Tgt.set_ColAlignment(cnt, Colalign(cnt))
                        P_Tgt.set_ColAlignmentFixed(cnt, Colalignfix(cnt))
                        P_Tgt.set_ColData(cnt, 0)
                    Next
                    JK_ResetSelectionWnd = ""
                    
                    If Val(i) > 0 Then
                        P_Tgt.set_ColData(13, 120)
                    End If
                    ' Column 13 is given 1500 twips after every Alt+F2 reload.
                    P_Tgt.set_ColWidth(13, 1500)

                    For Rst As Integer = 0 To P_Tgt.Cols - 1
                        P_Tgt.set_ColData(Rst, 0)
                    Next 'None of the column should be locked
                    P_Tgt.Tag = Sqtext
                    P_Tgt.Col = Rcol
                    P_Tgt.Row = 1
                    P_Tgt.CellBackColor = Color.Lime
                    P_Tgt.Focus()
                End If
            End If

        End If
        Exit Function
L1:
        Resume Next
        GetCatch = Nothing
        Sqtext = Nothing
        Fielno = Nothing
        ClpSrch = Nothing
        i = 0
        Rcol = Nothing
        j = 0
        lc = 0
        cpstr = Nothing
        cpstrarr = Nothing
        ArrSev = Nothing
    End Function

    ''' <summary>
    ''' Same F2 and Alt+F2 handling as JK_ResetSelectionWnd, with two differences. Plain F2 opens
    ''' the criteria form empty through the one-argument Sk_GetSelectionCreteria. On Alt+F2 without
    ''' saved label state, P_Lbl is always overwritten with P_MSQL. It returns the criteria after a
    ''' filtered reload and an empty string otherwise.
    ''' </summary>
    Public Function Sk_ResetSelectionWnd(ByVal P_Shift As Integer, ByVal P_Keycode As Integer, ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, Optional ByVal P_Lbl As Label = Nothing, Optional ByVal P_Type As Long = 0, Optional ByVal P_MSQL As String = "") As String
        On Error Resume Next
        Dim i As Integer
        Dim Rcol, Sqtext
        Dim j As Integer
        Dim lc As Integer
        Dim Mycriteria As String
        Dim Fielno As Object
        Dim ClpStr As Object
        Dim ClpSrch As Object
        Dim cpstr As Object
        Dim cpstrarr As Object
        Dim ArrSev As Object
        ' Initialised to empty, so every exit other than a filtered reload returns an empty
        ' string.
        Sk_ResetSelectionWnd = ""
        If P_Keycode = Keys.F2 Then
            Dim HTL3 As New ADODB.Recordset

            i = 0
            Rcol = P_Tgt.Col
            Sqtext = P_Tgt.Tag
            j = P_Tgt.Cols - 1
            i = 0
            If P_Shift = 0 Then
                If Sqtext.ToString.Trim <> "" Then

                    ' Fielno is late-bound, so the call is resolved at run time; with one argument
                    ' only the String overload fits, and that overload opens the criteria form
                    ' empty.
                    Fielno = P_Tgt.get_DataField(0, Rcol)
                    Mycriteria = Sk_GetSelectionCreteria(Fielno)

                    If Mycriteria.Trim <> "" Then
                        Dim Colhead() As Object
                        Dim Colwidth() As Object
                        Dim Colalign() As Object
                        Dim Colalignfix() As Object
                        ReDim Colhead(j)
                        ReDim Colwidth(j)
                        ReDim Colalign(j)
                        ReDim Colalignfix(j)
                        For cnt As Integer = 0 To P_Tgt.Cols - 1
                            Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                            Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                            Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                            Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                        Next
                        P_Tgt.Clear()
                        P_Tgt.Rows = 2
                        P_Tgt.FixedRows = 1
                        P_Tgt.FixedCols = 0

                        P_Tgt.Redraw = True
                        ClpSrch = Mycriteria
                        
                        HTL3.Open(Sqtext, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                        HTL3.Filter = ClpSrch
                        cpstr = HTL3.GetString(, , vbTab, vbCr)
                        cpstrarr = Split(cpstr, vbCr, , CompareMethod.Text)
                        j = UBound(cpstrarr, 1)
                        If j > 0 Then
                            P_Tgt.Visible = False
                            P_Tgt.Clear()
                            P_Tgt.Rows = j + 1
                            P_Tgt.FixedRows = 1
                            P_Tgt.FixedCols = 0
                            P_Tgt.Row = 1
                            P_Tgt.Col = 0
                            P_Tgt.RowSel = P_Tgt.Rows - 1
                            P_Tgt.ColSel = P_Tgt.Cols - 1
                            P_Tgt.Clip = cpstr
                            P_Tgt.Row = 1
                            P_Tgt.Col = 0
                            P_Tgt.CellBackColor = P_Tgt.BackColor
                            P_Tgt.Visible = True
                        End If
                        If Not HTL3 Is Nothing Then HTL3.Close()

                        For cnt As Integer = 0 To P_Tgt.Cols - 1
                            ' The column is made current because ColAlignment and
                            ' ColAlignmentFixed are set below through the current-column
                            ' properties.
                            P_Tgt.Col = cnt
                            P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                            P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                            P_Tgt.ColAlignment = Colalign(cnt)
                            P_Tgt.ColAlignmentFixed = Colalignfix(cnt)
                            P_Tgt.set_ColData(cnt, 0)
                        Next
                        If P_Type = 1 Then P_Lbl.Text = P_Tgt.Tag & "[::]" & Mycriteria

                        Sk_ResetSelectionWnd = Mycriteria

                        P_Tgt.Tag = Sqtext
                        P_Tgt.Col = Rcol
                        P_Tgt.Row = 1
                        P_Tgt.CellBackColor = Color.Lime
                        P_Tgt.Focus()
                    End If
                End If
            ElseIf P_Shift = 4 Then
                If P_Type = 1 And P_Lbl.Text.Trim <> "" Then
                    ArrSev = Split(P_Lbl.Text, "[::]", , CompareMethod.Text)
                    Sqtext = ArrSev(0)
                    P_Lbl.Text = ""
                Else
                    If P_MSQL.Trim <> "" Then
                        Sqtext = P_MSQL
                    End If
                    ' This runs whenever there is no saved label state, so a blank P_MSQL empties
                    ' P_Lbl.
                    P_Lbl.Text = P_MSQL
                End If

                If Sqtext.ToString.Trim <> "" Then
                    ' Column 13 carrying ColData 120 is remembered in i across the reset.
                    If P_Tgt.get_ColData(13) = 120 Then
                        i = 5
                    End If

                    Dim Colhead() As Object
                    Dim Colwidth() As Object
                    Dim Colalign() As Object
                    Dim Colalignfix() As Object
                    ReDim Colhead(j)
                    ReDim Colwidth(j)
                    ReDim Colalign(j)
                    ReDim Colalignfix(j)
                    For cnt As Integer = 0 To P_Tgt.Cols - 1
                        Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                        Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                        Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                        Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                    Next
                    P_Tgt.Clear()
                    P_Tgt.Rows = 2
                    P_Tgt.FixedRows = 1
                    P_Tgt.FixedCols = 0

                    HTL3.Open(Sqtext, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                   
                    If HTL3.EOF = False Then P_Tgt.Recordset = HTL3

                     
                    lc = 5
                    For cnt As Integer = 0 To P_Tgt.Cols - 1
                        P_Tgt.Col = cnt
                        P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                        P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                        P_Tgt.set_ColAlignment(cnt, Colalign(cnt))
                        P_Tgt.ColAlignmentFixed = Colalignfix(cnt)
                        P_Tgt.set_ColData(cnt, 0)
                    Next

                    Sk_ResetSelectionWnd = ""
                    If Val(i) > 0 Then
                        P_Tgt.set_ColData(13, 120)
                    End If
                    P_Tgt.set_ColWidth(13, 1500)

                    P_Tgt.Tag = Sqtext
                    

                    P_Tgt.Col = Rcol
                    P_Tgt.Row = 1
                    P_Tgt.CellBackColor = Color.Lime
                    P_Tgt.Focus()
                End If
            End If

        End If
        Exit Function
EL:     MsgBox(Err.Description, vbInformation)
        Sqtext = Nothing
        Fielno = Nothing
        ClpSrch = Nothing
        i = 0
        ClpStr = Nothing
        Rcol = Nothing
        j = 0
        lc = 0
        cpstr = Nothing
        cpstrarr = Nothing
        ArrSev = Nothing
    End Function

    ''' <summary>
    ''' Opens the master form stored in P_SelWndMForm from a selection grid. A top-level form that
    ''' is not an MDI child is shown modally over the grid's form. When it closes, the Tag SQL is
    ''' requeried on P_SelWndCon or G_Con with the column formatting kept. Any other master form is
    ''' shown modelessly and brought to front. If the grid sits on a Sk_FrmSelectionJK, that dialog
    ''' gets status "5" and is closed, so Sk_Selectionwindow leaves the box unchanged. Exceptions
    ''' are shown in a message box.
    ''' </summary>
    Public Function Sk_SelWndMasterCreation(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid) As Integer
        Dim SQLTEXT As String
        Dim Colcount As Integer

        Try
            ' Without a master form, only an information message is shown.
            If P_SelWndMForm Is Nothing Then
                MessageBox.Show("Related master form is not available.", "Selection", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            SQLTEXT = P_Tgt.Tag
            ' Nothing happens when the grid's Tag holds no SQL.
            If SQLTEXT.ToString.Trim <> "" Then

                ' ShowDialog needs a top-level form that is not an MDI child, so only such forms
                ' take the modal path.
                If P_SelWndMForm.MdiParent Is Nothing AndAlso P_SelWndMForm.TopLevel Then
                    P_SelWndMForm.StartPosition = FormStartPosition.CenterParent
                    P_SelWndMForm.ShowDialog(P_Tgt.FindForm)
                    ' The current column is noted after the master form closes and restored once
                    ' the grid has been reloaded.
                    Dim GetCatch = P_Tgt.Col
                    Colcount = P_Tgt.Cols - 1
                    Dim Colhead(Colcount) As Object
                    Dim Colwidth(Colcount) As Object
                    Dim Colalign(Colcount) As Object
                    Dim Colalignfix(Colcount) As Object

                    For cnt As Integer = 0 To P_Tgt.Cols - 1
                        Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                        Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                        Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                        Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                    Next
                    P_Tgt.Clear()
                    P_Tgt.Rows = 2
                    P_Tgt.FixedRows = 1
                    P_Tgt.FixedCols = 0

                    Dim HTL3 As New ADODB.Recordset
                    ' Falls back to G_Con when no connection was stored, and keeps it in the field
                    ' for later calls.
                    If P_SelWndCon Is Nothing Then P_SelWndCon = G_Con

                    HTL3.Open(SQLTEXT, P_SelWndCon, ADODB.CursorTypeEnum.adOpenDynamic)
                    If HTL3.EOF = False Then P_Tgt.Recordset = HTL3
                    HTL3.Close()

                    For cnt As Integer = 0 To P_Tgt.Cols - 1
                        P_Tgt.Col = cnt
                        P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                        P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                        P_Tgt.set_ColAlignment(cnt, Colalign(cnt))
                        P_Tgt.ColAlignmentFixed = Colalignfix(cnt)
                        P_Tgt.set_ColData(cnt, 0)
                    Next
                    P_Tgt.Col = GetCatch
                    P_Tgt.Row = 1
                    P_Tgt.CellBackColor = Color.Lime
                    P_Tgt.Focus()
                    Exit Function
                End If

                P_SelWndMForm.Show()
                P_SelWndMForm.BringToFront()
                ' TryCast returns Nothing for any other form, in which case that form is left
                ' open.
                Dim selectionForm As Sk_FrmSelectionJK = TryCast(P_Tgt.FindForm(), Sk_FrmSelectionJK)
                If selectionForm IsNot Nothing Then
                    selectionForm.Text2.Text = "5"
                    selectionForm.Close()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Unable to open related master form." & Environment.NewLine & ex.Message, "Selection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Colcount = 0
        SQLTEXT = Nothing
    End Function
 
    ''' <summary>
    ''' Multi-select version of Sk_SelectionwindowTx on a new SK_FrmMultiSelectionjk. Each
    ''' comma-separated item of P_STx becomes a row with its text in column 2 and the flag "0" in
    ''' column 1, while column 0 shows Image1. The form opens just below the box. After the dialog
    ''' Text1 is copied into P_Nbox whatever the status, and P_Sbox is focused only for status 0.
    ''' </summary>
    Public Function jk_SelectionwindowTx_multi(ByRef P_Nbox As Control, ByRef P_STx As Object, ByRef P_Title As Object, ByRef P_Sbox As Control) As Object
        On Error Resume Next
        SK_FrmMultiSelection = New SK_FrmMultiSelectionjk
        Dim i As Integer
        Dim J As String
        Dim Str2 As String
        Dim X As Integer
        Dim Y As Integer
        Dim Str1 As String
        Dim L1 As Object
        Dim L2 As Object
        Dim L3 As Object
        Dim L4 As Object
        Dim nWidth As Object
        Dim nHeight As Object
        Dim L7 As RECT
        With SK_FrmMultiSelection
            SK_FrmMultiSelection.Text1.Text = ""
            SK_FrmMultiSelection.Text2.Text = ""
            SK_FrmMultiSelection.Label1.Text = P_Nbox.Text.Trim
            GetWindowRect(P_Nbox.Handle.ToInt32, L7)
            Dim tmp As New Point(0, 0)
            Dim pt1 As Point = P_Nbox.PointToScreen(tmp)
            Dim pt2 As New Point(pt1.X, pt1.Y + P_Nbox.Height + 1)
            nHeight = pt2.Y
            nWidth = pt2.X
            SK_FrmMultiSelection.Top = nHeight
            SK_FrmMultiSelection.Left = nWidth
            ' Starts with only the header row; the three columns are picture, flag and item text.
            .MSHFlexGrid1.Rows = 1
            .MSHFlexGrid1.Cols = 3
            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 1
            Str1 = P_STx.ToString.Trim
            Y = Str1.Trim.Length
            ' Same first-comma split as Sk_SelectionwindowTx: "A,B" gives rows A and B, and an
            ' empty item makes the rest of the string a single row.
            While Y <> 0
                For X = 1 To Y
                    Str2 = Mid(Str1, X, 1)
                    If Str2 = "," Then
                        J = Left(Str1, X - 1)
                        Str1 = Right(Str1, (Y - X))
                        Exit For
                    End If
                Next X
                If J.Trim <> "" Then
                    i = .MSHFlexGrid1.Rows
                    .MSHFlexGrid1.Rows = i + 1
                    .MSHFlexGrid1.set_TextMatrix(i, 1, "0")
                    .MSHFlexGrid1.set_TextMatrix(i, 2, J.Trim)
                    J = ""
                Else
                    i = .MSHFlexGrid1.Rows
                    .MSHFlexGrid1.Rows = i + 1
                    .MSHFlexGrid1.set_TextMatrix(i, 1, "0")
                    .MSHFlexGrid1.set_TextMatrix(i, 2, Str1.Trim)
                    Str1 = ""
                    J = ""
                End If
                Str1 = Str1.Trim
                Y = Str1.Trim.Length
            End While
            ' The repeat fill paints column 0 of every data row with Image1 on the fixed colour,
            ' then writes 0 into every flag cell of column 1.
            .MSHFlexGrid1.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
            .MSHFlexGrid1.Row = 1
            .MSHFlexGrid1.Col = 0
            .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
            .MSHFlexGrid1.ColSel = 0
            .MSHFlexGrid1.CellPicture = .Image1.Image
            .MSHFlexGrid1.CellPictureAlignment = 4
            .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColorFixed

            .MSHFlexGrid1.Row = 1
            .MSHFlexGrid1.Col = 1
            .MSHFlexGrid1.RowSel = .MSHFlexGrid1.Rows - 1
            .MSHFlexGrid1.ColSel = 1
            .MSHFlexGrid1.Text = 0

            .MSHFlexGrid1.Row = 1
            .MSHFlexGrid1.Col = 1
            .MSHFlexGrid1.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
            ' Column 0 is 300 twips for the picture, column 1 is 1 twip so the flag stays hidden,
            ' and column 2 is 3450 twips for the items.
            .MSHFlexGrid1.set_ColWidth(0, 300)
            .MSHFlexGrid1.set_ColAlignmentFixed(0, 4)
            .MSHFlexGrid1.set_ColAlignment(0, 1)
            .MSHFlexGrid1.set_ColWidth(1, 1)
            .MSHFlexGrid1.set_ColWidth(2, 3450)
            .MSHFlexGrid1.set_ColAlignmentFixed(2, 5)
            .MSHFlexGrid1.set_ColAlignment(2, 1)

            .MSHFlexGrid1.set_TextMatrix(0, 2, P_Title)

            ' With items, the cursor starts on row 1, column 2, which is also the column
            ' type-ahead searches. With none, a blank row is added so that FixedRows = 1 stays
            ' valid.
            If SK_FrmMultiSelection.MSHFlexGrid1.Rows > 1 Then
                .MSHFlexGrid1.FixedRows = 1
                .MSHFlexGrid1.FixedCols = 1
                .MSHFlexGrid1.Row = 1
                .MSHFlexGrid1.Col = 2
                .MSHFlexGrid1.BringToFront()
                .MSHFlexGrid1.Focus()
            Else
                .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows + 1
                .MSHFlexGrid1.FixedRows = 1
            End If
            If SK_FrmMultiSelection.Label1.Text.Trim <> "" Then SK_Resetgridtext(SK_FrmMultiSelection.MSHFlexGrid1, SK_FrmMultiSelection.Label1.Text)

            If .MSHFlexGrid1.Rows > 13 Then
                .Label2.Visible = True
                .Label3.Visible = True
                i = .MSHFlexGrid1.Rows - 13
                .Label3.Text = i & " MORE RECORDS"
            End If
            .ShowDialog()

            P_Nbox.Text = .Text1.Text
            If Val(.Text2.Text) = 0 Then
                P_Sbox.Focus()
            End If

            SK_FrmMultiSelection.Close()
        End With
        i = 0
        J = Nothing
        Str2 = Nothing
        X = 0
        Y = 0
        Str1 = Nothing
        L1 = Nothing
        L2 = Nothing
        L3 = Nothing
        L4 = Nothing
        nWidth = Nothing
        nHeight = Nothing
    End Function

    ''' <summary>
    ''' Key handler for the multi-select grids. Space flips the current row's flag in column 1
    ''' between 0 and 1, showing Image2 on red for 1 or Image1 on the fixed colour for 0 in column
    ''' 0. F3 flips all rows together, using ColData(0) as its own all-selected state: from 0 it
    ''' marks every row 1 and sets ColData(0) to 1, otherwise it marks every row 0 and resets it.
    ''' P_Frm is late-bound and must expose Image1, Image2 and Text1.
    ''' </summary>
    Public Function SK_MultiSelection(ByRef P_Frm As Object, ByRef KeyCode As Object, ByRef P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid) As Object
        On Error Resume Next

        ' The starting cell is captured first because F3 moves Row and Col while filling. After
        ' either key the cursor returns there with a green highlight (&HFF00 in the BGR OLE
        ' encoding).
        Dim P_Row As Integer = P_Tgt.Row
        Dim P_Col As Integer = P_Tgt.Col

        Select Case KeyCode
            Case Keys.Space '32
                ' Val treats an empty or non-numeric flag as 0, so such a row is selected by the
                ' first Space.
                If Val(P_Tgt.get_TextMatrix(P_Row, 1)) = 0 Then
                    P_Tgt.Col = 0
                    P_Tgt.CellPicture = P_Frm.Image2.Image
                    P_Tgt.CellBackColor = Color.Red
                    P_Tgt.set_TextMatrix(P_Row, 1, 1)
                Else
                    P_Tgt.Col = 0
                    P_Tgt.CellPicture = P_Frm.Image1.Image
                    P_Tgt.CellBackColor = P_Tgt.BackColorFixed
                    P_Tgt.set_TextMatrix(P_Row, 1, 0)
                End If
                P_Frm.Text1.Focus()
            Case Keys.F3
                P_Row = P_Tgt.Row
                P_Col = P_Tgt.Col

                ' F3 follows ColData(0), not the individual flags, so after some rows are toggled
                ' with Space, F3 still alternates from its own last state.
                If P_Tgt.get_ColData(0) = 0 Then
                    P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
                    P_Tgt.Row = 1
                    P_Tgt.Col = 0
                    P_Tgt.RowSel = P_Tgt.Rows - 1
                    P_Tgt.ColSel = 0
                    P_Tgt.CellPicture = P_Frm.Image2.Image
                    P_Tgt.CellPictureAlignment = 4
                    P_Tgt.CellBackColor = Color.Red

                    P_Tgt.Row = 1
                    P_Tgt.Col = 1
                    P_Tgt.RowSel = P_Tgt.Rows - 1
                    P_Tgt.ColSel = 1
                    P_Tgt.Text = 1
                    P_Tgt.Row = 1
                    P_Tgt.Col = 2
                    P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
                    P_Tgt.set_ColData(0, 1)
                Else
                    P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
                    P_Tgt.Row = 1
                    P_Tgt.Col = 0
                    P_Tgt.RowSel = P_Tgt.Rows - 1
                    P_Tgt.ColSel = 0
                    P_Tgt.CellPicture = P_Frm.Image1.Image
                    P_Tgt.CellPictureAlignment = 4
                    P_Tgt.CellBackColor = P_Tgt.BackColorFixed
                    P_Tgt.Row = 1
                    P_Tgt.Col = 1
                    P_Tgt.RowSel = P_Tgt.Rows - 1
                    P_Tgt.ColSel = 1
                    P_Tgt.Text = 0
                    P_Tgt.Row = 1
                    P_Tgt.Col = 2
                    P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
                    P_Tgt.set_ColData(0, 0)
                End If
                P_Frm.Text1.Focus()
        End Select

        P_Tgt.Row = P_Row
        P_Tgt.Col = P_Col
        P_Tgt.CellBackColor = ColorTranslator.FromOle(&HFF00&)
        P_Tgt.Focus()
        P_Row = 0
        P_Col = 0

    End Function

    ''' <summary>
    ''' Joins the trimmed column 2 text of every row whose column 1 flag is 1, separated by commas.
    ''' Flags 1, 0, 1 on "A", "B", "C" give "A,C". With no flagged rows the result is an empty
    ''' string.
    ''' </summary>
    Public Function Sk_MultiSelStr(ByRef P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid) As Object
        On Error Resume Next
        'Call all selected value in no of row
        Dim i As Integer
        'Check Selected Values
        Dim Str1 As String = ""
        For i = 1 To P_Tgt.Rows - 1
            If Val(P_Tgt.get_TextMatrix(i, 1)) = 1 Then
                If Str1 = "" Then
                    Str1 = P_Tgt.get_TextMatrix(i, 2).Trim
                Else
                    Str1 = Str1 & "," & P_Tgt.get_TextMatrix(i, 2).Trim
                End If
            End If
        Next
        Sk_MultiSelStr = Str1

        Str1 = Nothing
        i = 0
    End Function

    ''' <summary>
    ''' Alt+F2 handler for the multi-column multi-select grid. When P_Sql is non-blank, it reloads
    ''' the grid from it on G_Con and restores each column's heading, width and alignments by
    ''' position. It repaints column 0 with P_IMG, sets every flag in column 1 back to 0, and
    ''' returns to the original column on row 1 with a green highlight. All earlier selections are
    ''' lost by the reload. Other keys do nothing.
    ''' </summary>
    Public Function Sk_ResetMultiColMultiSelectionWnd(ByRef Shift As Object, ByRef KeyCode As Object, ByRef P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef P_Sql As Object, ByRef P_IMG As PictureBox) As Object
        On Error Resume Next
        Dim Lc As Integer
        Dim cnt As Integer
        Dim j As Integer
        Dim Rcol As Object
        Dim HTL As ADODB.Recordset
        Dim Colhead() As Object
        Dim Colwidth() As Object
        Dim Colalign() As Object
        Dim Colalignfix() As Object
        If KeyCode = Keys.F2 Then
            HTL = New ADODB.Recordset
            Lc = 0
            Rcol = P_Tgt.Col
            If Shift = 4 Then
                If P_Sql.ToString.Trim <> "" Then
                    j = P_Tgt.Cols - 1
                    ReDim Colhead(j)
                    ReDim Colwidth(j)
                    ReDim Colalign(j)
                    ReDim Colalignfix(j)
                    For cnt = 0 To P_Tgt.Cols - 1
                        Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                        Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                        Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                        Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                    Next
                    P_Tgt.Clear()
                    P_Tgt.Rows = 2
                    P_Tgt.FixedRows = 1
                    ' Two fixed columns keep the picture and flag columns in the fixed area, as
                    ' the launcher set them up.
                    P_Tgt.FixedCols = 2

                  
                    HTL.Open(P_Sql, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)


                    If HTL.EOF = False Then
                        P_Tgt.Recordset = HTL
                        Lc = 5
                    End If

                    For cnt = 0 To P_Tgt.Cols - 1
                        P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                        P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                        P_Tgt.set_ColAlignment(cnt, Colalign(cnt))
                        P_Tgt.set_ColAlignmentFixed(cnt, Colalignfix(cnt))
                    Next
                    ' The repeat fill sets the picture and colour of column 0 and the 0 flag of
                    ' column 1 on every data row, as in Sk_MultiColMultiSelectionWindow.
                    P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
                    P_Tgt.Row = 1
                    P_Tgt.Col = 0
                    P_Tgt.RowSel = P_Tgt.Rows - 1
                    P_Tgt.ColSel = 0
                    P_Tgt.CellPicture = P_IMG.Image
                    P_Tgt.CellPictureAlignment = 4
                    P_Tgt.CellBackColor = P_Tgt.BackColorFixed

                    P_Tgt.Row = 1
                    P_Tgt.Col = 1
                    P_Tgt.RowSel = P_Tgt.Rows - 1
                    P_Tgt.ColSel = 1
                    P_Tgt.Text = 0
                    P_Tgt.Row = 1
                    P_Tgt.Col = 2
                    P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
                    P_Tgt.set_ColWidth(0, 300)
                    P_Tgt.set_ColAlignmentFixed(0, 4)
                    P_Tgt.set_ColAlignment(0, 1)
                    P_Tgt.set_ColWidth(1, 1)

                    P_Tgt.Col = Rcol
                    P_Tgt.Row = 1
                    P_Tgt.CellBackColor = ColorTranslator.FromOle(&HFF00&)
                    P_Tgt.Focus()
                End If
            End If

        End If
        cnt = 0
        j = 0
        Rcol = Nothing
        Lc = 0
        HTL = Nothing
        Colhead = Nothing
        Colwidth = Nothing
        Colalign = Nothing
        Colalignfix = Nothing
    End Function

    ''' <summary>
    ''' Like Sk_MultiSelStr, but reads the value from column P_Col, so a multi-column grid can
    ''' return any column of the flagged rows.
    ''' </summary>
    Public Function Sk_MultiColSelStr(ByRef P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef P_Col As Object) As Object
        On Error Resume Next
        'Call all selected value in no of row
        Dim i As Integer
        'Check Selected Values
        Dim Str1 As String = ""
        For i = 1 To P_Tgt.Rows - 1
            If Val(P_Tgt.get_TextMatrix(i, 1)) = 1 Then
                If Str1 = "" Then
                    Str1 = P_Tgt.get_TextMatrix(i, P_Col).Trim
                Else
                    Str1 = Str1 & "," & P_Tgt.get_TextMatrix(i, P_Col).Trim
                End If
            End If
        Next
        Sk_MultiColSelStr = Str1
        Str1 = Nothing
        i = Nothing
    End Function

    ''' <summary>
    ''' F2 handler for a product multi-select grid queried on G_Con. Plain F2 maps the current
    ''' column to a field expression and asks for criteria prefilled with the cell text. It rebuilds
    ''' the product query around them, rebinds, resets the picture and flag columns and restores the
    ''' formatting. Alt+F2 reloads the full product list into a 14-column grid. ColData 120 on
    ''' column 13 marks that it shows company names; when that mark was already set, plain F2
    ''' returns the criteria plus "::120" or "::0".
    ''' </summary>
    Public Function Sk_ResetSelectionWndUnv_MultiSel(ByRef Shift As Object, ByRef KeyCode As Object, ByRef P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid) As Object
        On Error Resume Next
        Dim PSQL_Comp As String
        Dim CritCompStr As String
        Dim SQLShift As Integer

        Dim SQL As String
        Dim HTLC As ADODB.Recordset
        Dim P_Col As Integer
        Dim P_Row As Integer
        Dim P_SelVal As String
        Dim SQLText As String
        Dim SQL_FLT As String = ""
        Dim Critstr = ""
        Dim CheckBox As Object
        Dim ProdSelMode As Boolean
        Dim Rcnt As Integer
        Dim ProdStr
        Dim ProdCount
        Dim Rcol As Object
        Dim Sqtext As Object
        Dim Lc As Integer
        Dim RecFound As Integer
        Dim HTL3 As New ADODB.Recordset
        Dim j As Integer
        Dim cnt As Integer
        Dim PSQL As String
        Dim PACKSTR As String
        Dim Mycriteria As String
        Dim Colhead() As Object
        Dim Colwidth() As Object
        Dim Colalign() As Object
        Dim Colalignfix() As Object
        If KeyCode = Keys.F2 Then

            Lc = 0
            ' Rcol here is the cell text, used to prefill the criteria form, while P_Col keeps the
            ' column index.
            Rcol = P_Tgt.Text
            P_Col = P_Tgt.Col
            Sqtext = P_Tgt.Tag
            j = P_Tgt.Cols
            Lc = 0

            PSQL_Comp = "Select Count(ProdCompdetail.Compno) From ProdCompdetail INNER JOIN [Comp] On ProdCompdetail.Compno = [Comp].Compno Where ProdCompdetail.Pno = Product.Pno1"
            PSQL = "SELECT product.Pno1, product.pname , product.Pno AS PNO, Format(Sum(Stock.Quantity),'########0;{########0}') AS [CURR QTY], " & _
            "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
            "party.pname AS COMPANY, product.groupname AS [GROUP] FROM (product LEFT JOIN party ON product.company = party.pcode) " & _
                "LEFT JOIN stock ON product.Pno1 = stock.pno1 " & _
                "Where Val(Product.Pno1) Not In (" & PSQL_Comp & ") " & _
            "GROUP BY product.Pno1, product.pname, product.Pno, Product.pack1 ,Product.Pack2, " & _
            "party.pname, product.groupname order by product.pname"
            PACKSTR = "LTrim(RTrim(Str(a.Pack1))) +' X ' + LTrim(RTrim(Str(a.Pack2))) AS PACKING"


            If Shift = 0 Then

                If Sqtext.ToString.Trim <> "" Then
                    ' Lc records whether column 13 already carried the 120 mark before this
                    ' reload.
                    If P_Tgt.get_ColData(13) = Val("120") Then
                        Lc = 5
                    End If
                    ' A column marked 120 filters on company names. Otherwise the grid column
                    ' picks the field: 2 Pno1, 3 pname, 4 Pno, 6 the packing text, 7 the party
                    ' name, 8 the group name.
                    If P_Tgt.get_ColData(P_Col) = Val("120") Then
                        SQL_FLT = "[Comp].[Compname]"
                    Else
                        If P_Tgt.Col = 2 Then
                            SQL_FLT = "product.Pno1"
                        End If
                        If P_Tgt.Col = 3 Then
                            SQL_FLT = "product.pname"
                        End If
                        If P_Tgt.Col = 4 Then
                            SQL_FLT = "product.Pno"
                        End If
                        If P_Tgt.Col = 6 Then
                            SQL_FLT = "Ltrim(Rtrim(Str(product.pack1))) + ' X ' + Ltrim(Rtrim(Str(product.Pack2)))"
                        End If
                        If P_Tgt.Col = 7 Then
                            SQL_FLT = "party.Pname"
                        End If
                        If P_Tgt.Col = 8 Then
                            SQL_FLT = "product.[groupname]"
                        End If
                    End If
                    ' Two arguments select the prefilled overload, so the criteria use SQL_FLT as
                    ' the field: text "AB" on column 3 gives product.pname Like 'AB' Or
                    ' product.pname Like 'AB%'.
                    Mycriteria = Sk_GetSelectionCreteria(SQL_FLT, Rcol)

                    If Mycriteria.Trim <> "" Then
                        ' The arrays are sized Cols and hold each column's formatting across
                        ' Clear.
                        ReDim Colhead(j)
                        ReDim Colwidth(j)
                        ReDim Colalign(j)
                        ReDim Colalignfix(j)
                        For cnt = 0 To P_Tgt.Cols - 1
                            Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                            Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                            Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                            Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                        Next
                        P_Tgt.Clear()
                        P_Tgt.Rows = 2
                        P_Tgt.FixedRows = 1
                        P_Tgt.FixedCols = 2


                        ' Company filter: the criteria go into a correlated subquery that counts a
                        ' product's ProdCompdetail rows with a matching company, and products with
                        ' a count above 0 are listed.
                        If P_Tgt.get_ColData(P_Col) = Val("120") Then
                            PSQL_Comp = "Select Count(ProdCompdetail.Compno)  From ProdCompdetail INNER JOIN [Comp] On ProdCompdetail.Compno = [Comp].Compno  Where ProdCompdetail.Pno = a.Pno1" & " And (" & Mycriteria & ")"

                            CritCompStr = ""
                            PSQL = "SELECT a.Pno1,a.pname,a.Pno," & PACKSTR & ",b.pname" & _
                               " as companyname,a.groupname, u.unitname,a.purchasetax as Ptax,a.saletax as Stax,a.noofcase " & _
                            " FROM ((product as a left join party as b on a.company =b.pcode)  " & _
                            " left join unit as u on a.unit=u.unitno) " & _
                            " Where (" & PSQL_Comp & ") > 0  order by a.pname"
                        Else
                            PSQL_Comp = "Select Count(ProdCompdetail.Compno)  From ProdCompdetail INNER JOIN [Comp] On ProdCompdetail.Compno = [Comp].Compno  Where ProdCompdetail.Pno = Product.Pno1"
                            If InStr(Mycriteria, "a.noofcase", CompareMethod.Text) > 0 Then
                                CritCompStr = Replace(Mycriteria, "a.noofcase", "ltrim(rtrim(str(iif(a.noofcase=null,0,a.noofcase))))", , , CompareMethod.Text)
                            Else
                                CritCompStr = Mycriteria
                            End If
                            ' Any other column: the criteria become the WHERE clause of the
                            ' grouped product and stock query, which sums stock quantity per
                            ' product.
                            PSQL = "SELECT product.Pno1, product.pname , product.Pno AS PNO, Format(Sum(Stock.Quantity),'########0;{########0}') AS [CURR QTY], " & _
                            "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
                            "party.pname AS COMPANY, product.groupname AS [GROUP] FROM (product LEFT JOIN party ON product.company = party.pcode) " & _
                                "LEFT JOIN stock ON product.Pno1 = stock.pno1 " & _
                                "Where " & Mycriteria & " " & _
                            "GROUP BY product.Pno1, product.pname, product.Pno, Product.pack1 ,Product.Pack2, " & _
                            "party.pname, product.groupname order by product.pname "
                        End If

                        HTL3.Open(PSQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                        If P_Tgt.get_ColData(P_Col) = Val("120") Then
                            HTL3.Filter = CritCompStr
                        End If
                        If HTL3.EOF = False Then
                            P_Tgt.Recordset = HTL3
                            RecFound = 5
                        End If

                        If Not HTL3 Is Nothing Then HTL3.Close()
                        P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillRepeat
                        P_Tgt.Row = 1
                        P_Tgt.Col = 0
                        P_Tgt.RowSel = P_Tgt.Rows - 1
                        P_Tgt.ColSel = 0
                        ' The grid's form is late-bound so that its Image1, the picture
                        ' SK_MultiSelection uses for flag 0, can fill column 0.
                        CheckBox = P_Tgt.FindForm()
                        P_Tgt.CellPicture = CheckBox.Image1.Image
                        P_Tgt.CellPictureAlignment = 4
                        P_Tgt.CellBackColor = P_Tgt.BackColorFixed

                        P_Tgt.Row = 1
                        P_Tgt.Col = 1
                        P_Tgt.RowSel = P_Tgt.Rows - 1
                        P_Tgt.ColSel = 1
                        P_Tgt.Text = 0

                        P_Tgt.Row = 1
                        P_Tgt.Col = 2
                        P_Tgt.FillStyle = MSHierarchicalFlexGridLib.FillStyleSettings.flexFillSingle
                        P_Tgt.set_ColWidth(0, 300)
                        P_Tgt.set_ColAlignmentFixed(0, 4)
                        P_Tgt.set_ColAlignment(0, 1)
                        P_Tgt.set_ColWidth(1, 1)


                        For cnt = 0 To P_Tgt.Cols - 1
                            P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                            P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                            P_Tgt.set_ColAlignment(cnt, Colalign(cnt))
                            P_Tgt.set_ColAlignmentFixed(cnt, Colalignfix(cnt))
                        Next
                        ' Without an earlier 120 mark, the plain criteria are returned and the Tag
                        ' is replaced by the query just run.
                        If Lc = 0 Then

                            Sk_ResetSelectionWndUnv_MultiSel = Mycriteria
                            P_Tgt.Tag = PSQL
                        Else
                            ' For the company column, each row's company names are queried by the
                            ' product number in column 0, joined with ", " and written into column
                            ' 13, which is widened to 5000 twips. A null name met while the list
                            ' is still empty is skipped.
                            If P_Tgt.get_ColData(P_Col) = Val("120") Then
                                HTLC = New ADODB.Recordset
                                P_Tgt.set_ColWidth(13, 5000)
                                P_Tgt.set_ColAlignment(13, 1)
                                P_Tgt.set_ColAlignmentFixed(13, 1)
                                For cnt = 1 To P_Tgt.Rows - 1
                                    SQLShift = CInt(P_Tgt.get_TextMatrix(cnt, 0))
                                    Critstr = ""
                                    SQL = "Select [Comp].[Compname] As [Compname]" & _
                                    " From prodcompdetail INNER JOIN [Comp]" & _
                                    " On Prodcompdetail.[Compno] = [Comp].[Compno]" & _
                                    " Where Val(Prodcompdetail.Pno) = '" & SQLShift & "'" & _
                                    " Order By [Comp].[Compname]"
                                    HTLC.Open(SQL, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                                    Do While HTLC.EOF = False
                                        If Critstr = "" Then
                                            If IsDBNull(HTLC.Fields("Compname").Value) = False Then
                                                Critstr = HTLC.Fields("Compname").Value
                                            Else
                                                Critstr = ""
                                            End If
                                        Else
                                            If IsDBNull(Critstr & ", " & HTLC.Fields("Compname").Value) = False Then
                                                Critstr = Critstr & ", " & HTLC.Fields("Compname").Value
                                            Else
                                                Critstr = ""
                                            End If
                                        End If
                                        HTLC.MoveNext()
                                    Loop
                                    If Not HTLC Is Nothing Then HTLC.Close()
                                    P_Tgt.set_TextMatrix(cnt, 13, Critstr)

                                Next
                                ' The suffix after "::" tells the caller whether column 13 now
                                ' holds company names (120) or not (0); in both cases column 13
                                ' keeps ColData 120.
                                Sk_ResetSelectionWndUnv_MultiSel = Mycriteria & "::" & "120"
                                P_Tgt.set_ColData(13, 120)
                            Else
                                Sk_ResetSelectionWndUnv_MultiSel = Mycriteria & "::" & "0"
                                P_Tgt.set_ColData(13, 120)
                            End If

                        End If
                        ' ColData is reset only for columns 2 to 12, so column 13 keeps its 120
                        ' mark.
                        For cnt = 2 To P_Tgt.Cols - 1
                            If cnt < 13 Then
                                P_Tgt.set_ColData(cnt, 0)
                            End If
                        Next 'None of the column should be locked

                        P_Tgt.Col = P_Col
                        P_Tgt.Row = 1
                        P_Tgt.CellBackColor = ColorTranslator.FromOle(&HFF00&)
                        P_Tgt.Focus()
                    End If
                End If
            ElseIf Shift = 4 Then
                If ProdSelMode = True Then

                    SQL = "Select * From ProdSelection"
                    HTL3.Open(SQL, G_Con, ADODB.CursorTypeEnum.adOpenStatic)
                    Rcnt = HTL3.RecordCount

                    If Rcnt > 0 Then

                        If HTL3.Fields("ProductStr").Value.ToString <> "" Then
                            If IsDBNull(HTL3.Fields("ProductStr").Value) = False Then
                                ProdStr = HTL3.Fields("ProductStr").Value
                            Else
                                ProdStr = ""
                            End If
                            If IsDBNull(HTL3.Fields("ProdCount").Value) = False Then
                                ProdCount = HTL3.Fields("ProdCount").Value
                            Else
                                ProdCount = 0
                            End If

                        End If
                    End If
                    If Not HTL3 Is Nothing Then HTL3.Close()
                End If


                ' The grid stays hidden while it is rebuilt and is shown again at the end.
                P_Tgt.Visible = False
                P_Row = P_Tgt.Row
                P_SelVal = P_Tgt.get_TextMatrix(P_Row, 1)
                If P_Tgt.get_ColData(13) = Val("120") Then
                    Lc = 5
                End If
                ReDim Colhead(j)
                ReDim Colwidth(j)
                ReDim Colalign(j)
                ReDim Colalignfix(j)
                For cnt = 0 To P_Tgt.Cols - 1
                    Colhead(cnt) = P_Tgt.get_TextMatrix(0, cnt)
                    Colwidth(cnt) = P_Tgt.get_ColWidth(cnt)
                    Colalign(cnt) = P_Tgt.get_ColAlignment(cnt)
                    Colalignfix(cnt) = P_Tgt.get_ColAlignmentFixed(cnt)
                Next
                P_Tgt.Clear()
                P_Tgt.Rows = ProdCount
                ' 14 columns and no fixed rows are set before the full product query is bound.
                P_Tgt.Cols = 14
                P_Tgt.FixedRows = 0
                P_Tgt.FixedCols = 0
                P_Tgt.Row = 0

                P_Tgt.Col = 0
                P_Tgt.RowSel = P_Tgt.Rows - 1
                P_Tgt.ColSel = P_Tgt.Cols - 1

                SQLText = "SELECT product.Pno1, product.pname , product.Pno AS PNO, Format(Sum(Stock.Quantity),'########0;{########0}') AS [CURR QTY], " & _
                "Ltrim(Rtrim(Str(Product.pack1))) + ' X ' + Ltrim(Rtrim(Str(Product.Pack2))) AS PACKING, " & _
                "party.pname AS COMPANY, product.groupname AS [GROUP] FROM (product LEFT JOIN party ON product.company = party.pcode) " & _
                    "LEFT JOIN stock ON product.Pno1 = stock.pno1 " & _
                "GROUP BY product.Pno1, product.pname, product.Pno, Product.pack1 ,Product.Pack2, " & _
                "party.pname, product.groupname order by product.pname "

                HTL3.Open(SQLText, G_Con, ADODB.CursorTypeEnum.adOpenDynamic)

                P_Tgt.Recordset = HTL3
                ' One row is added at the end, moved to position 0 with RowPosition and made the
                ' single fixed row. The saved headings are then written into it from column 2
                ' onward.
                P_Tgt.Rows = P_Tgt.Rows + 1
                P_Tgt.set_RowPosition(P_Tgt.Rows - 1, 0)
                P_Tgt.FixedRows = 1

                P_Tgt.Row = 1
                P_Tgt.Col = 0
                For cnt = 2 To P_Tgt.Cols - 1

                    P_Tgt.set_TextMatrix(0, cnt, Colhead(cnt))
                    P_Tgt.set_ColWidth(cnt, Colwidth(cnt))
                    P_Tgt.set_ColAlignment(cnt, Colalign(cnt))
                    P_Tgt.set_ColAlignmentFixed(cnt, Colalignfix(cnt))

                Next
                Sk_ResetSelectionWndUnv_MultiSel = ""
                P_Tgt.Row = 1
                P_Tgt.Col = 0
                ' &H80000005 is the OLE encoding of the system window colour, so row 1, column 0
                ' returns to the plain background.
                P_Tgt.CellBackColor = ColorTranslator.FromOle(&H80000005)
                For cnt = 0 To P_Tgt.Cols - 1
                    If cnt < 13 Then
                        P_Tgt.set_ColData(cnt, 0)
                    End If
                Next 'None of the column should be locked

                ' The Tag is set to the unfiltered query; the plain F2 path only checks that the
                ' Tag is non-blank before building its own query.
                P_Tgt.Tag = SQLText
                P_Tgt.Col = P_Col
                P_Tgt.Row = 1
                P_Tgt.CellBackColor = ColorTranslator.FromOle(&HFF00&)
                P_Tgt.Visible = True
                P_Tgt.Focus()
            End If

        End If
        P_SelVal = Nothing
        P_Row = 0
        Rcnt = 0
        Critstr = Nothing
        SQLShift = 0
        RecFound = 0
        CritCompStr = Nothing
        ProdStr = Nothing
        SQL = Nothing
        cnt = 0
        Mycriteria = Nothing
        SQL_FLT = Nothing
        ProdSelMode = False
        PSQL_Comp = Nothing
        j = 0
        PSQL = Nothing
        SQLText = Nothing
        P_Col = 0
        Rcol = Nothing
        ProdCount = Nothing
        Lc = 0
        HTL3 = Nothing
        Colhead = Nothing
        Colwidth = Nothing
        Colalign = Nothing
        Colalignfix = Nothing
        PACKSTR = Nothing
        HTLC = Nothing
    End Function
End Module
