' Handles the keyboard and mouse events of the SK_FrmRqTable entry form. Lookup boxes for
' requisition type (Text21), product (Text4), godown (Text28) and production start number (Text6)
' open picker windows on Enter or double-click, and typed names are checked against database
' tables and resolved into companion boxes. Most boxes follow one pattern: GotFocus selects the
' text and turns it lime, LostFocus restores the colour, KeyDown passes the key to Keyb, and
' KeyPress filters or uppercases the key before KeyF. Several handlers open their own ADODB
' connection from PmsConMfg and close it on exit, while the product and godown lookups query the
' shared G_Con. Choosing a requisition type refreshes the type detail and writes a new series
' number into Text1, which Text1_Validating then checks and saves. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class SK_FrmRqTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls are declared WithEvents so the Handles clauses below can attach to them. Lookup
    ''' boxes work in pairs: the typed name goes in one box and the lookup calls are handed a
    ''' companion box, such as Text21 with Text12, Text4 with Text11 and Text28 with Text29.
    ''' </summary>
    Public WithEvents Text29 As System.Windows.Forms.TextBox
    Public WithEvents Text24 As System.Windows.Forms.TextBox
    Public WithEvents Text23 As System.Windows.Forms.TextBox
    Public WithEvents Text22 As System.Windows.Forms.TextBox
    Public WithEvents Text21 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Text20 As System.Windows.Forms.TextBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Text15 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text28 As System.Windows.Forms.TextBox
    Public WithEvents Text17 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button

#Region "Coding For Group No Module"
    ''' <summary>
    ''' Passes Text11, the companion box of the product lookup, and the batch typed in Text20 to
    ''' Sk_RqValidBatchno. A run-time error jumps straight to ErrFil, so the handler ends quietly.
    ''' </summary>
    Private Sub Text20_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text20.Validated
        On Error GoTo ErrFil
        Dim Cancel As Boolean
        If Sk_ModRqTable.Sk_RqValidBatchno(Text11.Text, Text20.Text) = False Then
            Cancel = True
        End If
ErrFil:
    End Sub
#End Region
#Region "Coding For RqTableType No Module"
    ''' <summary>
    ''' Keeps Command6 in the tab order only while the type box is blank. Whitespace-only text such
    ''' as two spaces trims to empty and counts as blank.
    ''' </summary>
    Private Sub Text21_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.TextChanged
        If Text21.Text.Trim = "" Then
            Command6.TabStop = True
        Else
            Command6.TabStop = False
        End If
    End Sub

    ''' <summary>
    ''' Double-click path for the requisition type. It opens its own connection, shows the picker
    ''' over the non-null Rqtabletype names, resolves the picked Sname into Text12 through the Sno
    ''' column, and then refreshes the type detail and the series number.
    ''' </summary>
    Private Sub Text21_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.DoubleClick
        On Error GoTo errFil
        Dim StrSql As String
        Dim SkCon As New ADODB.Connection
        Dim Cancel As Boolean
        SkCon.Open(PmsConMfg)
        ' A new selection window instance is assigned to the shared Sk_FrmSelection before the
        ' picker call, so each lookup starts from a fresh form.
        Sk_FrmSelection = New Sk_FrmSelectionJK

        StrSql = "Select Sname As B From Rqtabletype Where Sname is not null Order By SName"
        Sk_ModSelection.Sk_Selectionwindow(Text21, StrSql, "REQUISITION TYPE LIST", SkCon, Text6, Nothing, Nothing)
        ' The boolean from SK_Strvalidate is only stored here. The detail and series-number steps
        ' below run whatever it returns.
        Cancel = SK_ModGlobal.SK_Strvalidate(Text21, Text12, "Sno", "Sname", "Rqtabletype", SkCon, "")
        Sk_ModRqTable.Sk_GetRqTableTypedetail(Me)

        ' The series number is built only after Sk_GetRqTableTypedetail has been given the form,
        ' so it reads Text14, MaskEdBox1 and Text13 as they stand afterwards. CLng raises an error
        ' when Text13 is blank or not numeric (for example "abc"); that error jumps to errFil and
        ' leaves Text1 unchanged.
        Cancel = SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", SkCon)
        Text1.Text = SK_ModGlobal.SK_NewMultiSeriesNo(Text14.Text, "Sno", "Rqtable", SkCon, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))

' This label is reached after both success and error. The State check closes the connection only
' when Open had succeeded.
errFil:
        If SkCon.State = ADODB.ObjectStateEnum.adStateOpen Then SkCon.Close()
    End Sub

    ''' <summary>
    ''' Selecting the text means the first keystroke replaces the old value. The lime background
    ''' marks the active box until LostFocus resets it.
    ''' </summary>
    Private Sub Text21_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.GotFocus
        On Error GoTo errfil
        Text21.SelectAll()
        Text21.BackColor = System.Drawing.Color.Lime
errfil:
    End Sub

    ''' <summary>
    ''' Keyb sees every key first. Escape leaves the box only when it is blank or its name
    ''' validates, and focus then moves to Text4. If Check4 is ticked, the type detail and series
    ''' number are refreshed first and Check4 is cleared, so the refresh happens once per tick. A
    ''' non-empty name that fails validation keeps focus here.
    ''' </summary>
    Private Sub Text21_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text21.KeyDown
        On Error GoTo errfil
        Dim SkCon As New ADODB.Connection
        Dim Cancel As Boolean
        SkCon.Open(PmsConMfg)
        SK_ModGlobal.Keyb(eventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Text21.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text21, Text12, "Sno", "Sname", "Rqtabletype", SkCon, "") = True Then
                If Check4.CheckState = 1 Then
                    Sk_ModRqTable.Sk_GetRqTableTypedetail(Me)
                    Cancel = SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", SkCon)
                    Text1.Text = SK_ModGlobal.SK_NewMultiSeriesNo(Text14.Text, "Sno", "Rqtable", SkCon, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))
                    Check4.CheckState = 0
                End If
                Text4.Focus()
            End If
        End If
errfil:
        If SkCon.State = ADODB.ObjectStateEnum.adStateOpen Then SkCon.Close()
    End Sub

    Private Sub Text21_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text21.KeyPress
        Dim StrSql As String
        Dim SkCon As New ADODB.Connection
        On Error GoTo errfil
        SkCon.Open(PmsConMfg)
        ' RejectValidate receives the key and Check4 before anything else, so the uppercase and
        ' Enter checks below see the key as it leaves that call.
        SK_ModGlobal.RejectValidate(eventArgs, Check4)
        ' ASCII 97 to 122 are the letters a to z. For example, "g" (103) becomes "G".
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = UCase(eventArgs.KeyChar.ToString())
        Sk_FrmSelection = New Sk_FrmSelectionJK
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Return Then
            ' VB's Or evaluates both sides, so SK_Strvalidate is queried even when the box is
            ' blank. Enter opens the list for a blank or unknown name; a valid name sends the key
            ' to KeyF instead.
            If Text21.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text21, Text12, "Sno", "Sname", "Rqtabletype", SkCon, "") = False Then
                StrSql = "Select Sname As B From Rqtabletype Where Sname is not null Order By SName"
                Sk_ModSelection.Sk_Selectionwindow(Text21, StrSql, "REQUISITION TYPE LIST", SkCon, Text6, Nothing, Nothing)
                Dim Cancel As Boolean = SK_ModGlobal.SK_Strvalidate(Text21, Text12, "Sno", "Sname", "Rqtabletype", SkCon, "")
                Sk_ModRqTable.Sk_GetRqTableTypedetail(Me)

                Cancel = SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", SkCon)
                Text1.Text = SK_ModGlobal.SK_NewMultiSeriesNo(Text14.Text, "Sno", "Rqtable", SkCon, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))
            Else
                SK_ModGlobal.KeyF(eventArgs)
            End If
        End If
errfil:
        ' Close runs on both the normal path and the error path.
        SkCon.Close()
    End Sub

    Private Sub Text21_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.LostFocus
        ' &HC0FFFF is an OLE colour in blue-green-red byte order. It gives red 255, green 255 and
        ' blue 192, a pale yellow.
        Text21.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    ''' <summary>
    ''' Runs after focus has moved on. It repeats the Escape path's check: when the name validates
    ''' and Check4 is ticked, it refreshes the detail and series number and then clears Check4.
    ''' </summary>
    Private Sub Text21_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.Validated
        On Error GoTo errFil
        Dim SkCon As New ADODB.Connection
        Dim Cancel As Boolean
        SkCon.Open(PmsConMfg)
        If SK_ModGlobal.SK_Strvalidate(Text21, Text12, "Sno", "Sname", "Rqtabletype", SkCon, "") = False Then
            Cancel = True
        Else
            If Check4.CheckState = 1 Then
                Sk_ModRqTable.Sk_GetRqTableTypedetail(Me)

                Cancel = SK_ModGlobal.SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", SkCon)
                Text1.Text = SK_ModGlobal.SK_NewMultiSeriesNo(Text14.Text, "Sno", "Rqtable", SkCon, MaskEdBox1.Text, "Sdate", CLng(Text13.Text))

                Check4.CheckState = 0
            End If
        End If
errFil:
        If SkCon.State = ADODB.ObjectStateEnum.adStateOpen Then SkCon.Close()
    End Sub
#End Region
#Region " Text28 : GodownPick "
    Private Sub Text28_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text28.TextChanged

    End Sub

    ''' <summary>
    ''' Uses the shared G_Con, so nothing is opened or closed here. The picked GodownName is
    ''' resolved into Text29 through the GodownNo column.
    ''' </summary>
    Private Sub Text28_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text28.DoubleClick
        On Error GoTo errfil
        Dim strsql As String
        Dim Cancel As Boolean
        strsql = "Select GodownName As B From Godown " & "Order By GodownName"
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Sk_ModSelection.Sk_Selectionwindow(Text28, strsql, "GODOWN LIST", G_Con, Command5, Nothing, Nothing)
        Cancel = SK_ModGlobal.SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", G_Con, "")
errfil:
    End Sub

    ''' <summary>
    ''' Unlike the type and product boxes, Enter opens the godown list only when the box is blank.
    ''' Any typed name goes to KeyF and is checked later by Validating.
    ''' </summary>
    Private Sub Text28_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text28.KeyPress
        On Error GoTo errfil
        Dim strsql As String
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = UCase(eventArgs.KeyChar.ToString())
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Return Then
            If Text28.Text.Trim = "" Then
                strsql = "Select GodownName As B From Godown " & "Order By GodownName"
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Sk_ModSelection.Sk_Selectionwindow(Text28, strsql, "GODOWN LIST", G_Con, Command5, Nothing, Nothing)
                Dim Cancel As Boolean = SK_ModGlobal.SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", G_Con, "")
            Else
                SK_ModGlobal.KeyF(eventArgs)
            End If
        End If
errfil:
    End Sub

    Private Sub Text28_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text28.LostFocus
        On Error GoTo errfil
        Text28.BackColor = System.Drawing.Color.White
errfil:
    End Sub

    ''' <summary>
    ''' Setting eventArgs.Cancel keeps focus in the godown box until SK_Strvalidate returns True. If
    ''' the lookup raises an error, the jump to errfil skips the cancel and focus may leave.
    ''' </summary>
    Private Sub Text28_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text28.Validating
        On Error GoTo errfil
        Dim Cancel As Boolean
        Cancel = SK_ModGlobal.SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", G_Con, "")
        If Cancel = False Then eventArgs.Cancel = True
errfil:
    End Sub
#End Region
#Region " Text4 : Product "
    ''' <summary>
    ''' Emptying the product clears the boxes that depend on it. Each assignment raises that box's
    ''' own TextChanged; for example, blanking Text9 reruns Sk_RqGetGrossWT(Me).
    ''' </summary>
    Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged
        On Error GoTo errfil
        If Text4.Text = "" Then
            Text20.Text = ""
            Text11.Text = ""
            Text7.Text = "" : Text9.Text = ""
            Text15.Text = ""
            Text28.Text = ""
        End If
        If Not Text4.Text = "" Then
        End If
errfil:
    End Sub

    ''' <summary>
    ''' Product picker fed by RequisitionProductListSql. OpenProductMasterFromSelection is handed to
    ''' the selection window as a delegate. Afterwards the name in Text4 is resolved against Pname
    ''' in Product into Text11 through the Pno1 column.
    ''' </summary>
    Private Sub Text4_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.DoubleClick
        On Error GoTo errfil
        Dim Strsql As String, Cancel As Boolean
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Strsql = RequisitionProductListSql()
        Sk_ModSelection.Sk_Selectionwindow(Text4, Strsql, "PRODUCT LIST", G_Con, Text20 _
                                            , Nothing, AddressOf OpenProductMasterFromSelection)
        Cancel = SK_ModGlobal.SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", G_Con, "")
errfil:
    End Sub

    Private Sub Text4_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.GotFocus
        On Error GoTo errfil
        Text4.SelectAll()
        Text4.BackColor = System.Drawing.Color.Lime
errfil:
    End Sub

    ''' <summary>
    ''' F9 is tested before Keyb sees the key: when dg has rows, focus moves to dg. Escape moves to
    ''' Text17 only when the product box is blank or its name validates through G_Con.
    ''' </summary>
    Private Sub Text4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        On Error GoTo errfil
        Dim SkCon As New ADODB.Connection
        Dim Cancel As Boolean
        SkCon.Open(PmsConMfg)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F9 Then
            If dg.Rows.Count > 0 Then dg.Focus()
        End If
        SK_ModGlobal.Keyb(eventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Text4.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", G_Con, "") = True Then
                Text17.Focus()
            End If
        End If
errfil:
        SkCon.Close()
    End Sub

    ''' <summary>
    ''' Same Enter rule as the type box: a blank or unknown product opens the list, and a valid one
    ''' passes the key to KeyF.
    ''' </summary>
    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        Dim StrSql As String
        On Error GoTo errfil
        Sk_FrmSelection = New Sk_FrmSelectionJK
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = UCase(eventArgs.KeyChar.ToString())
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Return Then
            If Text4.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", G_Con, "") = False Then
                StrSql = RequisitionProductListSql()
                Sk_ModSelection.Sk_Selectionwindow(Text4, StrSql, "PRODUCT LIST", G_Con, Text20 _
                                                    , Nothing, AddressOf OpenProductMasterFromSelection)
                Dim Cancel As Boolean = SK_ModGlobal.SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", G_Con, "")
            Else
                SK_ModGlobal.KeyF(eventArgs)
            End If
        End If
errfil:
    End Sub

    Private Sub Text4_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.LostFocus
        Text4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    ''' <summary>
    ''' Blocks leaving the box while the product name does not resolve. There is no error handler
    ''' here, so an exception from the lookup is raised to the event's caller.
    ''' </summary>
    Private Sub Text4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text4.Validating
        Dim Cancel As Boolean = SK_ModGlobal.SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", G_Con, "")
        If Cancel = False Then eventArgs.Cancel = True
    End Sub

#End Region
#Region "Coding For GrossWt No Module"
    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        ' Any change recalculates through Sk_RqGetGrossWT(Me), including the reformat made in
        ' LostFocus. Text9 triggers the same call, so both boxes feed one calculation.
        Sk_ModRqTable.Sk_RqGetGrossWT(Me)
    End Sub

    Private Sub Text5_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.GotFocus
        Text5.SelectAll()
        Text5.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        SK_ModGlobal.Keyb(eventArgs)
    End Sub

    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        On Error GoTo errfil
        SK_ModGlobal.KeyValidate(eventArgs)
        ' KeyValidate filters the key first. Enter then jumps directly to Text8 rather than going
        ' through KeyF.
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Return Then
            Text8.Focus()
        End If
errfil:
    End Sub

    Private Sub Text5_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.LostFocus
        On Error GoTo ErrFil
        ' Val reads the leading number and ignores the rest, so "12.5kg" gives 12.5 and "abc"
        ' gives 0. The format shows two to four decimals: 12.5 becomes 12.50 and 1.23456 becomes
        ' 1.2346.
        Text5.Text = Format(Val(Text5.Text), "########0.00##")
        Text5.BackColor = System.Drawing.Color.White
ErrFil:
    End Sub
#End Region
#Region "Coding For ProdStart No Module"
    Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged
        On Error GoTo errfil
        ' In a single-line If, both colon-separated assignments belong to the Then, so Text23 and
        ' Text24 are cleared only when Text6 is empty. Sk_GetProdStartno(Me) runs on every change.
        If Text6.Text = "" Then Text23.Text = "" : Text24.Text = ""
        Sk_ModRqTable.Sk_GetProdStartno(Me)
errfil:
    End Sub

    Private Sub Text6_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.DoubleClick
        Dim StrSql As String
        Dim Caption As String, ColumnsSize As String, ColumnsSearchFlag As String
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        StrSql = Sk_ModRqTable.SK_ProdStartRSource(1)
        ' The caption, width and search-flag strings are parallel comma lists of twelve entries,
        ' matched by position. For example, the third caption PRODUCT NAME gets width 3000 and
        ' flag 1.
        Caption = "PROD START NO,S DATE,PRODUCT NAME,GROUP NAME,BATCH NO,BATCH SIZE,MFG DATE,EXP DATE" _
            & ",BMR NO,COMMENCE DATE,COMPLETE DATE,PROTOCOL NAME"
        ColumnsSize = "2000,1200,3000,2000,2000,1500,1200,1200,2000,1850,1850,2000"
        ColumnsSearchFlag = "1,1,1,1,1,1,1,1,1,1,1,1"
        Sk_ModSelection.Sk_MultiColSelectionWindow(Text6, StrSql, SkCon, Text4, Caption,
                                      ColumnsSize, ColumnsSearchFlag, 1, 0, Nothing,
                                      "LIST OF PRODUCTS IN MFG PROCESS", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
        SkCon.Close()
    End Sub

    Private Sub Text6_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.GotFocus
        Text6.SelectAll()
        Text6.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text6_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text6.KeyDown
        SK_ModGlobal.Keyb(eventArgs)
    End Sub

    Private Sub Text6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text6.KeyPress
        Dim StrSql As String, ColumnsSize As String, ColumnsSearchFlag As String
        Dim Caption As String
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = UCase(eventArgs.KeyChar.ToString())
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Return Then
            ' Enter opens the picker when the box is blank or SK_RqProdstartvalidate rejects it.
            ' Keys other than Enter go to KeyF.
            If Text6.Text.Trim = "" Or Sk_ModRqTable.SK_RqProdstartvalidate(Text6, SkCon) = False Then
                StrSql = Sk_ModRqTable.SK_ProdStartRSource(1)
                StrSql = Sk_ModRqTable.SK_ProdStartRSource(1)
                Caption = "PROD START NO,S DATE,PRODUCT NAME,GROUP NAME,BATCH NO,BATCH SIZE,MFG DATE,EXP DATE" & _
                    ",BMR NO,COMMENCE DATE,COMPLETE DATE,PROTOCOL NAME"
                ColumnsSize = "2000,1200,3000,2000,2000,1500,1200,1200,2000,1850,1850,2000"
                ColumnsSearchFlag = "1,1,1,1,1,1,1,1,1,1,1,1"
                Sk_ModSelection.Sk_MultiColSelectionWindow(Text6, StrSql, SkCon, Text4, Caption,
                                            ColumnsSize, ColumnsSearchFlag, 1, 0, Nothing,
                                            "LIST OF PRODUCTS IN MFG PROCESS", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
            End If
        Else
            SK_ModGlobal.KeyF(eventArgs)
        End If
        ' Enter always ends with focus on Text4, whether or not the picker was shown.
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Return Then Text4.Focus()
        SkCon.Close()
    End Sub
#End Region
    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
    End Sub

    ''' <summary>
    ''' Checks the production start number in Text6, not Text3's own text, and blocks leaving Text3
    ''' while that check fails.
    ''' </summary>
    Private Sub Text3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text3.Validating
        Dim SkCon As New ADODB.Connection
        Dim Cancel As Boolean
        SkCon.Open(PmsConMfg)
        Cancel = Sk_ModRqTable.SK_RqProdstartvalidate(Text6, SkCon)
        If Cancel = False Then eventArgs.Cancel = True
        SkCon.Close()
    End Sub

    Private Sub Text10_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Text10.Invalidated

    End Sub

    Private Sub Text10_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text10.KeyDown
        SK_ModGlobal.Keyb(eventArgs)
    End Sub

    Private Sub Text10_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text10.KeyPress
        ' KeyValidate filters first, so KeyF sees only the keys it lets through.
        SK_ModGlobal.KeyValidate(eventArgs)
        SK_ModGlobal.KeyF(eventArgs)
    End Sub
#Region "Text6 Date No Ends Here"
    Private Sub Text6_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.LostFocus
        Text6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
#End Region
    Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged

    End Sub

    Private Sub Text7_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.GotFocus
        Text7.SelectAll()
        Text7.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text7_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text7.KeyDown
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    ''' <summary>
    ''' Key filter that returns the 1-based position of the key in the allowed set: digits, ".",
    ''' "*", backspace (Chr 8), Enter (Chr 13) and "q". CompareMethod.Text also lets "Q" through.
    ''' For example, "5" returns 6 and Enter returns 14. A key not in the set, such as "a", returns
    ''' 0, and its KeyChar is overwritten.
    ''' </summary>
    Public Function RqRetrnKeyValidateOtherAdj(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer
        On Error GoTo LBLRQKEYVALIDATESRNO
        RqRetrnKeyValidateOtherAdj = InStr("0123456789.*" & Chr(8) & Chr(13) & "q", Intkeyvalue.KeyChar, CompareMethod.Text)
        If RqRetrnKeyValidateOtherAdj = 0 Then Intkeyvalue.KeyChar = ""
LBLRQKEYVALIDATESRNO:
    End Function
    Private Sub Text7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text7.KeyPress
        ' Only the filter's change to eventArgs.KeyChar matters here. Its return value is dropped
        ' before KeyF runs.
        RqRetrnKeyValidateOtherAdj(eventArgs)
        SK_ModGlobal.KeyF(eventArgs)
    End Sub

    Private Sub Text7_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.LostFocus
        Text7.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged

    End Sub

    Private Sub Text8_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.GotFocus
        Text8.SelectAll()
        Text8.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text8_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text8.KeyDown
        SK_ModGlobal.Keyb(eventArgs)
    End Sub

    Private Sub Text8_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text8.KeyPress
        ' Uppercases a to z and has no digit filter, so Text8 takes free text in capitals.
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = UCase(eventArgs.KeyChar.ToString())
        SK_ModGlobal.KeyF(eventArgs)
    End Sub

    Private Sub Text8_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.LostFocus
        Text8.BackColor = System.Drawing.Color.White
    End Sub
#Region "Coding For WipWt No Module"
    Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged
        ' Second input to the same Sk_RqGetGrossWT recalculation that Text5 drives.
        Sk_ModRqTable.Sk_RqGetGrossWT(Me)
    End Sub

    Private Sub Text9_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.GotFocus
        Text9.SelectAll()
        Text9.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text9_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text9.KeyDown
        SK_ModGlobal.Keyb(eventArgs)
    End Sub

    Private Sub Text9_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text9.KeyPress
        SK_ModGlobal.KeyValidate(eventArgs)
        SK_ModGlobal.KeyF(eventArgs)
    End Sub

    Private Sub Text9_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.LostFocus
        ' Fixed at two decimals, unlike Text5's two to four. For example, "7" shows as 7.00 and
        ' non-numeric text as 0.00. The changed text then reruns the gross-weight call.
        Text9.Text = Format(Val(Text9.Text), "########0.00")
        Text9.BackColor = System.Drawing.Color.White
    End Sub
#End Region
    Private Sub Text21_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.Enter

    End Sub

    Private Sub Text26_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text26.TextChanged

    End Sub

    ''' <summary>
    ''' Check chain that stops at the first failure: Sk_PrfSeriesNoValidate on Text1 with Text14,
    ''' then Sk_MultiStrNoCreatable, then SK_SavemultiStrSno. Any False cancels, which keeps focus
    ''' in Text1. Only when all three pass and Check3 is ticked is Sk_GetPrevRqTableSno given the
    ''' form; Check3 is then cleared so this happens once per tick.
    ''' </summary>
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error GoTo errFil
        Dim cancel As Boolean
        Dim SkCon As New ADODB.Connection
        Dim sno As String
        SkCon.Open(PmsConMfg)
        cancel = Sk_ModRqTable.Sk_PrfSeriesNoValidate(Text1.Text, Text14.Text)
        If cancel = False Then
            eventArgs.Cancel = True
        Else
            If SK_ModGlobal.Sk_MultiStrNoCreatable(Text1, "Sno", "Prodno", "Rqtable", SkCon, sno) = False Then
                ' Shows sno as Sk_MultiStrNoCreatable left it, with vbCr splitting the message
                ' over two lines.
                MsgBox("Please Try Other Ref No !!!" & vbCr & _
                         "Ref No Reserved By " & sno & " ???", MsgBoxStyle.Information)
                eventArgs.Cancel = True
            Else
                If SK_ModGlobal.SK_SavemultiStrSno(Text1, "Sno", "Rqtable", SkCon) = False Then
                    eventArgs.Cancel = True
                Else
                    If Check3.CheckState = CheckState.Checked Then
                        Sk_ModRqTable.Sk_GetPrevRqTableSno(Me)
                        Check3.CheckState = CheckState.Unchecked
                    End If
                End If
            End If
        End If
        ' Runs after the chain whatever its outcome, even when eventArgs.Cancel was set. It is
        ' skipped only when an earlier call raised an error, because that jumps straight to
        ' errFil.
        Call JK_PrevMultiStrSno(0, Text1, Text14.Text, "Sno", "Prodno", "Rqtable", SkCon, MaskEdBox1.Text, "Sdate", Text13.Text, 0, 0)
errFil:
        SkCon.Close()
    End Sub

    Private Sub Text20_DragLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text20.DragLeave
    End Sub

    Private Sub Text4_ContextMenuStripChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.ContextMenuStripChanged

    End Sub

    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter

    End Sub

    Private Sub Text20_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text20.KeyUp
    End Sub

    Private Sub Text26_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text26.KeyDown
        ' Enter in Text26 moves straight to the product box.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then Text4.Focus()
    End Sub

    Private Sub Text1_SizeChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.SizeChanged

    End Sub

    Private Sub Text1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Resize
    End Sub

    Private Sub SK_FrmRqTable_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Forces a full garbage collection as the form closes.
        System.GC.Collect()
    End Sub

    Private Sub Command1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.GotFocus
        ' Turns the button red when it takes focus.
        Command1.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command5_DragOver(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DragEventArgs) Handles Command5.DragOver

    End Sub

    Private Sub Text1_LocationChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.LocationChanged

    End Sub
    Private Sub MaskEdBox1_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As MaskInputRejectedEventArgs) Handles MaskEdBox1.MaskInputRejected

    End Sub

    Private Sub Text27_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text27.TextChanged
    End Sub

    Private Sub Text1_ModifiedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.ModifiedChanged
    End Sub

    Private Sub Text6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Leave
    End Sub

    Private Sub Text6_DragLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.DragLeave
    End Sub

    Private Sub Label5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub Text20_DragDrop(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DragEventArgs) Handles Text20.DragDrop

    End Sub

    Private Sub Text20_RightToLeftChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text20.RightToLeftChanged

    End Sub


    Private Sub Text20_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Text20.MouseClick
    End Sub

    Private Sub Text5_SizeChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.SizeChanged

    End Sub

#Region "coding for production date"
    Private Sub MaskEdBox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        On Error GoTo errFil
        ' By the time this runs, KeyDown has already passed the same Enter key to Sk_Fulldate,
        ' because KeyDown is raised before KeyPress. Moving focus to Text6 then triggers the date
        ' box's Validating.
        If Asc(eventArgs.KeyChar) = System.Windows.Forms.Keys.Enter Then Text6.Focus()
errFil:
    End Sub
    Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
        ' Selects the date on Enter as well as on GotFocus, so arriving by Tab or by click both
        ' start with the whole value selected.
        MaskEdBox1.SelectAll()
    End Sub
    Private Sub MaskEdBox1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.GotFocus
        On Error GoTo errfil
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = System.Drawing.Color.Lime
errfil:
    End Sub
    Private Sub MaskEdBox1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _
        MaskEdBox1.Validating
        On Error GoTo ErrHand
        ' A date rejected by Sk_MskDateValidate cancels the move and puts focus back, so the jump
        ' to Text6 after Enter is refused until the date passes.
        If Sk_MskDateValidate(MaskEdBox1, 1) = False Then
            eventArgs.Cancel = True
            MaskEdBox1.Focus()
        End If
ErrHand:
    End Sub
    Private Sub MaskEdBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
        On Error GoTo ErrHand
        ' Sk_Fulldate runs before Keyb sees the key, so the Validating check later reads the text
        ' as Sk_Fulldate left it.
        If eventArgs.KeyCode = Keys.Enter Then
            Call Sk_Fulldate(MaskEdBox1)
        End If
        Call Keyb(eventArgs)
ErrHand:
    End Sub
#End Region

End Class
