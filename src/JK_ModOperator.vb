Option Compare Text
''' <summary>
''' Groups the operator-rights routines as shared module members. They cover menu and button rights
''' taken from the OperatorRight and OperatorGroupRight tables, key filtering, date-wise edit limits
''' and the per-operator flags in the Operator table. Because of Option Compare Text above, string =
''' and &lt;&gt; tests and InStr calls without a compare argument ignore case here, so a tag of
''' ENTRY satisfies InStr(tag, "Entry"). JK_DelAllDpluserRights alone forces a case-sensitive InStr,
''' with vbBinaryCompare.
''' </summary>
Module JK_ModOperator
    ''' <summary>
    ''' Moves the number box to the previous or next record of a query, or fills it with a new
    ''' number, depending on the key. P_Sbox.Text supplies the SQL for the recordset and Fd1 names
    ''' the column whose value is shown. Tbl goes to the date-rights check and to the new-number
    ''' generator. KeyCode is ByRef and is overwritten by the rights check, so the caller's variable
    ''' becomes 0 whenever that check blocks the key.
    ''' </summary>
    Public Function JK_PrevMultiIntUserno(ByRef KeyCode As Short, ByRef P_Nbox As TextBox, ByRef Fd1 As String, ByRef Fd2 As String, ByRef Tbl As String, ByRef P_Cnn As ADODB.Connection, ByRef P_Sbox As TextBox)
        Dim M_Str As String
        Dim M_Rec As ADODB.Recordset
        Dim M_Sno As String
        Dim M_Qry As String
        Dim Mfd As String
        On Error Resume Next
        ' JK_RightsKeyValidate returns 0 for a key the operator's rights forbid: PageUp and
        ' PageDown when Modify is withheld and ViewRecords is off, and Insert when Entry is
        ' withheld. A 0 matches no Case below, so nothing happens.
        KeyCode = JK_RightsKeyValidate(P_Nbox.FindForm, KeyCode)
        M_Rec = New ADODB.Recordset
        Mfd = P_Sbox.Text
        Select Case KeyCode
            Case System.Windows.Forms.Keys.PageUp
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                M_Rec = New ADODB.Recordset
                ' A static cursor gives a fixed snapshot over which Find and MovePrevious/MoveNext
                ' can move freely; the whole query in P_Sbox is rerun on every key press.
                M_Rec.Open(Mfd, P_Cnn, ADODB.CursorTypeEnum.adOpenStatic)
                M_Qry = P_Nbox.Text
                ' Find searches from the current row, which is the first row right after Open, for
                ' a row whose Fd1 value matches the box text with LIKE. With no wildcard in the
                ' text this is an exact match. If nothing matches, the cursor is left at EOF.
                M_Rec.Find(Fd1 & " Like " & "'" & M_Qry & "'")
                ' Stepping back from the found row gives the record before it in the query's
                ' order. From EOF, after a failed Find, MovePrevious lands on the last row. From
                ' the first row it lands on BOF, the field read below raises an error that On
                ' Error Resume Next skips, and the box keeps its current text.
                M_Rec.MovePrevious()
                ' M_Str serves both as the date column name for JK_DateWiseRights and as the field
                ' whose value on the new row is checked; a blank name skips the rights check and
                ' the value is copied unconditionally.
                If M_Str.Trim <> "" Then
                    ' With the check in place, the box changes only when the operator may act on
                    ' the date of the row just reached; otherwise it silently keeps its old value.
                    If JK_DateWiseRights(JK_RModFunctions.LoginOperator, Tbl, M_Str, M_Rec.Fields(M_Str), P_Nbox.FindForm, P_Cnn) = True Then
                        P_Nbox.Text = M_Rec.Fields(Fd1).Value
                    End If
                Else
                    P_Nbox.Text = M_Rec.Fields(Fd1).Value
                End If
                ' The snapshot is closed inside each navigation branch; the Insert branch opens no
                ' recordset.
                If Not M_Rec Is Nothing Then M_Rec.Close()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Case System.Windows.Forms.Keys.PageDown
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                M_Rec = New ADODB.Recordset
                M_Rec.Open(Mfd, P_Cnn, ADODB.CursorTypeEnum.adOpenStatic)
                M_Qry = P_Nbox.Text
                M_Rec.Find(Fd1 & " Like " & "'" & M_Qry & "'")
                ' Same lookup as PageUp, but stepping forward. At the last row MoveNext reaches
                ' EOF, the field read fails under On Error Resume Next, and the box keeps its
                ' text.
                M_Rec.MoveNext()
                If M_Str.Trim <> "" Then
                    If JK_DateWiseRights(JK_RModFunctions.LoginOperator, Tbl, M_Str, M_Rec.Fields(M_Str), P_Nbox.FindForm, P_Cnn) = True Then
                        P_Nbox.Text = M_Rec.Fields(Fd1).Value
                    End If
                Else
                    P_Nbox.Text = M_Rec.Fields(Fd1).Value
                End If
                If Not M_Rec Is Nothing Then M_Rec.Close()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Case System.Windows.Forms.Keys.Insert
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' A column named NO is passed bracketed as [NO], so it reaches the SQL built by
                ' JK_NewMultiIntSNo as a quoted identifier. Because Fd1 is ByRef, the caller's
                ' variable also becomes [NO].
                If UCase(Fd1) = "NO" Then Fd1 = "[NO]"
                ' The next number for column Fd1 of table Tbl comes from JK_NewMultiIntSNo;
                ' Nothing and an empty string fill its remaining arguments.
                P_Nbox.Text = JK_RModFunctions.JK_NewMultiIntSNo(Fd1, Tbl, P_Cnn, Nothing, "")
                System.Windows.Forms.Cursor.Current = Cursors.Default
        End Select
        M_Str = vbNullString
        Mfd = vbNullString
        M_Rec = Nothing
        M_Qry = vbNullString
    End Function
    ''' <summary>
    ''' Applies the stored rights of operator P_Operator to the MenuStrip of P_Frm. Old-style rights
    ''' rows are first converted by JK_RefreshOldOperatorRight. Then the union of the operator's
    ''' group rights and personal rights for this form, matched on P_Frm.Name, is read. Each listed
    ''' menu item is located by name and the right names are recorded in its Tag. JK_GetMenuRight
    ''' later copies such a Tag onto a form's buttons, where a listed name disables the matching
    ''' action.
    ''' </summary>
    Public Function JK_LoadOperatorMenu(ByRef P_Operator As Object, ByRef P_Frm As Form)
        On Error Resume Next
        Dim M_UserGrp As Integer
        Dim GC As Control
        Dim MC As ToolStripMenuItem
        Dim MName As String
        Dim MTemp As Integer
        Dim M_MMenuName As String
        Dim M_TotFields As Integer
        Dim Msql As String
        Dim Msql1 As String
        Dim Msql2 As String
        Dim Msql3 As String
        Dim MResult As String
        Dim G_Con1 As ADODB.Recordset
        Dim M_GU As ToolStripDropDownItem
        Dim M_GU1 As ToolStripDropDownItem
        Dim M_GU2 As ToolStripDropDownItem
        Dim M_GU3 As ToolStripDropDownItem
        Dim M_GU4 As ToolStripDropDownItem
        Dim M_GU5 As ToolStripDropDownItem
        Dim M_mnu As MenuStrip
        Dim M_mmnu As ToolStripMenuItem
        Dim MsNewMenuname As String
        Dim MsEntryMenu As String
        Dim MsModMenu As String
        Dim MsDelMenu As String
        Dim MsNewMenuPath As String
        Dim Mtable As String
        G_Con1 = New ADODB.Recordset
        ' Five parallel comma lists of eight entries each. Entry i of every list describes one
        ' menu: its current item name, the old item names for its entry, modify and delete rights,
        ' and the path stored in the Rights column. JK_RefreshOldOperatorRight pairs the lists by
        ' index, so an entry must be added to or removed from all five together.
        MsNewMenuname = "mnusaleent,mnupurent,mnusetsht,mnusetttraoutent,mnusetsur,mnusetgod,mnusethold,mnurptstockrelease"
        MsEntryMenu = "mnusaleent,mnupurent,mnusetttraoutent,mnusetshtent,mnusetsurent,mnusetgodent,mnusetholdent,mnurptstockreleaseent"
        MsModMenu = "mnusalemodi,mnumodi,mnusetttranoutmodi,mnusetshtmodi,mnusetsurmodi,mnusetgodmodi,mnusetholdmodi,mnurptstockreleasemodi"
        MsDelMenu = "mnusaledel,mnupurdel,mnusetttranoutdel,mnusetshtdel,mnusetsurdel,mnusetgoddel,mnusetholddel,mnurptstockreleasedelete"
        MsNewMenuPath = "MDIForm1\&Sale\Invoice\Entry,MDIForm1\p&urchase\Invoice\Entry,MDIForm1\Se&Ttlement\Stock Transfer &Out\Entry,MDIForm1\Se&Ttlement\Stock &Shortage,MDIForm1\Se&Ttlement\Stock Sur&Plus,MDIForm1\Se&Ttlement\&Godown Breakage/Expiry,MDIForm1\Se&Ttlement\Stock &Hold,MDIForm1\Se&Ttlement\Stock Release"
        JK_RefreshOldOperatorRight(P_Operator, (P_Frm.Name), MsNewMenuname, MsEntryMenu, MsModMenu, MsDelMenu, MsNewMenuPath)
        Mtable = P_Frm.Name
        ' Group rights are reached through Operator.[group] = OperatorGroupRight.Sno and personal
        ' rights through Operator.Sno = OperatorRight.Sno. The user name is trimmed and its
        ' apostrophes doubled so it stays inside the quoted SQL literal; the form name is inserted
        ' as is.
        Msql = "SELECT OperatorGroupRight.MenuName As MenuName , OperatorGroupRight.RightName As RightName FROM Operator INNER JOIN OperatorGroupRight ON Operator.[group] = OperatorGroupRight.Sno Where Ltrim(Rtrim(Operator.UserName)) = '" & P_Operator.ToString.Trim.Replace("'", "''") & "' And Ltrim(Rtrim(OperatorGroupRight.[Formname])) = '" & Mtable.Trim & "'"
        Msql1 = "SELECT OperatorRight.MenuName As MenuName, OperatorRight.RightName As RightName FROM Operator INNER JOIN OperatorRight ON Operator.Sno = OperatorRight.Sno Where Ltrim(Rtrim(Operator.UserName)) = '" & P_Operator.ToString.Trim.Replace("'", "''") & "' And Ltrim(Rtrim(OperatorRight.[Formname])) = '" & Mtable.Trim & "'"
        Msql2 = ""
        ' UNION drops rows found by both queries, and ordering by MenuName keeps all rows of one
        ' menu item consecutive. The loop below relies on that order to search the menu only when
        ' the name changes.
        Msql2 = Msql & " UNION " & Msql1 & " Order By MenuName "
        ' common.G_Con is the shared connection used by most routines in this module.
        ' JK_PrevMultiIntUserno and the two date-rights functions take their connection or
        ' database as an argument instead.
        G_Con1.Open(Msql2, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
        ' A static cursor reports the real row count; with zero rows every menu item is left as it
        ' was.
        M_TotFields = G_Con1.RecordCount

        If M_TotFields > 0 Then
            Do While G_Con1.EOF = False
                MResult = G_Con1.Fields("MenuName").Value
                ' The menu is searched only when this row names a different item from the previous
                ' row. For a repeated name, MTemp and the item found by the previous search are
                ' reused, so the next right name is added to the same Tag.
                If MResult <> M_MMenuName Then
                    ' MTemp is reset before each new search so a hit from an earlier item does not
                    ' count for this one.
                    MTemp = 0
                    ' The search walks each MenuStrip among the form's direct controls through up
                    ' to six levels of drop-down items, comparing names trimmed and upper-cased. A
                    ' hit sets MTemp to 5, each enclosing loop then exits on MTemp > 0, and MC is
                    ' left holding the matched item. A MenuStrip placed inside a panel is not
                    ' reached.
                    For Each GC In P_Frm.Controls
                        If TypeOf GC Is MenuStrip Then
                            M_mnu = GC
                            For Each M_mmnu In M_mnu.Items
                                MC = M_mmnu
                                MName = MC.Name
                                If MName.Trim.ToUpper = MResult.Trim.ToUpper Then
                                    MTemp = 5
                                    Exit For
                                End If
                                For Each M_GU In M_mmnu.DropDownItems
                                    MC = M_GU
                                    MName = MC.Name
                                    If MName.Trim.ToUpper = MResult.Trim.ToUpper Then
                                        MTemp = 5
                                        Exit For
                                    End If
                                    For Each M_GU1 In M_GU.DropDownItems
                                        MC = M_GU1
                                        MName = MC.Name
                                        If MName.Trim.ToUpper = MResult.Trim.ToUpper Then
                                            MTemp = 5
                                            Exit For
                                        End If
                                        For Each M_GU2 In M_GU1.DropDownItems
                                            MC = M_GU2
                                            MName = MC.Name
                                            If MName.Trim.ToUpper = MResult.Trim.ToUpper Then
                                                MTemp = 5
                                                Exit For
                                            End If
                                            For Each M_GU3 In M_GU2.DropDownItems
                                                MC = M_GU3
                                                MName = MC.Name
                                                If MName.Trim.ToUpper = MResult.Trim.ToUpper Then
                                                    MTemp = 5
                                                    Exit For
                                                End If
                                                For Each M_GU4 In M_GU3.DropDownItems
                                                    MC = M_GU4
                                                    MName = MC.Name
                                                    If MName.Trim.ToUpper = MResult.Trim.ToUpper Then
                                                        MTemp = 5
                                                        Exit For
                                                    End If
                                                    For Each M_GU5 In M_GU4.DropDownItems
                                                        MC = M_GU5
                                                        MName = MC.Name
                                                        If MName.Trim.ToUpper = MResult.Trim.ToUpper Then
                                                            MTemp = 5
                                                            Exit For
                                                        End If
                                                    Next
                                                    If MTemp > 0 Then Exit For
                                                Next
                                                If MTemp > 0 Then Exit For
                                            Next
                                            If MTemp > 0 Then Exit For
                                        Next
                                        If MTemp > 0 Then Exit For
                                    Next
                                    If MTemp > 0 Then Exit For
                                Next
                                If MTemp > 0 Then Exit For
                            Next
                        End If
                        If MTemp > 0 Then Exit For
                    Next
                End If
                ' The previous-name marker is updated after the search, so the next row can tell
                ' whether it names the same item; a null name becomes an empty string.
                If Not IsDBNull(G_Con1.Fields("MenuName").Value) Then
                    M_MMenuName = G_Con1.Fields("MenuName").Value
                Else
                    M_MMenuName = ""
                End If
                If Val(MTemp) > 0 Then
                    ' Only rows whose RightName is Entry, Modify or Delete add to the item's Tag.
                    ' A row with any other right name hides and disables the item outright.
                    If G_Con1.Fields("RightName").Value = "Entry" Or G_Con1.Fields("RightName").Value = "Modify" Or G_Con1.Fields("RightName").Value = "Delete" Then
                        ' A Tag already holding all three names in any order is cleared first, so
                        ' this call collects the names anew instead of appending to a full list.
                        If MC.Tag = "Delete,Entry,Modify" Or MC.Tag = "Delete,Modify,Entry" Or MC.Tag = "Entry,Delete,Modify" Or MC.Tag = "Entry,Modify,Delete" Or MC.Tag = "Modify,Entry,Delete" Or MC.Tag = "Modify,Delete,Entry" Then
                            MC.Tag = ""
                        End If
                        ' Names are joined with commas in row order. Example: rows Delete, Entry
                        ' and Modify for one item build Delete, then Delete,Entry, then
                        ' Delete,Entry,Modify.
                        If MC.Tag = "" Then
                            If Not IsDBNull(G_Con1.Fields("RightName").Value) Then
                                MC.Tag = G_Con1.Fields("RightName").Value
                            Else
                                MC.Tag = ""
                            End If
                        Else
                            If Not IsDBNull(G_Con1.Fields("RightName").Value) Then
                                MC.Tag = MC.Tag & "," & G_Con1.Fields("RightName").Value.ToString
                            End If
                        End If
                    Else
                        MC.Visible = False
                        MC.Enabled = False
                    End If
                    ' An item whose Tag lists all three right names, in any of the six orders, is
                    ' hidden and disabled. With one or two names it stays visible, and those names
                    ' are left for JK_GetMenuRight to disable the matching buttons.
                    If MC.Tag = "Delete,Entry,Modify" Then
                        MC.Enabled = False
                        MC.Visible = False
                    End If
                    If MC.Tag = "Delete,Modify,Entry" Then
                        MC.Enabled = False
                        MC.Visible = False
                    End If
                    If MC.Tag = "Entry,Delete,Modify" Then
                        MC.Enabled = False
                        MC.Visible = False
                    End If
                    If MC.Tag = "Entry,Modify,Delete" Then
                        MC.Enabled = False
                        MC.Visible = False
                    End If
                    If MC.Tag = "Modify,Entry,Delete" Then
                        MC.Enabled = False
                        MC.Visible = False
                    End If
                    If MC.Tag = "Modify,Delete,Entry" Then
                        MC.Enabled = False
                        MC.Visible = False
                    End If
                Else
                    MC.Visible = False
                    MC.Enabled = False
                End If
                G_Con1.MoveNext()
            Loop
        End If
        If Not G_Con1 Is Nothing Then G_Con1.Close()
        Msql3 = ""
        Msql3 = "SELECT * FROM Operator Where Ltrim(Rtrim(UserName)) = '" & P_Operator.ToString.Trim.Replace("'", "''") & "'"
        G_Con1.Open(Msql3, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
        M_TotFields = G_Con1.RecordCount
        If M_TotFields > 0 Then
            M_UserGrp = G_Con1.Fields("Group").Value
        End If
        If Not G_Con1 Is Nothing Then G_Con1.Close()
        M_UserGrp = 0
        M_MMenuName = Nothing
        MName = Nothing
        GC = Nothing
        MTemp = 0
        MResult = Nothing
        M_TotFields = 0
        Msql1 = vbNullString
        Msql3 = vbNullString
        Msql3 = vbNullString
        Msql = vbNullString
        Mtable = vbNullString
        MsNewMenuPath = vbNullString
        MsDelMenu = vbNullString
        MsModMenu = vbNullString
        MsEntryMenu = vbNullString
        MsNewMenuname = vbNullString
        M_GU = Nothing
        M_GU1 = Nothing
        M_GU2 = Nothing
        M_GU3 = Nothing
        M_GU4 = Nothing
        Msql2 = vbNullString
        M_GU5 = Nothing
        M_mnu = Nothing
        M_mmnu = Nothing
        G_Con1 = Nothing
        MC = Nothing
    End Function
    ''' <summary>
    ''' Copies a menu item's rights Tag onto the action buttons of P_Frm and enables or disables
    ''' them from it. Only controls that are direct children of a Panel or GroupBox lying directly
    ''' on the form are visited. A right name present in the Tag withholds that action: Entry
    ''' disables Accept and Print, Modify disables Modify and Delete disables Delete; each is
    ''' enabled otherwise. P_OkLock = 1 also stamps OK buttons, and P_GridLock = 1 brings in visible
    ''' grids.
    ''' </summary>
    Public Function JK_GetMenuRight(ByRef P_Menu As Object, ByRef P_Frm As Form, Optional ByRef P_OkLock As Integer = 0, Optional ByRef P_GridLock As Integer = 0)
        On Error Resume Next
        Dim MRight As String
        Dim MName As String
        Dim ctl As Control
        Dim GC1 As Control
        For Each ctl In P_Frm.Controls
            If TypeOf ctl Is Panel Or TypeOf ctl Is GroupBox Then
                For Each GC1 In ctl.Controls
                    If TypeOf GC1 Is Button Then
                        MName = GC1.Text.Trim.ToUpper
                        ' And binds tighter than Or, so the OK tests apply only when P_OkLock is
                        ' 1. Accept, Modify, Delete and any caption containing PRINT always
                        ' receive the tag. Captions are compared trimmed and upper-cased, with and
                        ' without the & mnemonic.
                        If MName = "&ACCEPT" Or MName = "ACCEPT" Or MName = "&MODIFY" Or MName = "MODIFY" Or MName = "&DELETE" Or MName = "DELETE" Or MName = "&OK" And P_OkLock = 1 Or MName = "OK" And P_OkLock = 1 Or InStr(MName, "PRINT") > 0 Then
                            GC1.Tag = P_Menu.Tag
                        End If
                        ' MRight is read back from the button's own Tag, so a button not stamped
                        ' above is judged by whatever tag it already carried.
                        MRight = GC1.Tag
                        ' A caption containing Print is caught by this first test, so Print
                        ' buttons follow the Entry right just like Accept. Example: with Tag
                        ' Entry,Modify, Accept and Print are disabled, Modify is disabled and
                        ' Delete is enabled.
                        If GC1.Text = "&Accept" Or GC1.Text = "Accept" Or InStr(GC1.Text, "Print") > 0 Or InStr(GC1.Text, "PRINT") > 0 Then
                            If InStr(MRight, "Entry") > 0 Then
                                GC1.Enabled = False
                            Else
                                GC1.Enabled = True
                            End If
                        Else
                            If GC1.Text = "&Modify" Or GC1.Text = "Modify" Or InStr(GC1.Text, "Print") > 0 Or InStr(GC1.Text, "PRINT") > 0 Then
                                If InStr(MRight, "Modify") > 0 Then
                                    GC1.Enabled = False
                                Else
                                    GC1.Enabled = True
                                End If
                            Else
                                If GC1.Text = "&Delete" Or GC1.Text = "Delete" Then
                                    If InStr(MRight, "Delete") > 0 Then
                                        GC1.Enabled = False
                                    Else
                                        GC1.Enabled = True
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' For a visible grid when P_GridLock is 1, the grid is disabled if either
                        ' Entry or Modify is withheld, so it can be edited only when both rights
                        ' are allowed.
                        If TypeOf GC1 Is AxMSHierarchicalFlexGridLib.AxMSHFlexGrid Then
                            If P_GridLock = 1 And GC1.Visible = True Then
                                GC1.Tag = P_Menu.Tag
                                MRight = GC1.Tag
                                If InStr(MRight, "Entry") > 0 Or InStr(MRight, "Modify") > 0 Then
                                    GC1.Enabled = False
                                Else
                                    GC1.Enabled = True
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Next
        MRight = Nothing
        MName = Nothing
        GC1 = Nothing
        ctl = Nothing
    End Function
    ''' <summary>
    ''' Reapplies the rights already stored in the Tags of P_Frm's Accept, Modify and Delete
    ''' buttons, without needing the menu item. Accept and Modify buttons are only disabled here,
    ''' when their tag holds Entry or Modify respectively, and are never re-enabled. A Delete button
    ''' is set both ways from its tag.
    ''' </summary>
    Public Function JK_ButtonRights(ByRef P_Frm As Form)
        On Error Resume Next
        Dim Ctl_frm As Control
        Dim Ctl As Control
        Dim P_Right As String
        For Each Ctl In P_Frm.Controls
            If TypeOf Ctl Is Panel Or TypeOf Ctl Is GroupBox Then
                For Each Ctl_frm In Ctl.Controls
                    If TypeOf Ctl_frm Is Button Then
                        P_Right = Ctl_frm.Tag
                        ' Besides the exact captions, any caption whose first six characters read
                        ' Accept counts as an Accept button; Modify is matched the same way below.
                        If Ctl_frm.Text = "&Accept" Or Ctl_frm.Text = "Accept" Or Left(Ctl_frm.Text, 6).Trim.ToUpper = "ACCEPT" Then
                            If InStr(P_Right, "Entry") > 0 Then
                                Ctl_frm.Enabled = False
                            End If
                        Else
                            If Ctl_frm.Text = "&Modify" Or Ctl_frm.Text = "Modify" Or Left(Ctl_frm.Text, 6).ToUpper = "MODIFY" Then
                                If InStr(P_Right, "Modify") > 0 Then
                                    Ctl_frm.Enabled = False
                                End If
                            Else
                                If Ctl_frm.Text = "&Delete" Or Ctl_frm.Text = "Delete" Then
                                    If InStr(P_Right, "Delete") > 0 Then
                                        Ctl_frm.Enabled = False
                                    Else
                                        Ctl_frm.Enabled = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' P_Right holds the tag of the last button scanned. Once a container yields a tag
            ' other than Nothing, the outer loop stops, so only the first Panel or GroupBox with a
            ' tagged button is processed; an empty-string tag also stops it.
            If IsNothing(P_Right) = False Then Exit For
        Next
        P_Right = Nothing
        Ctl_frm = Nothing
        Ctl = Nothing
    End Function
    ''' <summary>
    ''' Returns KeyCode unchanged, or 0 when the logged-in operator may not use that key on P_Frm.
    ''' The rights come from the Tag of the first Accept, Modify or Delete button found in a Panel
    ''' or GroupBox on the form. They are combined with the ViewRecords and Lastmodify flags of the
    ''' operator's row in the Operator table. P_LastModify is set True as a ByRef output when
    ''' Lastmodify is on, and is otherwise left as passed.
    ''' </summary>
    Public Function JK_RightsKeyValidate(ByRef P_Frm As Form, ByRef KeyCode As Object, Optional ByRef P_LastModify As Boolean = False)
        On Error Resume Next
        Dim Ctl_frm, ctl As Control
        Dim P_Right As String = Nothing
        Dim M_Rec As ADODB.Recordset
        Dim M_Str As String
        For Each ctl In P_Frm.Controls
            If TypeOf ctl Is Panel Or TypeOf ctl Is GroupBox Then
                For Each Ctl_frm In ctl.Controls
                    If TypeOf Ctl_frm Is Button Then
                        If Ctl_frm.Text = "&Accept" Or Ctl_frm.Text = "&Modify" Or Ctl_frm.Text = "&Delete" Or Ctl_frm.Text = "Accept" Or Ctl_frm.Text = "Modify" Or Ctl_frm.Text = "Delete" Then
                            P_Right = Ctl_frm.Tag
                            Exit For
                        End If
                    End If
                Next
            End If
            ' Nothing and an empty string compare equal as strings, so a container whose first
            ' matching button has an empty tag does not end the search.
            If P_Right <> Nothing Then Exit For
        Next
        JK_RightsKeyValidate = KeyCode
        M_Rec = New ADODB.Recordset
        M_Str = ""
        ' The operator row is looked up by the trimmed LoginOperator name, with apostrophes
        ' doubled to keep the SQL literal intact.
        M_Str = "Select * From Operator Where Ltrim(Rtrim(UserName)) = '" & LoginOperator.Trim.Replace("'", "''") & "'"
        M_Rec.Open(M_Str, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
        ' With ViewRecords off and Modify withheld, PageUp, PageDown, F2, Up and Down all become
        ' 0, so existing records cannot be browsed. With ViewRecords on, browsing stays allowed
        ' even when Modify is withheld.
        If M_Rec.Fields("ViewRecords").Value = False Then
            If InStr(P_Right, "Modify") > 0 Then
                If KeyCode = System.Windows.Forms.Keys.PageUp Then
                    JK_RightsKeyValidate = 0
                End If
                If KeyCode = System.Windows.Forms.Keys.PageDown Then
                    JK_RightsKeyValidate = 0
                End If
                If KeyCode = System.Windows.Forms.Keys.F2 Then
                    JK_RightsKeyValidate = 0
                End If
                If KeyCode = System.Windows.Forms.Keys.Up Then
                    JK_RightsKeyValidate = 0
                End If
                If KeyCode = System.Windows.Forms.Keys.Down Then
                    JK_RightsKeyValidate = 0
                End If
            End If
        End If
        ' Lastmodify blocks F2 whatever the tag holds, and reports itself through P_LastModify,
        ' which a caller can pass on as R_LastModify to JK_SetModifyRights.
        If M_Rec.Fields("Lastmodify").Value = True Then
            If KeyCode = System.Windows.Forms.Keys.F2 Then JK_RightsKeyValidate = 0
            P_LastModify = True
        End If
        ' Withholding Entry blocks only Insert, the key JK_PrevMultiIntUserno uses to generate a
        ' new number.
        If InStr(P_Right, "Entry") > 0 Then
            If KeyCode = System.Windows.Forms.Keys.Insert Then
                JK_RightsKeyValidate = 0
            End If
        End If
        If Not M_Rec Is Nothing Then M_Rec.Close()
        P_Right = Nothing
        ctl = Nothing
        M_Str = Nothing
        Ctl_frm = Nothing
        M_Rec = Nothing
    End Function
    ''' <summary>
    ''' Decides whether a record dated P_Date may be acted on by operator P_Operator. It reads the
    ''' newest value of column P_Dfd in table P_Tbl. An operator whose Lastmodify flag is on is
    ''' allowed only when P_Date equals that newest date; one with the flag off is always allowed.
    ''' The result stays False when P_Date is blank or no operator row matches.
    ''' </summary>
    Public Function JK_DateWiseRights(ByVal P_Operator As Object, ByVal P_Tbl As Object, ByVal P_Dfd As Object, ByVal P_Date As Object, ByVal P_Frm As Object, ByVal P_Con As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim M_ChkDt As String
        Dim M_TotFields As Integer
        Dim M_Rec As ADODB.Recordset
        Dim M_str As String
        M_Rec = New ADODB.Recordset
        JK_DateWiseRights = False
        M_str = ""
        ' P_Dfd and P_Tbl are inserted as SQL text. Example: P_Dfd = InvDate and P_Tbl = Sales
        ' give Select Max(InvDate) As Mdt From Sales. An empty table yields a null Mdt, which
        ' becomes an empty M_ChkDt.
        M_str = "Select Max(" & P_Dfd & ") As Mdt From " & P_Tbl & ""
        M_Rec.Open(M_str, P_Con, ADODB.CursorTypeEnum.adOpenDynamic)
        If Not IsDBNull(M_Rec.Fields("Mdt").Value) Then
            If (M_Rec.Fields("Mdt").Value).ToString <> "" Then
                M_ChkDt = M_Rec.Fields("Mdt").Value
            Else
                M_ChkDt = ""
            End If
        Else
            M_ChkDt = ""
        End If
        If Not M_Rec Is Nothing Then M_Rec.Close()
        ' A blank P_Date skips the operator lookup entirely, so the function returns False.
        If P_Date.ToString.Trim <> "" Then
            M_str = ""
            M_str = "Select * From Operator Where Ltrim(Rtrim(Username)) = '" & P_Operator.ToString.Trim.Replace("'", "''") & "'"
            M_Rec.Open(M_str, P_Con, ADODB.CursorTypeEnum.adOpenStatic)
            M_TotFields = M_Rec.RecordCount
            If M_TotFields > 0 Then
                If M_Rec.Fields("Lastmodify").Value = True Then
                    ' CDate converts both sides, so a date held as text and the stored maximum are
                    ' compared as dates, not as strings. With Lastmodify on, only records carrying
                    ' the newest date in the table pass.
                    If CDate(P_Date) = CDate(M_ChkDt) Then
                        JK_DateWiseRights = True
                    End If
                End If
                ' With Lastmodify off there is no date restriction.
                If M_Rec.Fields("Lastmodify").Value = False Then
                    JK_DateWiseRights = True
                End If
            End If
            If Not M_Rec Is Nothing Then M_Rec.Close()
        End If
        M_ChkDt = Nothing
        M_TotFields = 0
        M_str = Nothing
        M_Rec = Nothing
    End Function
    ''' <summary>
    ''' Applies the same rule as JK_DateWiseRights through a DAO Database instead of an ADO
    ''' connection: the newest P_Dfd in P_Tbl, then the operator's Lastmodify flag, decide. A blank
    ''' P_Date or an unknown operator yields False.
    ''' </summary>
    Public Function JK_DateWiseRightsDAO(ByRef P_Operator As Object, ByRef P_Tbl As Object, ByRef P_Dfd As Object, ByRef P_Date As Object, ByRef P_Frm As Object, ByRef P_Db As Microsoft.Office.Interop.Access.Dao.Database) As Boolean
        On Error Resume Next
        Dim M_ChkDt As String
        Dim M_TotFields As Integer
        Dim M_Rec As Microsoft.Office.Interop.Access.Dao.Recordset

        JK_DateWiseRightsDAO = False
        M_Rec = P_Db.OpenRecordset("Select Max(" & P_Dfd & ") As Mdt From " & P_Tbl & "")
        If Not IsDBNull(M_Rec.Fields("Mdt").Value) Then
            If (M_Rec.Fields("Mdt").Value).ToString <> "" Then
                M_ChkDt = M_Rec.Fields("Mdt").Value
            Else
                M_ChkDt = ""
            End If
        Else
            M_ChkDt = ""
        End If
        If Not M_Rec Is Nothing Then M_Rec.Close()
        If P_Date.ToString.Trim <> "" Then
            M_Rec = P_Db.OpenRecordset("Select * From Operator Where Ltrim(Rtrim(Username)) = '" & P_Operator.ToString.Trim.Replace("'", "''") & "'")
            ' A DAO RecordCount can be lower than the full total until the recordset is fully
            ' populated, but any count above zero already shows that the operator row exists.
            M_TotFields = M_Rec.RecordCount
            If M_TotFields > 0 Then
                If M_Rec.Fields("Lastmodify").Value = True Then
                    If CDate(P_Date) = CDate(M_ChkDt) Then
                        JK_DateWiseRightsDAO = True
                    End If
                End If
                If M_Rec.Fields("Lastmodify").Value = False Then
                    JK_DateWiseRightsDAO = True
                End If
            End If
            If Not M_Rec Is Nothing Then M_Rec.Close()
        End If
        M_TotFields = 0
        M_ChkDt = Nothing
        M_Rec = Nothing
    End Function
    ''' <summary>
    ''' Returns the stored Password of the operator when that operator's Savepassword flag is on.
    ''' Otherwise, or when the user name matches no row, the return value is never assigned and the
    ''' caller receives Nothing.
    ''' </summary>
    Public Function JK_ReturnSavePassword(ByRef P_Operator As Object)
        On Error Resume Next
        Dim M_TotFields As Integer
        Dim M_Rec As ADODB.Recordset
        Dim M_str As String = ""
        M_Rec = New ADODB.Recordset
        M_str = "Select * From Operator Where Ltrim(Rtrim(Username)) = '" & P_Operator.ToString.Trim.Replace("'", "''") & "'"
        M_Rec.Open(M_str, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
        M_TotFields = M_Rec.RecordCount
        If M_TotFields > 0 Then
            If M_Rec.Fields("Savepassword").Value = True Then
                JK_ReturnSavePassword = M_Rec.Fields("Password").Value
            End If
        End If
        If Not M_Rec Is Nothing Then M_Rec.Close()
        M_TotFields = 0
        M_Rec = Nothing
    End Function
    ''' <summary>
    ''' Filters one typed character for an operator name. Letters, digits, the period, Backspace and
    ''' Enter pass through; any other character code is replaced by 0, both in the ByRef argument
    ''' and in the return value. Example: a space or a hyphen gives 0.
    ''' </summary>
    Public Function KeyValidateOperator(ByRef Intkeyvalue As Short) As Short
        On Error Resume Next
        Dim Strtext As String
        Strtext = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789." & vbBack & vbCr
        ' InStr returns 0 when the character is absent from the allowed set; Chr turns the key
        ' code into the character that is looked up.
        If InStr(Strtext, Chr(Intkeyvalue)) = 0 Then Intkeyvalue = 0
        KeyValidateOperator = Intkeyvalue
        Strtext = vbNullString
    End Function
    ''' <summary>
    ''' Sets the enabled state of P_Frm's action buttons and grids for a mode given by P_Type. Mode
    ''' 0 enforces the right names stored in each control's Tag, where a listed name disables the
    ''' matching control; any other value enables Accept and grids whatever their Tag. Delete
    ''' buttons with Delete in their Tag stay disabled in both modes, and Modify buttons are finally
    ''' governed by R_LastModify. Print and Q Print buttons copy the state of the Accept or Modify
    ''' button processed last, so control order matters.
    ''' </summary>
    Public Function JK_SetModifyRights(ByVal P_Frm As Form, Optional ByVal P_Type As Long = 0, Optional ByVal R_LastModify As Boolean = False)
        On Error Resume Next
        Dim ctl_frm, ctl As Control
        Dim gc As Control
        Dim Ctl_sub As Control
        Dim oldcaption As String
        Dim Old_Right As String
        For Each ctl In P_Frm.Controls
            ' Old_Right is cleared for each top-level control so a tag from an earlier container
            ' does not carry over.
            Old_Right = Nothing
            If TypeOf ctl Is Panel Or TypeOf ctl Is GroupBox Then
                For Each ctl_frm In ctl.Controls
                    If TypeOf ctl_frm Is Button Then
                        oldcaption = ctl_frm.Text
                        Old_Right = ctl_frm.Tag
                        If ctl_frm.Text = "&Accept" Or ctl_frm.Text = "Accept" Or Left(ctl_frm.Text, 6).Trim.ToUpper = "ACCEPT" Then
                            ' A withheld Entry disables Accept only in mode 0; an Accept button
                            ' without Entry in its tag is always enabled.
                            If InStr(Old_Right, "Entry") > 0 Then
                                If P_Type = 0 Then
                                    ctl_frm.Enabled = False
                                Else
                                    ctl_frm.Enabled = True
                                End If
                            Else
                                ctl_frm.Enabled = True
                            End If
                            ' After Accept is decided, the first button containing Print in each
                            ' Panel or GroupBox takes the same enabled state; Exit For ends only
                            ' the inner loop, so one Print button per container is updated.
                            ' Example: Tag Entry with P_Type 0 disables Accept and these Print
                            ' buttons.
                            If InStr(ctl_frm.Text, "Accept") > 0 Then
                                For Each gc In P_Frm.Controls
                                    If TypeOf gc Is Panel Or TypeOf gc Is GroupBox Then
                                        For Each Ctl_sub In gc.Controls
                                            If TypeOf Ctl_sub Is Button Then
                                                If InStr(Ctl_sub.Text, "Print") > 0 Then
                                                    If ctl_frm.Enabled = True Then
                                                        Ctl_sub.Enabled = True
                                                    Else
                                                        Ctl_sub.Enabled = False
                                                    End If
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                            ' A second pass does the same for the first Q Print button in each
                            ' container. Since Q Print also contains Print, a container whose
                            ' first Print-type button is Q Print has it set by both passes.
                            If InStr(ctl_frm.Text, "Accept") > 0 Then
                                For Each gc In P_Frm.Controls
                                    If TypeOf gc Is Panel Or TypeOf gc Is GroupBox Then
                                        For Each Ctl_sub In gc.Controls
                                            If TypeOf Ctl_sub Is Button Then
                                                If InStr(Ctl_sub.Text, "Q Print") > 0 Then
                                                    If ctl_frm.Enabled = True Then
                                                        Ctl_sub.Enabled = True
                                                    Else
                                                        Ctl_sub.Enabled = False
                                                    End If
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                        Else
                            ' This branch catches Modify and OK captions and any caption
                            ' containing PRINT, DELETE or MODIFY in any case. Each If below acts
                            ' only on the caption kind it names, so one button can pass through
                            ' several of them.
                            If ctl_frm.Text = "&Modify" Or ctl_frm.Text = "Modify" Or ctl_frm.Text = "&Ok" Or ctl_frm.Text = "Ok" Or Left(ctl_frm.Text, 6).ToUpper = "MODIFY" Or InStr(ctl_frm.Text.ToUpper, "PRINT") > 0 Or InStr(ctl_frm.Text, "PRINT") > 0 _
                            Or InStr(ctl_frm.Text.ToUpper, "DELETE") > 0 Or InStr(ctl_frm.Text.ToUpper, "MODIFY") > 0 Then
                                If InStr(Old_Right, "Modify") > 0 And InStr(ctl_frm.Text, "Modify") > 0 Then
                                    If InStr(Old_Right, "Modify") > 0 Then
                                        If P_Type = 0 Then
                                            ctl_frm.Enabled = False
                                        Else
                                            ctl_frm.Enabled = True
                                        End If
                                    Else
                                        ctl_frm.Enabled = True
                                    End If
                                End If
                                ' A Q Print button is disabled together with Modify in mode 0 when
                                ' its tag holds Modify.
                                If InStr(Old_Right, "Modify") > 0 And InStr(ctl_frm.Text, "Q Print") > 0 Then
                                    If InStr(Old_Right, "Modify") > 0 Then
                                        If P_Type = 0 Then
                                            ctl_frm.Enabled = False
                                        Else
                                            ctl_frm.Enabled = True
                                        End If
                                    Else
                                        ctl_frm.Enabled = True
                                    End If
                                End If
                                ' Unlike the other rights, a Delete right in the tag disables the
                                ' Delete button whatever P_Type is.
                                If InStr(Old_Right, "Delete") > 0 And InStr(ctl_frm.Text, "Delete") > 0 Then
                                    If InStr(Old_Right, "Delete") > 0 Then
                                        If P_Type = 0 Then
                                            ctl_frm.Enabled = False
                                        Else
                                            ctl_frm.Enabled = False
                                        End If
                                    Else
                                        ctl_frm.Enabled = True
                                    End If
                                End If
                                ' Under Option Compare Text the ok tests also match Ok and OK, so
                                ' an OK button is disabled in mode 0 when its tag contains that
                                ' word.
                                If InStr(Old_Right, "ok") > 0 And InStr(ctl_frm.Text, "ok") > 0 Then
                                    If InStr(Old_Right, "ok") > 0 Then
                                        If P_Type = 0 Then
                                            ctl_frm.Enabled = False
                                        Else
                                            ctl_frm.Enabled = True
                                        End If
                                    Else
                                        ctl_frm.Enabled = True
                                    End If
                                End If
                                ' This last rule overrides the P_Type handling above for any
                                ' caption containing Modify. The button is enabled only when
                                ' R_LastModify is True and the tag does not withhold Modify; every
                                ' other case disables it. Example: R_LastModify False leaves
                                ' Modify disabled even with P_Type 1.
                                If InStr(ctl_frm.Text, "Modify") > 0 Then
                                    If R_LastModify = True And InStr(Old_Right, "Modify") = 0 Then
                                        ctl_frm.Enabled = True
                                    Else
                                        ctl_frm.Enabled = False
                                    End If
                                End If
                                ' A Q Print button placed directly on the form, outside any
                                ' container, follows the Modify button's final state; only the
                                ' first one found is changed.
                                If InStr(ctl_frm.Text, "Modify") > 0 Then
                                    For Each gc In P_Frm.Controls
                                        If TypeOf gc Is Button Then
                                            If InStr(gc.Text, "Q Print") > 0 Then
                                                If ctl_frm.Enabled = True Then
                                                    gc.Enabled = True
                                                Else
                                                    gc.Enabled = False
                                                End If
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                                ' Container Print buttons are then set from Modify as well. When
                                ' both Accept and Modify exist, these buttons end up following
                                ' whichever of the two comes later in control order.
                                If InStr(ctl_frm.Text, "Modify") > 0 Then
                                    For Each gc In P_Frm.Controls
                                        If TypeOf gc Is Panel Or TypeOf gc Is GroupBox Then
                                            For Each Ctl_sub In gc.Controls
                                                If TypeOf Ctl_sub Is Button Then
                                                    If InStr(Ctl_sub.Text, "Print") > 0 Then
                                                        If ctl_frm.Enabled = True Then
                                                            Ctl_sub.Enabled = True
                                                        Else
                                                            Ctl_sub.Enabled = False
                                                        End If
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Else
                        ' Hierarchical flex grids in a container use their own Tag: a withheld
                        ' Entry or Modify disables them in mode 0, and every other case enables
                        ' them.
                        If TypeOf ctl_frm Is MSHierarchicalFlexGridLib.MSHFlexGrid Then
                            Old_Right = ctl_frm.Tag
                            If InStr(Old_Right, "Entry") > 0 Or InStr(Old_Right, "Modify") > 0 Then
                                If P_Type = 0 Then
                                    ctl_frm.Enabled = False
                                Else
                                    ctl_frm.Enabled = True
                                End If
                            Else
                                ctl_frm.Enabled = True
                            End If

                        End If
                    End If
                Next
            End If
        Next
        Old_Right = Nothing
        oldcaption = Nothing
        ctl_frm = Nothing
        ctl = Nothing
        gc = Nothing
        Ctl_sub = Nothing
    End Function
    ''' <summary>
    ''' Converts an operator's rights from the old layout to the new one. In the old layout,
    ''' separate entry, modify and delete menu items each had a row with a null Rightname. In the
    ''' new layout, one menu item has a row per right with Rightname Entry, Modify or Delete. It
    ''' runs only while the operator's RightsVerification flag is False and sets it True at the end,
    ''' so each operator is converted once. Both rights tables are first stripped of duplicate rows;
    ''' then, for each list index, group rights and the operator's own rights are converted in turn.
    ''' </summary>
    Public Function JK_RefreshOldOperatorRight(ByRef P_Operator As Object, ByRef P_Formname As Object, ByRef P_TNewMenuname As Object, ByRef P_TEntryMenu As Object, ByRef P_TModMenu As Object, ByRef P_TDelMenu As Object, ByRef P_TNewMenuPath As Object)
        On Error Resume Next
        Dim M_GrpRec As ADODB.Recordset
        Dim M_Rec As ADODB.Recordset
        Dim M_Tbl As ADODB.Recordset
        Dim Mmnu As String
        Dim MNewMnu As String
        Dim MRights As String
        Dim MTotRec As Integer
        Dim MsCode As String
        Dim MSsql As String = ""
        Dim MsGSsql As String = ""
        Dim MsGCode As String
        Dim MsGDelsql As String = ""
        Dim MsDSsql As String = ""
        Dim MsDCode As String
        Dim MsPath As String
        Dim MsTbl As String
        Dim MsNewMenuname As String = ""
        Dim MsNewMenuPath As String
        Dim MsNewMenuname1() As String
        Dim MsEntryMenu1() As String
        Dim MsModMenu1() As String
        Dim MsDelMenu1() As String
        Dim MsNewMenuPath1() As String
        Dim I As Integer
        Dim MChkPath As String = ""
        Dim M_GroupNo As String
        Dim M_Sql As String = ""
        Dim M_UseSql As String
        Dim M_GrpSno As Integer
        Dim M_TotRec As Integer
        M_GrpRec = New ADODB.Recordset
        M_Tbl = New ADODB.Recordset
        M_Rec = New ADODB.Recordset
        ' The RightsVerification filter makes the conversion one-time: once the flag is True this
        ' query returns no row and the whole body is skipped. The pessimistic lock allows the flag
        ' to be written back through this recordset.
        M_Sql = "Select * From Operator Where Ltrim(Rtrim(UserName)) = '" & P_Operator.ToString.Trim.Replace("'", "''") & "'" & " And RightsVerification = False"
        M_Rec.Open(M_Sql, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        M_TotRec = M_Rec.RecordCount
        If M_TotRec > 0 Then
            ' Duplicates are removed first, so each old row is converted once.
            JK_DelAllDpluserRights("OperatorGroupRight")
            JK_DelAllDpluserRights("OperatorRight")
            ' Sno keys the operator's own rows in OperatorRight; the group value keys the rows in
            ' OperatorGroupRight.
            M_GrpSno = M_Rec.Fields("Sno").Value
            M_GroupNo = M_Rec.Fields("group").Value
            MsNewMenuname1 = Split(P_TNewMenuname, ",")
            MsEntryMenu1 = Split(P_TEntryMenu, ",")
            MsModMenu1 = Split(P_TModMenu, ",")
            MsDelMenu1 = Split(P_TDelMenu, ",")
            MsNewMenuPath1 = Split(P_TNewMenuPath, ",")

            For I = LBound(MsNewMenuname1) To UBound(MsNewMenuname1)
                MsCode = ""
                MsGCode = ""
                MsDCode = ""
                MNewMnu = ""
                MsPath = ""
                MsCode = MsEntryMenu1(I)
                MsGCode = MsModMenu1(I)
                MsDCode = MsDelMenu1(I)
                MNewMnu = MsNewMenuname1(I)
                MsPath = MsNewMenuPath1(I)
                '-----------------By conversion-------------------
                If MsCode <> "" Then
                    ' M_UseSql becomes the IN list of the old menu names, restarted by the entry
                    ' name on each pass, with empty names left out. Example for index 0:
                    ' 'mnusaleent','mnusalemodi','mnusaledel'.
                    M_UseSql = "'" & MsCode & "'"
                End If
                If MsGCode <> "" Then
                    If M_UseSql = "" Then
                        M_UseSql = "'" & MsGCode & "'"
                    Else
                        M_UseSql = M_UseSql & ",'" & MsGCode & "'"
                    End If
                End If
                If MsDCode <> "" Then
                    If M_UseSql = "" Then
                        M_UseSql = "'" & MsDCode & "'"
                    Else
                        M_UseSql = M_UseSql & ",'" & MsDCode & "'"
                    End If
                End If
                ' Old-style group rows are those with a null Rightname on one of the old menu
                ' names, for this form and the operator's group. Val turns the group value into a
                ' number so it is written unquoted.
                MChkPath = "Select * From OperatorGroupRight Where Sno = (" & Val(M_GroupNo) & ") And FormName = '" & P_Formname & "' And MenuName In (" & M_UseSql & ") And Rightname Is Null"
                M_GrpRec.Open(MChkPath, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
                MTotRec = M_GrpRec.RecordCount
                ' Only when old rows exist are the Rightname rows of the target menu deleted, so a
                ' conversion replaces them rather than adding to them. With no old rows the target
                ' menu is left untouched. The old null-Rightname rows themselves are not removed
                ' here.
                If MTotRec > 0 Then
                    MsGDelsql = "Delete * From OperatorGroupRight Where Sno = (" & Val(M_GroupNo) & ") And FormName = '" & P_Formname & "' And menuname = '" & MNewMnu & "' And Rightname Is Not Null"
                    ' Opening a recordset on a DELETE statement executes it; no rows come back.
                    M_Tbl.Open(MsGDelsql, common.G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                    Do While M_GrpRec.EOF = False
                        If Not IsDBNull(M_GrpRec.Fields("MenuName").Value) Then
                            Mmnu = M_GrpRec.Fields("MenuName").Value
                        Else
                            Mmnu = ""
                        End If
                        ' The old menu a row came from picks the right name and the suffix of the
                        ' Rights path. Example for index 0: an old row for mnusalemodi yields
                        ' Rightname Modify and Rights MDIForm1\&Sale\Invoice\Entry\Modify, filed
                        ' under MenuName mnusaleent.
                        If Mmnu.ToUpper = MsCode.ToUpper Then
                            MRights = "Entry"
                            MsTbl = MsPath & "\Entry"
                        End If
                        If Mmnu.ToUpper = MsGCode.ToUpper Then
                            MRights = "Modify"
                            MsTbl = MsPath & "\Modify"
                        End If
                        If Mmnu.ToUpper = MsDCode.ToUpper Then
                            MRights = "Delete"
                            MsTbl = MsPath & "\Delete"
                        End If
                        MsGSsql = "Select * From OperatorGroupRight Where FormName = '" & P_Formname & "' And menuname = '" & MNewMnu & "'"
                        ' The insert target is opened with a pessimistic lock so AddNew and Update
                        ' can write a row. The Sno of the old row is copied, so the new row
                        ' belongs to the same group.
                        M_Tbl.Open(MsGSsql, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                        M_Tbl.AddNew()
                        M_Tbl.Fields("Sno").Value = M_GrpRec.Fields("Sno").Value
                        If MsTbl <> "" Then M_Tbl.Fields("Rights").Value = MsTbl
                        If P_Formname <> "" Then M_Tbl.Fields("FormName").Value = P_Formname
                        If MNewMnu <> "" Then M_Tbl.Fields("MenuName").Value = MNewMnu
                        If MRights <> "" Then M_Tbl.Fields("Rightname").Value = MRights
                        M_Tbl.Update()
                        If Not M_Tbl Is Nothing Then M_Tbl.Close()
                        M_GrpRec.MoveNext()
                    Loop
                End If
                If Not M_GrpRec Is Nothing Then M_GrpRec.Close()
                '--------------------------------User Rights
                MSsql = "Select * From OperatorRight Where Sno = (" & Val(M_GrpSno) & ") And FormName = '" & P_Formname & "' And MenuName In (" & M_UseSql & ") And Rightname is Null"
                M_GrpRec.Open(MSsql, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
                MTotRec = M_GrpRec.RecordCount
                If MTotRec > 0 Then
                    MsDSsql = "Delete * From OperatorRight Where Sno = (" & Val(M_GrpSno) & ") And FormName = '" & P_Formname & "' And menuname = '" & MNewMnu & "' And Rightname is Not Null"
                    M_Tbl.Open(MsDSsql, common.G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                    Do While M_GrpRec.EOF = False
                        If Not IsDBNull(M_GrpRec.Fields("MenuName").Value) Then
                            Mmnu = M_GrpRec.Fields("MenuName").Value
                        Else
                            Mmnu = ""
                        End If
                        If Mmnu.ToUpper = MsCode.ToUpper Then
                            MRights = "Entry"
                            MsTbl = MsPath & "\Entry"
                        End If
                        If Mmnu.ToUpper = MsGCode.ToUpper Then
                            MRights = "Modify"
                            MsTbl = MsPath & "\Modify"
                        End If
                        If Mmnu.ToUpper = MsDCode.ToUpper Then
                            MRights = "Delete"
                            MsTbl = MsPath & "\Delete"
                        End If
                        MsNewMenuname = "Select * From OperatorRight Where FormName = '" & P_Formname & "' And menuname = '" & MNewMnu & "'"
                        M_Tbl.Open(MsNewMenuname, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                        M_Tbl.AddNew()
                        M_Tbl.Fields("Sno").Value = M_GrpRec.Fields("Sno").Value
                        If MsTbl <> "" Then M_Tbl.Fields("Rights").Value = MsTbl
                        If P_Formname <> "" Then M_Tbl.Fields("FormName").Value = P_Formname
                        If MNewMnu <> "" Then M_Tbl.Fields("MenuName").Value = MNewMnu
                        If MRights <> "" Then M_Tbl.Fields("Rightname").Value = MRights
                        M_Tbl.Update()
                        If Not M_Tbl Is Nothing Then M_Tbl.Close()
                        M_GrpRec.MoveNext()
                    Loop
                End If
                If Not M_GrpRec Is Nothing Then M_GrpRec.Close()
            Next
            ' Setting RightsVerification True on the still-open operator row stops the conversion
            ' from running again for this operator.
            M_Rec.Fields("RightsVerification").Value = True
            M_Rec.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            M_Rec.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If Not M_Rec Is Nothing Then M_Rec.Close()
        MsTbl = Nothing
        MRights = Nothing
        Mmnu = Nothing
        MTotRec = 0
        M_UseSql = Nothing
        MsPath = Nothing
        MNewMnu = Nothing
        MsGDelsql = Nothing
        MChkPath = Nothing
        M_Sql = Nothing
        MsGSsql = Nothing
        MSsql = Nothing
        MsDSsql = Nothing
        MsDCode = Nothing
        MsGCode = Nothing
        MsNewMenuname = Nothing
        MsCode = Nothing
        I = 0
        MsNewMenuPath1 = Nothing
        MsNewMenuPath = Nothing
        MsDelMenu1 = Nothing
        MsModMenu1 = Nothing
        MsEntryMenu1 = Nothing
        MsNewMenuname1 = Nothing
        M_GroupNo = Nothing
        M_GrpSno = 0
        M_TotRec = 0
        M_GrpRec = Nothing
        M_Tbl = Nothing
        M_Rec = Nothing
    End Function
    ''' <summary>
    ''' Reads or writes one autocomplete setting stored on every Operator row. P_Type 0 returns 1 if
    ''' any operator row has Autocomplete true, else 0. P_Type 1 clears the flag on all rows, sets
    ''' it on all rows again when P_val is 1, and returns 1 in that case and 0 otherwise. Any other
    ''' P_Type returns 0 and changes nothing.
    ''' </summary>
    Public Function JK_Autocomplete(Optional ByRef P_Type As Integer = 0, Optional ByRef P_val As Integer = 0) As Integer
        On Error Resume Next
        Dim M_TotFields As Integer
        Dim M_Rec As ADODB.Recordset
        Dim M_str As String = ""
        Dim M_Str1 As String = ""
        Dim M_Str2 As String = ""
        JK_Autocomplete = 0
        M_Rec = New ADODB.Recordset
        If P_Type = 0 Then
            M_str = "Select * From Operator Where Autocomplete = true"
            M_Rec.Open(M_str, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
            M_TotFields = M_Rec.RecordCount
            If M_TotFields > 0 Then
                JK_Autocomplete = 1
            Else
                JK_Autocomplete = 0
            End If
            If Not M_Rec Is Nothing Then M_Rec.Close()
        Else
            If P_Type = 1 Then
                If P_val = 0 Then
                    JK_Autocomplete = 0
                End If
                ' The flag is cleared everywhere first, so P_val 1 ends with True on every row and
                ' any other value leaves False on every row. Opening a recordset on an UPDATE
                ' statement executes it.
                M_Str2 = "Update Operator Set Autocomplete = False"
                M_Rec.Open(M_Str2, common.G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                If P_val = 1 Then
                    JK_Autocomplete = 1
                    M_Str1 = "Update Operator Set Autocomplete = True"
                    M_Rec.Open(M_Str1, common.G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                End If
            End If
        End If
        M_TotFields = 0
        M_Rec = Nothing
        M_str = Nothing
        M_Str1 = Nothing
        M_Str2 = Nothing
    End Function
    ''' <summary>
    ''' Reads or writes one operator's Savepassword flag, which JK_ReturnSavePassword checks before
    ''' handing back the stored password. P_Type 0 returns 1 when the flag is on, and 0 when it is
    ''' off or the user is unknown. P_Type 1 with P_val 0 or 1 writes False or True for that user
    ''' and returns the same number. Other values leave the result 0 and change nothing.
    ''' </summary>
    Public Function JK_SavePassword(ByRef P_Username As Object, Optional ByRef P_Type As Integer = 0, Optional ByRef P_val As Integer = 0) As Integer
        On Error Resume Next
        Dim M_TotFields As Integer
        Dim M_Rec As ADODB.Recordset
        Dim M_str As String = ""
        Dim M_Str1 As String
        Dim M_Str2 As String = ""
        Dim W_ProfitMg As Object = 0
        M_Rec = New ADODB.Recordset
        If P_Type = 0 Then
            M_str = "Select * From Operator Where Ltrim(Rtrim(UserName)) = '" & P_Username.ToString.Trim.Replace("'", "''") & "'"
            M_Rec.Open(M_str, common.G_Con, ADODB.CursorTypeEnum.adOpenStatic)
            M_TotFields = M_Rec.RecordCount
            If M_TotFields > 0 Then
                If M_Rec.Fields("Savepassword").Value = True Then
                    JK_SavePassword = 1
                Else
                    JK_SavePassword = 0
                End If
            End If
            If Not M_Rec Is Nothing Then M_Rec.Close()
        Else
            If P_Type = 1 Then
                If P_val = 0 Then
                    JK_SavePassword = 0
                    ' Unlike JK_Autocomplete, the update is limited to the one user, matched on
                    ' the trimmed name with apostrophes doubled.
                    M_Str2 = "Update Operator Set Savepassword = False Where Ltrim(Rtrim(UserName)) = '" & P_Username.ToString.Trim.Replace("'", "''") & "'"
                    M_Rec.Open(M_Str2, common.G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                End If
                If P_val = 1 Then
                    JK_SavePassword = 1
                    M_Str1 = "Update Operator Set Savepassword = True Where Ltrim(Rtrim(UserName)) = '" & P_Username.ToString.Trim.Replace("'", "''") & "'"
                    M_Rec.Open(M_Str1, common.G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
                End If
            End If
        End If
        M_TotFields = 0
        W_ProfitMg = Nothing
        M_Str1 = Nothing
        M_Str2 = Nothing
        M_str = Nothing
        M_Rec = Nothing
    End Function
    ''' <summary>
    ''' Deletes exact duplicate rows from table P_Tbl, keeping one of each. It opens its own
    ''' connection with the shared connection string and sorts the table by every column so
    ''' identical rows sit next to each other. Each row's concatenated field text is then compared
    ''' with the rows before it in the same run. Errors jump to PMSERR1, which closes that
    ''' connection and shows the error text in a message box.
    ''' </summary>
    Public Sub JK_DelAllDpluserRights(ByRef P_Tbl As Object)
        On Error GoTo PMSERR1
        Dim M_Name As String
        Dim M_Name1 As String
        Dim MfdValue As String
        Dim MavFldValue As String
        Dim Mcurfldval As Integer
        Dim msSql As String = ""
        Dim MselectSql As String = ""
        Dim J As Integer
        Dim MtmpFlds As String
        Dim MtmpRec As String = ""
        Dim McurRec As String
        Dim M_Sno As Integer
        Dim M_DelCode As String
        Dim M_Con1 As ADODB.Connection
        Dim MRec As ADODB.Recordset
        M_Con1 = New ADODB.Connection
        MRec = New ADODB.Recordset
        M_Con1.Open(common.G_Con.ConnectionString)
        M_DelCode = "DELDPL" & P_Tbl
        msSql = "Select * From " & P_Tbl & ""
        MRec.Open(msSql, M_Con1, ADODB.CursorTypeEnum.adOpenStatic)
        ' The column list is read from the table itself so the ORDER BY covers every column.
        ' Example: columns Sno, FormName, MenuName give Order By Sno,FormName,MenuName.
        For J = 0 To MRec.Fields.Count - 1
            If MtmpFlds = "" Then
                MtmpFlds = MRec.Fields(J).Name
            Else
                MtmpFlds = MtmpFlds & "," & MRec.Fields(J).Name
            End If
        Next J
        If Not MRec Is Nothing Then MRec.Close()
        MselectSql = "Select * From " & P_Tbl & " Order By " & MtmpFlds & ""
        MRec.Open(MselectSql, M_Con1, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Do While MRec.EOF = False
            McurRec = ""
            For J = 0 To MRec.Fields.Count - 1
                M_Name = MRec.Fields(J).Name
                ' A null field converts to empty text, so null and an empty string count as the
                ' same value; values are appended with no separator to form the row's text.
                If MRec.Fields(M_Name).Value.ToString.Trim <> "" Then
                    M_Name1 = MRec.Fields(M_Name).Value.ToString
                Else
                    M_Name1 = ""
                End If
                If McurRec = "" Then
                    McurRec = M_Name1
                Else
                    McurRec = McurRec & M_Name1
                End If
            Next J
            MfdValue = McurRec
            ' Rows equal to the previous one, ignoring case, form a run, and MavFldValue collects
            ' the distinct exact texts of that run, joined with $. A row whose exact text is
            ' already there is deleted; a case variant is kept and added. Example: ABC, ABC, abc
            ' in a row deletes the second and keeps the third.
            If MfdValue.ToUpper = MtmpRec.ToUpper Then
                Mcurfldval = InStr(1, MavFldValue, McurRec, vbBinaryCompare)
                If Val(Mcurfldval) > 0 Then
                    ' Delete on the pessimistic static cursor removes the current row at once;
                    ' MoveNext then carries on with the following row.
                    MRec.Delete()
                    M_Sno = M_Sno + 1
                Else
                    If MavFldValue = "" Then
                        MavFldValue = McurRec
                    Else
                        MavFldValue = MavFldValue & "$" & McurRec
                    End If
                End If
            Else
                ' A row that differs from the previous one starts a new run holding only its own
                ' text.
                MavFldValue = McurRec
            End If
            ' The previous-row text is updated even after a delete, which keeps the run open for
            ' further copies.
            MtmpRec = McurRec
            MRec.MoveNext()
        Loop
        If Not MRec Is Nothing Then MRec.Close()
        MtmpRec = Nothing
        M_Sno = 0
        Mcurfldval = 0
        MavFldValue = Nothing
        msSql = Nothing
        MfdValue = Nothing
        M_Name1 = Nothing
        M_Name = Nothing
        McurRec = Nothing
        MtmpFlds = Nothing
        J = 0
        M_DelCode = Nothing
        M_Con1.Close()
        M_Con1 = Nothing
        MRec = Nothing
        Exit Sub
PMSERR1:
        ' Only the private connection is closed on error; the shared connection is used here only
        ' for its connection string.
        If Not M_Con1 Is Nothing AndAlso M_Con1.State <> ADODB.ObjectStateEnum.adStateClosed Then M_Con1.Close()
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Empties all nodes of P_TreeView.
    ''' </summary>
    Public Function JK_AddMenuList(ByRef P_TreeView As TreeView, ByRef P_Frm As Form)
        On Error Resume Next
        P_TreeView.Nodes.Clear()
    End Function
    ''' <summary>
    ''' Builds a rights tree for P_Frm in P_TreeView. It holds one root node keyed and tagged with
    ''' the form name, then a node for each item of the form's MenuStrip with non-empty text, tagged
    ''' with the item's Name. An item whose AccessibleDescription is 2 gets three child nodes,
    ''' Entry, Modify and Delete, tagged with the same item name; other items are descended into, up
    ''' to six levels. Each node is created checked.
    ''' </summary>
    Public Function JK_AddFormMenuList(ByRef P_TreeView As TreeView, ByRef P_Frm As Form, Optional ByRef P_MFrm As Form = Nothing)
        On Error Resume Next
        Dim M_Desc5 As String
        Dim M_Ret5 As Integer
        Dim M_Path5 As String
        Dim iLvl5Cnt As Integer
        Dim M_GU5 As Integer
        Dim iLvl5 As Integer
        Dim M_Desc4 As String
        Dim M_Ret4 As Integer
        Dim M_Path4 As String
        Dim iLvl4Cnt As Integer
        Dim M_GU7 As Integer
        Dim iLvl4 As Integer
        Dim M_Desc As String
        Dim M_Ret3 As Integer
        Dim M_SSSPath As String
        Dim iSSSubCnt As Integer
        Dim M_GU6 As Integer
        Dim iSSSub As Integer
        Dim M_Desc1 As String
        Dim M_Ret2 As Integer
        Dim M_SSPath As String
        Dim iSSubCnt As Integer
        Dim M_GU8 As Integer
        Dim iSSub As Integer
        Dim M_SubName As String
        Dim isubRet As Integer
        Dim isubsub As Integer
        Dim M_SPath As String
        Dim iSubCnt As Integer
        Dim M_Path As String
        Dim Mmnu As String
        Dim MMnuName As String
        Dim iSub As Integer
        Dim czMnu As String
        Dim iMfi As Integer
        Dim iMfisub As Integer
        Dim M_FrmName As String
        Dim M_trv As Integer
        Dim ChkValsplit() As String
        Dim M_MmnuName As Integer
        Dim MenuNamesplit() As String
        Dim TagNames As String
        Dim MenuNames As String
        Dim ChkVal As String
        Dim MName As String
        Dim M_GU As Integer
        Dim ctl As Control
        Dim Mmnu1 As ToolStripMenuItem
        Dim Mmnu11 As ToolStripDropDownItem
        Dim Mmnu12 As ToolStripDropDownItem
        Dim Mmnu13 As ToolStripDropDownItem
        Dim Mmnu14 As ToolStripDropDownItem
        Dim Mmnu15 As ToolStripDropDownItem
        Dim Mmnu16 As ToolStripDropDownItem
        Dim Mmnu_mnu As System.Windows.Forms.MenuStrip
        Dim M_MenuNode As System.Windows.Forms.TreeNode
        Dim hMnu As Integer
        Dim M_GU3 As Integer
        Dim M_GU2 As Integer
        Dim M_Idx1 As Integer
        Dim M_Idx2 As Integer
        Dim M_Idx3 As Integer
        Dim M_Idx4 As Integer
        Dim M_Idx5 As Integer
        ' The first pass makes each item in the first four menu levels visible and records its
        ' name and a 0, joined with :$:. Items hidden by JK_LoadOperatorMenu thus reappear, and
        ' the change is made on the form's own menu.
        For Each ctl In P_Frm.Controls
            If TypeOf ctl Is MenuStrip Then
                Mmnu_mnu = ctl
                For Each Mmnu1 In Mmnu_mnu.Items
                    M_GU = 0
                    If Mmnu1.Visible = False Then
                        Mmnu1.Visible = True
                    End If
                    MName = Mmnu1.Name
                    ChkVal = "0"
                    If MenuNames = "" Then
                        MenuNames = MName
                    Else
                        MenuNames = MenuNames & ":$:" & MName
                    End If
                    If TagNames = "" Then
                        TagNames = Val(ChkVal)
                    Else
                        TagNames = TagNames & ":$:" & Val(ChkVal)
                    End If
                    For Each Mmnu11 In Mmnu1.DropDownItems
                        M_GU = 0
                        If Mmnu11.Visible = False Then
                            Mmnu11.Visible = True
                        End If
                        MName = Mmnu11.Name
                        ChkVal = "0"
                        If MenuNames = "" Then
                            MenuNames = MName
                        Else
                            MenuNames = MenuNames & ":$:" & MName
                        End If
                        If TagNames = "" Then
                            TagNames = Val(ChkVal)
                        Else
                            TagNames = TagNames & ":$:" & Val(ChkVal)
                        End If
                        For Each Mmnu12 In Mmnu11.DropDownItems
                            M_GU = 0
                            If Mmnu12.Visible = False Then
                                Mmnu12.Visible = True
                            End If
                            MName = Mmnu12.Name
                            ChkVal = "0"
                            If MenuNames = "" Then
                                MenuNames = MName
                            Else
                                MenuNames = MenuNames & ":$:" & MName
                            End If
                            If TagNames = "" Then
                                TagNames = Val(ChkVal)
                            Else
                                TagNames = TagNames & ":$:" & Val(ChkVal)
                            End If
                            For Each Mmnu13 In Mmnu12.DropDownItems
                                M_GU = 0
                                If Mmnu13.Visible = False Then
                                    Mmnu13.Visible = True
                                End If
                                MName = Mmnu13.Name
                                ChkVal = "0"
                                If MenuNames = "" Then
                                    MenuNames = MName
                                Else
                                    MenuNames = MenuNames & ":$:" & MName
                                End If
                                If TagNames = "" Then
                                    TagNames = Val(ChkVal)
                                Else
                                    TagNames = TagNames & ":$:" & Val(ChkVal)
                                End If
                            Next
                        Next
                    Next
                Next
            End If
        Next
        ' Splitting on :$: gives parallel arrays of names and zeros in the order of the first
        ' pass.
        MenuNamesplit = Split(MenuNames, ":$:")
        ChkValsplit = Split(TagNames, ":$:")
        M_trv = 0
        M_FrmName = P_Frm.Name
        ' The root key is the form name; deeper keys extend it, which lets Nodes.Find locate any
        ' parent by key.
        M_MenuNode = P_TreeView.Nodes.Add(M_FrmName, M_FrmName)
        M_MenuNode.Tag = M_FrmName
        If TypeOf P_Frm Is Form Then
            hMnu = GetMenu(P_Frm.Handle)
        Else
            If Not P_Frm.MdiParent Is Nothing Then
                P_Frm.Show()
                P_Frm.SendToBack()
                hMnu = GetMenu(P_MFrm.Handle.ToInt32())
            Else
                hMnu = GetMenu(P_Frm.Handle.ToInt32())
            End If
        End If

        iMfisub = GetMenuItemCount(hMnu)
        iMfisub = Mmnu_mnu.Items.Count
        ' Item counts, texts and names are taken from the MenuStrip itself; M_trv advances by one
        ' for each item visited.
        For iMfi = 0 To iMfisub - 1
            czMnu = Space(255)
            M_MmnuName = iMfi
            iSub = GetMenuString(hMnu, iMfi, czMnu, 255, &H400)
            MMnuName = Trim(Mid(czMnu, 1, czMnu.Length))
            MMnuName = Mmnu_mnu.Items(M_MmnuName).Text
            MMnuName = Mid(MMnuName, 1, MMnuName.Length) - 1
            MMnuName = Mmnu_mnu.Items(M_MmnuName).Text
            Mmnu = MenuNamesplit(M_trv)
            Mmnu = Mmnu_mnu.Items(M_MmnuName).Name
            M_GU2 = CInt(ChkValsplit(M_trv))
            M_trv = M_trv + 1
            ' An item with empty text gets no node, though M_trv still advances.
            If MMnuName.ToUpper <> "" Then
                M_MenuNode.Expand()
                M_MenuNode.Checked = True
                M_MenuNode.ExpandAll()
                M_Path = M_FrmName
                ' Node keys append Str of each index, and Str puts a leading space before a
                ' non-negative number. For form F, top item 0 is keyed F 0 and its third child F 0
                ' 2. Nodes.Find(key, True)(0) searches the whole tree and takes the first node
                ' with that key.
                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName, True)(0).Nodes.Add(M_FrmName & Str(iMfi), MMnuName)
                M_MenuNode.Tag = Mmnu
                M_MenuNode.Checked = True
                M_GU3 = GetSubMenu(hMnu, iMfi)
                iSubCnt = GetMenuItemCount(M_GU3)
                Mmnu1 = Mmnu_mnu.Items(M_MmnuName)
                iSubCnt = Mmnu1.DropDownItems.Count
                If Val(iSubCnt) > 0 Then
                    M_SPath = M_Path & "\" & Mmnu
                    For isubsub = 0 To iSubCnt - 1
                        czMnu = Space(255)
                        M_Idx1 = isubsub
                        isubRet = GetMenuString(M_GU3, isubsub, czMnu, 255, &H400)
                        M_SubName = Trim(Mid(czMnu, 1, czMnu.Length))
                        M_SubName = Mid(M_SubName, 1, M_SubName.Length) - 1
                        M_SubName = Mmnu1.DropDownItems(M_Idx1).Text
                        Mmnu = MenuNamesplit(M_trv)
                        Mmnu = Mmnu1.DropDownItems(M_Idx1).Name
                        M_GU2 = CInt(ChkValsplit(M_trv))
                        M_trv = M_trv + 1
                        If M_SubName.Trim <> "" Then
                            M_MenuNode.Expand()
                            M_MenuNode.Checked = True
                            M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub), M_SubName)
                            M_MenuNode.Tag = Mmnu
                            M_MenuNode.Checked = True
                            ' AccessibleDescription is converted with CInt. A value of 2 marks an
                            ' item whose rights are set per action, so Entry, Modify and Delete
                            ' nodes with keys ending 1, 2 and 3 are added beneath it. Any other
                            ' value treats the item as a submenu whose own children are listed
                            ' instead.
                            M_GU2 = CInt(Mmnu1.DropDownItems(M_Idx1).AccessibleDescription)
                            If M_GU2 = 2 Then
                                M_MenuNode.Expand()
                                M_MenuNode.Checked = True
                                iSSub = 1
                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), "Entry")
                                M_MenuNode.Tag = Mmnu
                                M_MenuNode.Checked = True
                                iSSub = 2
                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), "Modify")
                                M_MenuNode.Tag = Mmnu
                                M_MenuNode.Checked = True
                                iSSub = 3
                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), "Delete")
                                M_MenuNode.Tag = Mmnu
                                M_MenuNode.Checked = True
                            Else
                                ' The child count comes from the drop-down items; each deeper
                                ' level repeats this pattern with one more index in the key and
                                ' one more path segment.
                                M_GU8 = GetSubMenu(M_GU3, isubsub)
                                iSSubCnt = GetMenuItemCount(M_GU8)
                                Mmnu11 = Mmnu1.DropDownItems(M_Idx1)
                                iSSubCnt = Mmnu11.DropDownItems.Count
                                If Val(iSSubCnt) > 0 Then
                                    M_SSPath = M_SPath & "\" & Mmnu
                                    For iSSub = 0 To iSSubCnt - 1
                                        czMnu = Space(255)
                                        M_Idx2 = iSSub
                                        M_Ret2 = GetMenuString(M_GU8, iSSub, czMnu, 255, &H400)
                                        M_Desc1 = Trim(Mid(czMnu, 1, czMnu.Length))
                                        M_Desc1 = Mid(M_Desc1, 1, M_Desc1.Length) - 1
                                        Mmnu = MenuNamesplit(M_trv)
                                        M_Desc1 = Mmnu11.DropDownItems(M_Idx2).Text
                                        Mmnu = Mmnu11.DropDownItems(M_Idx2).Name
                                        M_GU2 = CInt(ChkValsplit(M_trv))
                                        M_trv = M_trv + 1
                                        If M_Desc1.Trim <> "" Then
                                            M_MenuNode.Expand()
                                            M_MenuNode.Checked = True
                                            M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), M_Desc1)
                                            M_MenuNode.Tag = Mmnu
                                            M_MenuNode.Checked = True
                                            M_GU2 = CInt(Mmnu11.DropDownItems(M_Idx2).AccessibleDescription)
                                            If M_GU2 = 2 Then
                                                M_MenuNode.Expand()
                                                M_MenuNode.Checked = True
                                                iSSSub = 1
                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), "Entry")
                                                M_MenuNode.Tag = Mmnu
                                                M_MenuNode.Checked = True
                                                iSSSub = 2
                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), "Modify")
                                                M_MenuNode.Tag = Mmnu
                                                M_MenuNode.Checked = True
                                                iSSSub = 3
                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), "Delete")
                                                M_MenuNode.Tag = Mmnu
                                                M_MenuNode.Checked = True
                                            Else
                                                M_GU6 = GetSubMenu(M_GU8, iSSub)
                                                iSSSubCnt = GetMenuItemCount(M_GU6)
                                                Mmnu14 = Mmnu11.DropDownItems(M_Idx2)
                                                iSSSubCnt = Mmnu14.DropDownItems.Count
                                                If Val(iSSSubCnt) > 0 Then
                                                    M_SSSPath = M_SSPath & "\" & Mmnu
                                                    For iSSSub = 0 To iSSSubCnt - 1
                                                        M_Idx3 = iSSSub
                                                        czMnu = Space(255)
                                                        M_Ret3 = GetMenuString(M_GU6, iSSSub, czMnu, 255, &H400)
                                                        M_Desc = Mid(czMnu, 1, czMnu.Trim.Length)
                                                        M_Desc = Mid(M_Desc, 1, M_Desc.Length) - 1
                                                        Mmnu = MenuNamesplit(M_trv)
                                                        M_Desc = Mmnu14.DropDownItems(M_Idx3).Text
                                                        Mmnu = Mmnu14.DropDownItems(M_Idx3).Name
                                                        M_GU2 = CInt(ChkValsplit(M_trv))
                                                        M_trv = M_trv + 1
                                                        If M_Desc.Trim <> "" Then
                                                            M_MenuNode.Expand()
                                                            M_MenuNode.Checked = True
                                                            M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), M_Desc)
                                                            M_MenuNode.Tag = Mmnu
                                                            M_MenuNode.Checked = True
                                                            M_GU2 = CInt(Mmnu14.DropDownItems(M_Idx3).AccessibleDescription)
                                                            If M_GU2 = 2 Then
                                                                M_MenuNode.Expand()
                                                                M_MenuNode.Checked = True
                                                                iLvl4 = 1
                                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), "Entry")
                                                                M_MenuNode.Tag = Mmnu
                                                                M_MenuNode.Checked = True
                                                                iLvl4 = 2
                                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), "Modify")
                                                                M_MenuNode.Tag = Mmnu
                                                                M_MenuNode.Checked = True
                                                                iLvl4 = 3
                                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), "Delete")
                                                                M_MenuNode.Tag = Mmnu
                                                                M_MenuNode.Checked = True
                                                            Else
                                                                M_GU7 = GetSubMenu(M_GU6, iSSSub)
                                                                iLvl4Cnt = GetMenuItemCount(M_GU7)
                                                                Mmnu15 = Mmnu14.DropDownItems(M_Idx3)
                                                                iLvl4Cnt = Mmnu15.DropDownItems.Count
                                                                If Val(iLvl4Cnt) > 0 Then
                                                                    M_Path4 = M_SSSPath & "\" & Mmnu
                                                                    For iLvl4 = 0 To iLvl4Cnt - 1
                                                                        czMnu = Space(255)
                                                                        M_Idx4 = iLvl4
                                                                        M_Ret4 = GetMenuString(M_GU7, iLvl4, czMnu, 255, &H400)
                                                                        M_Desc4 = Mid(czMnu, 1, czMnu.Trim.Length)
                                                                        M_Desc4 = Mid(M_Desc4, 1, M_Desc4.Length - 1)
                                                                        Mmnu = MenuNamesplit(M_trv)
                                                                        M_Desc4 = Mmnu15.DropDownItems(M_Idx4).Text
                                                                        Mmnu = Mmnu15.DropDownItems(M_Idx4).Name
                                                                        M_GU2 = CInt(ChkValsplit(M_trv))
                                                                        M_trv = M_trv + 1
                                                                        If M_Desc4.Length <> "" Then
                                                                            M_MenuNode.Expand()
                                                                            M_MenuNode.Checked = True
                                                                            M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), M_Desc4)
                                                                            M_MenuNode.Tag = Mmnu
                                                                            M_MenuNode.Checked = True
                                                                            M_GU2 = CInt(Mmnu15.DropDownItems(M_Idx4).AccessibleDescription)
                                                                            If M_GU2 = 2 Then
                                                                                M_MenuNode.Expand()
                                                                                M_MenuNode.Checked = True
                                                                                iLvl5 = 1
                                                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4) & Str(iLvl5), "Entry")
                                                                                M_MenuNode.Tag = Mmnu
                                                                                M_MenuNode.Checked = True
                                                                                iLvl5 = 2
                                                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4) & Str(iLvl5), "Modify")
                                                                                M_MenuNode.Tag = Mmnu
                                                                                M_MenuNode.Checked = True
                                                                                iLvl5 = 3
                                                                                M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4) & Str(iLvl5), "Delete")
                                                                                M_MenuNode.Tag = Mmnu
                                                                                M_MenuNode.Checked = True
                                                                            Else
                                                                                M_GU5 = GetSubMenu(M_GU7, iLvl4)
                                                                                iLvl5Cnt = GetMenuItemCount(M_GU5)
                                                                                Mmnu16 = Mmnu15.DropDownItems(M_Idx4)
                                                                                iLvl5Cnt = Mmnu16.DropDownItems.Count
                                                                                If Val(iLvl5Cnt) > 0 Then
                                                                                    M_Path5 = M_Path4 & "\" & Mmnu
                                                                                    For iLvl5 = 0 To iLvl5Cnt - 1
                                                                                        czMnu = Space(255)
                                                                                        M_Idx5 = iLvl5
                                                                                        M_Ret5 = GetMenuString(M_GU5, iLvl5, czMnu, 255, &H400)
                                                                                        M_Desc5 = Mid(czMnu, 1, czMnu.Trim.Length)
                                                                                        M_Desc5 = Mid(M_Desc5, 1, M_Desc5.Length - 1)
                                                                                        Mmnu = MenuNamesplit(M_trv)
                                                                                        M_Desc5 = Mmnu16.DropDownItems(M_Idx5).Text
                                                                                        Mmnu = Mmnu16.DropDownItems(M_Idx5).Name
                                                                                        M_GU2 = CInt(ChkValsplit(M_trv))
                                                                                        M_trv = M_trv + 1
                                                                                        If M_Desc5.Trim <> "" Then
                                                                                            M_MenuNode.Expand()
                                                                                            M_MenuNode.Checked = True
                                                                                            M_MenuNode = P_TreeView.Nodes.Find(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4), True)(0).Nodes.Add(M_FrmName & Str(iMfi) & Str(isubsub) & Str(iSSub) & Str(iSSSub) & Str(iLvl4) & Str(iLvl5), M_Desc5)
                                                                                            M_MenuNode.Tag = Mmnu
                                                                                            M_MenuNode.Checked = True
                                                                                        End If
                                                                                    Next
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    Next
                                                                End If
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
        If TypeOf P_Frm Is Form Then
        Else
            If Not P_Frm.MdiParent Is Nothing Then
                P_Frm.Close()
            End If
        End If
        ' ExpandAll on the last node added opens that node and everything under it.
        M_MenuNode.ExpandAll()
        M_Desc5 = Nothing
        M_Ret5 = 0
        M_Path5 = Nothing
        iLvl5Cnt = 0
        M_GU5 = 0
        iLvl5 = 0
        M_Desc4 = Nothing
        M_Ret4 = 0
        M_Path4 = Nothing
        iLvl4Cnt = 0
        M_GU7 = 0
        iLvl4 = 0
        M_Desc = Nothing
        M_Ret3 = 0
        M_SSSPath = Nothing
        iSSSubCnt = 0
        M_GU6 = 0
        iSSSub = 0
        M_Desc1 = Nothing
        M_Ret2 = 0
        M_SSPath = Nothing
        iSSubCnt = 0
        M_GU8 = 0
        iSSub = 0
        M_SubName = Nothing
        isubRet = 0
        isubsub = 0
        M_SPath = Nothing
        iSubCnt = 0
        M_Path = Nothing
        Mmnu = Nothing
        MMnuName = Nothing
        iSub = 0
        czMnu = Nothing
        iMfi = 0
        iMfisub = 0
        M_FrmName = Nothing
        M_trv = 0
        ChkValsplit = Nothing
        M_MmnuName = 0
        MenuNamesplit = Nothing
        TagNames = Nothing
        MenuNames = Nothing
        ChkVal = Nothing
        MName = Nothing
        M_GU = 0
        ctl = Nothing
        Mmnu1 = Nothing
        Mmnu11 = Nothing
        Mmnu12 = Nothing
        Mmnu13 = Nothing
        Mmnu_mnu = Nothing
        M_MenuNode = Nothing
        hMnu = 0
        M_GU3 = 0
        M_GU2 = 0
    End Function
    '''Recursively marks (checks) all child nodes of the passed node
    '''with the value passed as (nodeChecked).
    Public Sub JK_CheckAllChildNodes(ByVal treeNode As System.Windows.Forms.TreeNode, _
    ByVal nodeChecked As Boolean)
        Dim node As System.Windows.Forms.TreeNode
        For Each node In treeNode.Nodes
            ' Each assignment raises the tree's BeforeCheck and AfterCheck events with
            ' TreeViewAction.Unknown. An AfterCheck handler can use that to tell these changes
            ' from a user's click and avoid re-entering this method.
            node.Checked = nodeChecked
            If node.Nodes.Count > 0 Then
                '' If the current node has child nodes,
                '' call the CheckAllChildsNodes method
                '' recursively.
                JK_CheckAllChildNodes(node, nodeChecked)
            End If
        Next
    End Sub
End Module
