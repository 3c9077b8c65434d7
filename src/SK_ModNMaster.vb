' Keeps a list of reusable phrases in the NMaster table, each tied to a form name (FName) and a
' control name (LName), and lets a control's key handler pick phrases into its text, save new
' ones, and edit, delete or undo them through the Sk_FrmNmaster dialog. NMasterCall is the entry
' point: F2 fills MSHFlexGrid1 through SK_NmasterGrid or SK_GetNarration and shows the dialog
' modally, and Insert saves text through SK_Savenmasterdetail. Inside the dialog,
' EditNmasterNDetail lays Text2 over a cell, and the update, cancel, move and delete routines
' depend on the Mrow, Mcol and Pdetail values it leaves behind. Edits are remembered per grid row
' in application settings so SK_NM_UndoNmasteredit can restore them. Option Compare Text makes =
' and <> on strings in this module ignore case.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Imports System.Data
Imports System.Data.OleDb
Imports ADODB
Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum
Imports ADODB.AffectEnum

Module Sk_ModNMaster
    ''' <summary>
    ''' Grid column and row of the cell being edited or acted on. EditNmasterNDetail,
    ''' DeleteNmasterNDetail and SK_NM_UndoNmasteredit set them, the up and down routines move them,
    ''' and the update and cancel routines read them.
    ''' </summary>
    Public Mcol As Object
    Public Mrow As Object
    Public NDsno As Object
    ''' <summary>
    ''' The cell's text as it was when editing began. UpdateNmasterNDetail finds the database record
    ''' by this value rather than by the edited text, and stores it as the undo Previous entry.
    ''' </summary>
    Public Pdetail As Object

    ''' <summary>
    ''' Reloads MSHFlexGrid1 with NMaster phrases, taking the scope from the modifier keys in E. Alt
    ''' lists every phrase, Ctrl lists those saved for form P_Frmname, and otherwise the list holds
    ''' only those for that form and control P_Ctlname.
    ''' </summary>
    Public Function SK_NmasterGrid(ByVal E As System.Windows.Forms.KeyEventArgs, ByVal P_Frmname As String, ByVal P_Ctlname As String) As Long
        On Error Resume Next

        With Sk_FrmNmaster
            .Label1.Text = ""
            With .MSHFlexGrid1
                ' Before loading, sorting is turned off and the grid is cut to a header and one
                ' blank row. A query with no rows therefore leaves a single empty data row rather
                ' than old phrases.
                .Sort = 0
                .Rows = 2
                .Cols = 1
                .FixedRows = 1
            End With

            Dim Rs As New Recordset
            Dim Qry1, Qry2, Qry3 As String

            If E.Alt = True Then
                Qry1 = "Select Ndetail From NMaster order by Ndetail"
                rs.Open(Qry1, G_Con, adOpenDynamic)
                If rs.EOF = False Then
                    .MSHFlexGrid1.Recordset = rs 'Bind The Recordset With Flexgrid
                End If
                If rs IsNot Nothing Then
                    rs.Close()
                End If
            Else
                If E.Control = True Then
                    ' Quotes in the names are doubled so they stay inside the SQL string literal.
                    Qry2 = "Select Ndetail From NMaster Where FName = '" & Replace(P_Frmname, "'", "''") & "' order by Ndetail"
                    rs.Open(Qry2, G_Con, adOpenDynamic)
                    If rs.EOF = False Then
                        .MSHFlexGrid1.Recordset = rs 'Bind The Recordset With Flexgrid
                    End If
                    If rs IsNot Nothing Then
                        rs.Close()
                    End If
                Else
                    Qry3 = "Select Ndetail From NMaster Where FName = '" & Replace(P_Frmname, "'", "''") & "' and LName = '" & Replace(P_Ctlname, "'", "''") & "' order by Ndetail"
                    rs.Open(Qry3, G_Con, adOpenDynamic)
                    If rs.EOF = False Then
                        .MSHFlexGrid1.Recordset = rs 'Bind The Recordset With Flexgrid
                    End If
                    If rs IsNot Nothing Then
                        rs.Close()
                    End If
                End If
            End If

            ' Header text and width are applied after loading, so the column reads N. Detail
            ' whichever query ran.
            .MSHFlexGrid1.ColWidth(0) = 8300
            .MSHFlexGrid1.TextMatrix(0, 0) = "N. Detail"

            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 0
            .MSHFlexGrid1.Sort = 1
            .MSHFlexGrid1.Focus()

            ' The current cell is marked lime. Other routines restore BackColor on it before
            ' marking a new cell, so one cell is lit at a time.
            .MSHFlexGrid1.CellBackColor = Color.Lime

            Qry1 = Nothing
            Qry2 = Nothing
            Qry3 = Nothing
            Rs = Nothing
        End With

    End Function

    ''' <summary>
    ''' Drops the last character of the search text in Label1, trimming it first, so " abc" becomes
    ''' "ab". An empty or all-blank label is left unchanged.
    ''' </summary>
    Public Sub SetnmastersearchText()
        On Error Resume Next

        Dim LB1, x1 As Integer
        With Sk_FrmNmaster
            LB1 = .Label1.Text.Trim.Length
            If LB1 > 0 Then
                x1 = LB1 - 1
                .Label1.Text = Microsoft.VisualBasic.Left(Trim(.Label1.Text), x1)
            End If
        End With

        LB1 = Nothing
        x1 = Nothing
    End Sub

    ''' <summary>
    ''' Key handler for a control on some form. F2 opens the phrase dialog and splices the chosen
    ''' phrase into P_Ctl.Text, and Insert offers to save the text, or part of it, as a phrase for
    ''' this form and control. Every other key only repositions the caret. P_St and P_Sl choose the
    ''' part of the text involved, while P_Tbl, P_Fld, P_Sql and P_Cnn feed the Shift+F2 list.
    ''' </summary>
    Public Function NMasterCall(ByVal E As System.Windows.Forms.KeyEventArgs _
                                , ByVal P_Frm As System.Windows.Forms.Form _
                                , ByVal P_Ctl As System.Windows.Forms.Control _
                                , ByVal P_Cnn As ADODB.Connection _
                                , Optional ByVal P_St As Integer = 0 _
                                , Optional ByVal P_Sl As Long = 0 _
                                , Optional ByVal P_Fld As String = "" _
                                , Optional ByVal P_Tbl As String = "" _
                                , Optional ByVal P_Sql As String = "") As Long

        On Error Resume Next

        Dim Lfname As String = ""
        Dim Lctlname As String = ""

        Dim Rfname, Rctlname As String
        Dim Rb As Integer
        Dim Rs, Pn As String
        Dim Lt, Lx, Rz As Integer
        Dim Rtx, ST1 As String

        If E.KeyCode = Windows.Forms.Keys.F2 Then
            Rfname = P_Frm.Name
            Rctlname = P_Ctl.Name
            With Sk_FrmNmaster

                Lfname = P_Ctl.Text

                ' Shift+F2 fills the grid from P_Tbl and P_Fld, or from P_Sql, through
                ' SK_GetNarration and ticks Check1, instead of reading NMaster.
                If E.Shift = True Then
                    .Check1.Checked = True
                    SK_GetNarration(P_Tbl, P_Fld, P_Cnn, P_Sql)
                Else
                    ' Label11 and Label12 hold the form and control names that
                    ' SK_NM_NdetailCommand uses to rank matching records, so they need to be
                    ' current before the dialog's edit and delete routines run. The Shift+F2
                    ' branch leaves them as they were.
                    .Label11.Text = P_Frm.Name
                    .Label12.Text = P_Ctl.Name
                    ' E is passed on, so Alt or Ctrl held with F2 widens the list.
                    SK_NmasterGrid(E, P_Frm.Name, P_Ctl.Name)
                End If

                SK_Resetgridtext(Sk_FrmNmaster.MSHFlexGrid1, Lfname)

                ' ShowDialog blocks until the dialog is hidden. TextBox1 and the grid are still
                ' read afterwards, and Close is called only after the chosen row has been taken.
                .ShowDialog()

            End With

            ' A positive number in TextBox1 is taken as the sign that a phrase was chosen.
            ' Otherwise the control's text is left alone.
            If Val(Sk_FrmNmaster.TextBox1.Text) > 0 Then
                Rb = Sk_FrmNmaster.MSHFlexGrid1.Row
                Rs = Sk_FrmNmaster.MSHFlexGrid1.TextMatrix(Rb, 0)

                Sk_FrmNmaster.Close()

                If Rs.Trim <> "" Then
                    Lfname = P_Ctl.Text

                    ' The first P_St characters are kept, the next P_Sl are replaced and the rest
                    ' are kept. For example, "ABCDEFG" with P_St 2 and P_Sl 3 gives Lctlname "AB",
                    ' Lx 5, Rz 2 and Rtx "FG", so the result is "AB" & phrase & "FG". With both at
                    ' 0, Rz is the whole length, so the phrase goes before the entire text.
                    Pn = Lfname.Length
                    Lctlname = Microsoft.VisualBasic.Left(Lfname, P_St)

                    Lt = Lctlname.Length
                    Lx = Lt + P_Sl
                    Rz = Pn - Lx

                    ' When P_St plus P_Sl runs past the end of the text, no old text follows the
                    ' phrase.
                    If Rz < 0 Then Rz = 0

                    Rtx = Microsoft.VisualBasic.Right(Lfname, Rz)
                    P_Ctl.Text = Lctlname & Rs & Rtx
                End If

            End If

        ElseIf E.KeyCode = Windows.Forms.Keys.Insert Then
            If P_Ctl.Text.Trim <> "" Then
                ' Mid is 1-based, so here P_St is the position of the first character saved:
                ' "ABCDEFG" with P_St 3 and P_Sl 2 saves "CD". P_Sl 0 saves the whole text.
                If P_Sl = 0 Then
                    ST1 = P_Ctl.Text
                Else
                    ST1 = Mid(P_Ctl.Text, P_St, P_Sl)
                End If
                ' The phrase is saved trimmed, under this form's and this control's names.
                SK_Savenmasterdetail(P_Frm.Name, P_Ctl.Name, ST1.Trim)
            End If
        End If

        ' For a single-line TextBox the caret goes to the end of the text after any key but
        ' Backspace, so typing carries on after an inserted phrase.
        If TypeOf P_Ctl Is System.Windows.Forms.TextBox Then
            Dim LTxB As New TextBox
            LTxB = P_Ctl
            If Not LTxB.Multiline = True And Not E.KeyCode = Windows.Forms.Keys.Back Then LTxB.Select(LTxB.Text.Length, 1)
        End If

        ' Focus goes back to the calling control, which matters once the modal dialog has closed.
        P_Ctl.Focus()

        Lfname = Nothing
        Lctlname = Nothing

        Rfname = Nothing
        Rctlname = Nothing
        Rb = Nothing
        Rs = Nothing
        Pn = Nothing
        Lt = Nothing
        Lx = Nothing
        Rz = Nothing
        Rtx = Nothing
        ST1 = Nothing

    End Function

    ''' <summary>
    ''' Selects and lights the first data row whose column 0 starts with Tx, ignoring case, and
    ''' scrolls that row to the top; for example, Tx "ca" matches "Cash paid". Row 0, the header, is
    ''' skipped. With no match the old highlight is cleared and nothing is lit. An empty Tx matches
    ''' row 1.
    ''' </summary>
    Public Function SK_Resetgridtext1(ByVal Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal Tx As String) As Long
        On Error Resume Next

        ' The cell that is current on entry is reset to the grid's background before the search
        ' moves the selection.
        Tgt.CellBackColor = Tgt.BackColor

        Dim Rw As Integer = Tgt.Rows
        Dim Cl As Integer = 0
        Dim Lg1, Lg2, Lg3, Lg4 As String

        For I = 1 To Rw - 1
            Lg1 = Tx.Trim.Length
            Lg2 = Tgt.TextMatrix(I, Cl)
            Lg3 = Tx
            Lg4 = Microsoft.VisualBasic.Left(Lg2, Lg1)

            If Lg3.ToUpper = Lg4.ToUpper Then
                Tgt.TopRow = I
                Tgt.Row = I
                Tgt.Col = Cl
                Tgt.CellBackColor = Color.Lime

                Exit For
            End If
        Next I

        Rw = Nothing
        Cl = Nothing
        Lg1 = Nothing
        Lg2 = Nothing
        Lg3 = Nothing
        Lg4 = Nothing
    End Function

    ''' <summary>
    ''' After the user answers Yes, stores P_Stx as a new NMaster row for form P_Fname and control
    ''' P_Ctname. It refuses when the text is blank, longer than 80 characters after trimming, or
    ''' already saved for that same form and control. The same phrase may still exist under other
    ''' forms or controls.
    ''' </summary>
    Public Function SK_Savenmasterdetail(ByVal P_Fname As String, ByVal P_Ctname As String, ByVal P_Stx As String) As Long
        On Error Resume Next

        Dim Rc As MsgBoxResult
        Rc = MsgBox("Save To Word Master ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        Dim Rx As Integer
        Dim Sno As String
        Dim Rfld As String
        Dim Lc As String
        Dim Stx As String

        If Rc = MsgBoxResult.Yes Then
            If P_Stx.Trim = "" Then
                MsgBox("Please Enter Ndetail ??? ", MsgBoxStyle.Information)
            Else
                If P_Stx.Trim.Length > 80 Then
                    Lc = P_Stx.Trim.Length
                    MsgBox("Ndetail Cannot be more than 80 Characters ???" & vbCrLf & "No. Of Characters Entered : " & Lc)
                Else
                    Dim Rs As New Recordset

                    ' The stored text is compared trimmed, so " Rent" already on file counts as a
                    ' duplicate of "Rent".
                    Stx = "Select * from Nmaster Where Ltrim(Rtrim(NDetail)) = '" & Replace(P_Stx, "'", "''") & "' and FName = '" & Replace(P_Fname, "'", "''") & "' and LName = '" & Replace(P_Ctname, "'", "''") & "'"

                    ' A static cursor makes RecordCount hold the real count, and the pessimistic
                    ' lock allows AddNew on this same recordset.
                    Rs.Open(Stx, G_Con, adOpenStatic, adLockPessimistic)
                    Rx = Rs.RecordCount

                    If Rx = "0" Then
                        ' The new serial comes from SK_NewMultiIntSNo for the Sno column of
                        ' Nmaster, and the row is added with it.
                        Sno = SK_NewMultiIntSNo("Sno", "Nmaster", G_Con, "", "")
                        Rs.AddNew()
                        Rs.Fields("Sno").Value = Sno
                        Rs.Fields("Ndetail").Value = P_Stx
                        Rs.Fields("Fname").Value = P_Fname
                        Rs.Fields("Lname").Value = P_Ctname
                        Rs.Update()

                        Rfld = "Nmaster" & Sno
                    Else
                        MsgBox("Duplicate Ndetail Not Allowed ???", MsgBoxStyle.Information)
                    End If
                    If Rs IsNot Nothing Then
                        Rs.Close()
                    End If
                End If
            End If
        End If

        Rc = Nothing
        Rx = Nothing
        Sno = Nothing
        Rfld = Nothing
        Lc = Nothing
        Stx = Nothing

    End Function
    ''' <summary>
    ''' Starts in-place editing of the current grid cell. It records the cell's position in Mrow and
    ''' Mcol and its text in Pdetail, then lays Text2 over the cell holding that text.
    ''' </summary>
    Public Sub EditNmasterNDetail()
        On Error Resume Next

        With Sk_FrmNmaster
            Mcol = .MSHFlexGrid1.Col
            Mrow = .MSHFlexGrid1.Row
            Pdetail = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)

            .Text2.Visible = True
            ' Cell geometry is read in twips and converted to pixels. The +100 and +40 twip
            ' offsets move the box down and to the right of the cell's corner.
            .Text2.Top = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellTop + 100)
            .Text2.Left = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellLeft + 40)
            .Text2.Height = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellHeight)
            .Text2.Width = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellWidth)
            .Text2.Text = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)
            .Text2.Visible = True
            .Text2.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Commits the Text2 editor. An empty box offers to delete the phrase Pdetail. Otherwise the
    ''' record found by Pdetail takes Text2's text, and the old and new text are saved as undo
    ''' entries for this row. Relies on Mrow, Mcol and Pdetail from EditNmasterNDetail, the up and
    ''' down routines or SK_NM_UndoNmasteredit.
    ''' </summary>
    Public Sub UpdateNmasterNDetail()
        On Error Resume Next

        With Sk_FrmNmaster
            Dim Rs As New Recordset
            Dim Rc As MsgBoxResult
            Dim Rb, LD, LB As Integer
            Dim Lg, Fname, Lname, Iq, Qry, Hd As String
            Dim Nw As String

            ' Only an exactly empty box means delete. A box holding only spaces goes to the length
            ' check and is saved.
            If .Text2.Text = "" Then
                Rc = MsgBox("Would You Like To Delete ???" & Chr(13) & "Ndetail : " & Pdetail & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If Rc = MsgBoxResult.Yes Then
                    ' The record of this list's form and control goes first, so a phrase that
                    ' other controls share is deleted from this list only.
                    ' 3 is adOpenStatic and 2 is adLockPessimistic. A static cursor lets
                    ' RecordCount give the real count.
                    Rs.Open(SK_NM_NdetailCommand(Pdetail.ToString.Trim), , 3, 2)
                    Rb = Rs.RecordCount
                    If Rb > 0 Then
                        ' Only the first, best-ranked record is deleted, even when the same phrase
                        ' matches several.
                        Rs.Delete()

                        ' Rows after Mrow move up one and the last row is dropped. With Rows 5 and
                        ' Mrow 2, rows 3 and 4 copy into rows 2 and 3 and Rows becomes 4. Deleting
                        ' the last row copies nothing.
                        LD = .MSHFlexGrid1.Rows
                        LB = Mrow
                        While LB <> LD - 1
                            .MSHFlexGrid1.TextMatrix(LB, 0) = .MSHFlexGrid1.TextMatrix(LB + 1, 0)
                            LB = LB + 1
                        End While
                        .MSHFlexGrid1.Rows = LD - 1
                        .Text2.Visible = False
                        .MSHFlexGrid1.Col = Mcol
                        .MSHFlexGrid1.Row = Mrow
                        ' The old cell's highlight is cleared, then the selection goes to the
                        ' first data row and that cell is lit.
                        .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColor
                        .MSHFlexGrid1.Focus()
                        .MSHFlexGrid1.Col = 0
                        .MSHFlexGrid1.Row = 1
                        .MSHFlexGrid1.CellBackColor = Color.Lime
                    End If

                    If Rs IsNot Nothing Then
                        Rs.Close()
                    End If
                End If
            Else
                ' Length is checked on the trimmed text, but the untrimmed Text2 text is what gets
                ' stored.
                Lg = .Text2.Text.Trim.Length
                If Val(Lg) > 80 Then
                    MsgBox("Ndetail Cannot be more than 80 Characters" & vbCrLf & "No. Of Characters Entered : " & Lg)
                    .Text2.Focus()
                Else
                    Rs.Open(SK_NM_NdetailCommand(Pdetail.ToString.Trim), , adOpenStatic, adLockPessimistic)
                    Rb = Rs.RecordCount
                    If Rb > 0 Then
                        ' The matched record's FName and LName, empty when null, form the undo
                        ' keys. Lg is reused to hold LName.
                        If Not IsDBNull(Rs.Fields("Fname").Value) Then
                            Fname = Rs.Fields("Fname").Value
                        Else
                            Fname = ""
                        End If

                        If Not IsDBNull(Rs.Fields("Lname").Value) Then
                            Lg = Rs.Fields("Lname").Value
                        Else
                            Lg = ""
                        End If

                        Rs.Fields("Ndetail").Value = .Text2.Text
                        Rs.UpdateBatch(adAffectCurrent)
                        Rs.UpdateBatch(adAffectCurrent)

                        ' The keys join the grid row to FName and LName. Row 3, form FrmA and
                        ' control Txt1 give Row3FrmATxt1, Previous3FrmATxt1 and Now3FrmATxt1.
                        ' Because the keys follow the row position, a later edit at the same row
                        ' replaces them.
                        Lname = "Previous" & Mrow & Fname & Lg
                        Nw = "Now" & Mrow & Fname & Lg
                        Iq = "Row" & Mrow & Fname & Lg

                        ' These entries go to the per-user VB application settings store.
                        ' DeleteNmasterNDetail removes them and SK_NM_UndoNmasteredit reads them.
                        SaveSetting("NMasterdetail", "Saved", Iq, "Yes")
                        SaveSetting("NMasterdetail", "NMEdit", Lname, Pdetail)
                        SaveSetting("NMasterdetail", "NMEdit", Nw, .Text2.Text)

                        ' The grid cell is updated in place rather than reloaded, so the row order
                        ' stays as it was.
                        .MSHFlexGrid1.TextMatrix(Mrow, Mcol) = .Text2.Text
                        .Text2.Visible = False
                        .MSHFlexGrid1.Focus()
                        .MSHFlexGrid1.Col = Mcol
                        .MSHFlexGrid1.Row = Mrow
                    End If

                    If Rs IsNot Nothing Then
                        Rs.Close()
                    End If
                End If
            End If

            Rc = Nothing
            Rb = Nothing
            LD = Nothing
            LB = Nothing
            Lg = Nothing
            Fname = Nothing
            Lname = Nothing
            Iq = Nothing
            Qry = Nothing
            Hd = Nothing
            Rs = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Leaves edit mode without saving: Text2 is hidden, its text is ignored, and the selection
    ''' goes back to Mrow and Mcol.
    ''' </summary>
    Public Sub CancelupdateNmasterNDetail()
        On Error Resume Next

        With Sk_FrmNmaster
            .Text2.Visible = False
            .MSHFlexGrid1.Focus()
            .MSHFlexGrid1.Col = Mcol
            .MSHFlexGrid1.Row = Mrow
        End With
    End Sub

    ''' <summary>
    ''' Moves the editor to the next row without saving what was typed. The highlight moves down,
    ''' Pdetail takes the new cell's text and Text2 is reloaded over that cell. At the last row
    ''' nothing happens.
    ''' </summary>
    Public Sub EditdownNmasterNdetail()
        On Error Resume Next

        With Sk_FrmNmaster
            Dim Rw As Integer = .MSHFlexGrid1.Rows
            If Mrow < Rw - 1 Then
                .MSHFlexGrid1.Col = Mcol
                .MSHFlexGrid1.Row = Mrow
                .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColor
                Mcol = Mcol
                Mrow = Mrow + 1
                Pdetail = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)
                .MSHFlexGrid1.Col = Mcol
                .MSHFlexGrid1.Row = Mrow
                .MSHFlexGrid1.CellBackColor = Color.Lime
                .Text2.Top = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellTop + 100)
                .Text2.Left = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellLeft + 40)
                .Text2.Height = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellHeight)
                .Text2.Width = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellWidth)
                .Text2.Text = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)
                .MSHFlexGrid1.Focus()
                .Text2.Focus()
            End If
            Rw = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Works like the downward move but toward the top. It stops at row 1 because row 0 is the
    ''' fixed header.
    ''' </summary>
    Public Sub EditUpNmasterNdetail()
        On Error Resume Next
        With Sk_FrmNmaster
            If Mrow > 1 Then
                .MSHFlexGrid1.Col = Mcol
                .MSHFlexGrid1.Row = Mrow
                .MSHFlexGrid1.CellBackColor = .MSHFlexGrid1.BackColor
                Mcol = Mcol
                Mrow = Mrow - 1
                Pdetail = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)
                .MSHFlexGrid1.Col = Mcol
                .MSHFlexGrid1.Row = Mrow
                .MSHFlexGrid1.CellBackColor = Color.Lime
                .Text2.Top = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellTop + 100)
                .Text2.Left = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellLeft + 40)
                .Text2.Height = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellHeight)
                .Text2.Width = VB6.TwipsToPixelsX(.MSHFlexGrid1.CellWidth)
                .Text2.Text = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)
                .MSHFlexGrid1.Focus()
                .Text2.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes the phrase in the grid's current cell after confirmation. It removes the phrase's
    ''' database record and any undo entries for the row, then closes the gap in the grid.
    ''' </summary>
    Public Sub DeleteNmasterNDetail()
        On Error Resume Next

        With Sk_FrmNmaster
            Dim Qry, DelQry, Fname, Lname, Hd, Iq, Thisserial, Thisrowfname As String
            Dim Nw As String

            Fname = ""
            Lname = ""

            Mrow = .MSHFlexGrid1.Row
            Mcol = .MSHFlexGrid1.Col
            Dim PX As String
            PX = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)

            Dim Rb, LD As Integer

            Dim Rs As New Recordset
            ' This first lookup is read-only. It only supplies FName and LName, so the undo keys
            ' match those written by UpdateNmasterNDetail, which finds its record in the same way.
            Rs.Open(SK_NM_NdetailCommand(PX.Trim), , adOpenStatic)
            Rb = Rs.RecordCount
            If Rb > 0 Then

                If Not IsDBNull(Rs.Fields("Fname").Value) Then
                    Fname = Rs.Fields("Fname").Value
                Else
                    Fname = ""
                End If

                If Not IsDBNull(Rs.Fields("Lname").Value) Then
                    Lname = Rs.Fields("Lname").Value
                Else
                    Lname = ""
                End If
            End If

            If Rs IsNot Nothing Then
                Rs.Close()
            End If

            Hd = "Previous" & Mrow & Fname & Lname
            Nw = "Now" & Mrow & Fname & Lname
            Thisrowfname = "Row" & Mrow & Fname & Lname

            ' Undo entries for the row are removed only once the user confirms the delete.
            Thisserial = GetSetting("NMasterdetail", "Saved", Thisrowfname, "No")

            Dim Rw As Integer = .MSHFlexGrid1.Row
            LD = .MSHFlexGrid1.Rows

            If Rw > 0 Then
                ' PX is reused for the message box result, and 6 is the Yes result.
                PX = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If PX = 6 Then
                    If Thisserial = "Yes" Then
                        DeleteSetting("NMasterdetail", "Saved", Thisrowfname)
                        DeleteSetting("NMasterdetail", "NMEdit", Hd)
                        DeleteSetting("NMasterdetail", "NMEdit", Nw)
                    End If

                    Iq = .MSHFlexGrid1.TextMatrix(Rw, 0)

                    ' The record is reopened with the lockable cursor so that the best-ranked
                    ' match can be deleted.
                    Rs.Open(SK_NM_NdetailCommand(Iq.Trim), , 3, 2)
                    Rb = Rs.RecordCount
                    If Rb > 0 Then
                        Rs.Delete()
                    End If
                    If Rs IsNot Nothing Then
                        Rs.Close()
                    End If

                    LD = .MSHFlexGrid1.Rows
                    ' The same row shift as in UpdateNmasterNDetail, starting at the deleted row.
                    While Rw <> LD - 1
                        .MSHFlexGrid1.TextMatrix(Rw, 0) = .MSHFlexGrid1.TextMatrix(Rw + 1, 0)
                        Rw = Rw + 1
                    End While
                    .MSHFlexGrid1.Rows = LD - 1
                End If

            End If

            Fname = Nothing
            Lname = Nothing
            Rs = Nothing
            PX = Nothing
            Rb = Nothing
            Hd = Nothing
            LD = Nothing
            Thisrowfname = Nothing
            Thisserial = Nothing
            Rw = Nothing
            Iq = Nothing
            Qry = Nothing
            DelQry = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Reverts the last saved edit of the current row. It reads the row's undo entries and runs
    ''' UpdateNmasterNDetail with Pdetail set to the current text and Text2 set to the previous
    ''' text. That update saves the entries again with old and new swapped, so a second undo
    ''' reapplies the edit.
    ''' </summary>
    Public Sub SK_NM_UndoNmasteredit()
        ' There is no On Error handler here, so a failing lookup raises to the caller, unlike the
        ' other routines in this module.
        Dim Rb As Integer

        Dim Qry, Fname, Lname, Hd, Thisserial, Thisrowfname As String

        With Sk_FrmNmaster

            ' Mrow and Mcol are set here because UpdateNmasterNDetail writes back to that cell.
            Mrow = .MSHFlexGrid1.Row
            Mcol = .MSHFlexGrid1.Col
            Dim PX As String
            PX = .MSHFlexGrid1.TextMatrix(Mrow, Mcol)

            Dim Rs As New Recordset
            Rs.Open(SK_NM_NdetailCommand(PX.Trim), , adOpenStatic)
            Rb = Rs.RecordCount

            If Rb > 0 Then
                If Not IsDBNull(Rs.Fields("Fname").Value) Then
                    Fname = Rs.Fields("Fname").Value
                Else
                    Fname = ""
                End If

                If Not IsDBNull(Rs.Fields("Lname").Value) Then
                    Lname = Rs.Fields("Lname").Value
                Else
                    Lname = ""
                End If
            End If

            If Rs IsNot Nothing Then
                Rs.Close()
            End If

            Hd = "Previous" & Mrow & Fname & Lname
            Dim LD As String = "Now" & Mrow & Fname & Lname
            Thisrowfname = "Row" & Mrow & Fname & Lname

            ' A missing Saved entry reads as "No", the default given here.
            Thisserial = GetSetting("NMasterdetail", "Saved", Thisrowfname, "No")

            If Thisserial = "No" Then
                MsgBox("Not Any Previous Edit Exists For Undo ???")
            Else
                Pdetail = GetSetting("NMasterdetail", "NMEdit", LD, "")
                ' If the Previous entry were missing, Text2 would be empty and
                ' UpdateNmasterNDetail would offer a delete instead.
                .Text2.Text = GetSetting("NMasterdetail", "NMEdit", Hd, "")

                UpdateNmasterNDetail()
            End If

            PX = Nothing
            Qry = Nothing
            Rb = Nothing
            Fname = Nothing
            Lname = Nothing
            Hd = Nothing
            LD = Nothing
            Thisrowfname = Nothing
            Thisserial = Nothing
            Rs = Nothing
        End With
    End Sub

    ''' <summary>
    ''' A command for the NMaster records whose trimmed NDetail is P_Ndetail. Those saved for the
    ''' form and control the list was opened for (Label11, Label12) come first, then the form's, so
    ''' a phrase that several controls share is found as this list's own record.
    ''' </summary>
    Private Function SK_NM_NdetailCommand(ByVal P_Ndetail As String) As ADODB.Command
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = G_Con
        ' Rank example: a record for this form and this control scores 0+0 = 0, this form only 0+1
        ' = 1, this control only 2+0 = 2, and neither 3. Ascending order puts the lowest score
        ' first.
        Cmd.CommandText = "Select * From NMaster Where ltrim(rtrim(NDetail)) = ? Order By IIf(FName = ?, 0, 2) + IIf(LName = ?, 0, 1)"
        ' ADO binds these parameters by position, so they are appended in the order of the ?
        ' marks.
        Cmd.Parameters.Append(Cmd.CreateParameter("NDetail", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, P_Ndetail))
        Cmd.Parameters.Append(Cmd.CreateParameter("FName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Sk_FrmNmaster.Label11.Text))
        Cmd.Parameters.Append(Cmd.CreateParameter("LName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Sk_FrmNmaster.Label12.Text))
        Return Cmd
    End Function

    ''' <summary>
    ''' Fills MSHFlexGrid1 for the phrase dialog from another source: P_Sql as given, or otherwise
    ''' the non-null values of field P_Fld in table P_Tbl, sorted by that field.
    ''' </summary>
    Public Function SK_GetNarration(ByVal P_Tbl As String, ByVal P_Fld As String, ByVal P_Cnn As Connection, Optional ByVal P_Sql As String = "") As Long
        On Error Resume Next

        Dim Quer, Lg, Aq, Zs, Quec, Qudist As String

        With Sk_FrmNmaster

            .Label1.Text = ""
            With .MSHFlexGrid1
                .Sort = 0
                .Rows = 2
                .Cols = 1
                .FixedRows = 1
            End With

            Dim Rs As New Recordset

            ' When P_Sql is given it is used as it stands, and P_Tbl and P_Fld are not used.
            If P_Sql.Trim <> "" Then
                Rs.Open(P_Sql, P_Cnn, adOpenDynamic)
            Else
                Quer = "Select * From " & P_Tbl
                ' The whole table is opened only to read the field's type, then closed.
                Rs.Open(Quer, P_Cnn, 3)

                ' Brackets around P_Fld are stripped for the Fields lookup but kept in the SQL.
                ' "[Narr Text]" gives Lg 11, then "[Narr Text" with Lg 10, then "Narr Text".
                If Microsoft.VisualBasic.Left(P_Fld, 1) = "[" Then
                    Lg = P_Fld.Trim.Length
                    Aq = Microsoft.VisualBasic.Left(P_Fld, Lg - 1)
                    Lg = Aq.Trim.Length
                    Aq = Microsoft.VisualBasic.Right(Aq, Lg - 1)
                Else
                    Aq = P_Fld
                End If

                Zs = Rs.Fields(Aq & "").Type

                If Rs IsNot Nothing Then
                    Rs.Close()
                End If

                ' 203 is ADO's adLongVarWChar, a long text type. Such a field is listed without
                ' Distinct, so repeated values appear more than once, while any other type lists
                ' each value once.
                If Zs = 203 Then
                    Quec = "Select " & P_Fld & " from " & P_Tbl & " Where " & P_Fld & " is not null order By " & P_Fld & ""
                    Rs.Open(Quec, P_Cnn, 3)
                Else
                    Qudist = "Select Distinct " & P_Fld & " from " & P_Tbl & " Where " & P_Fld & " is not null order By " & P_Fld & ""
                    Rs.Open(Qudist, P_Cnn, adOpenDynamic)
                End If

            End If

            If Rs.EOF = False Then
                .MSHFlexGrid1.Recordset = Rs 'Bind The Recordset With Flexgrid
            End If

            If Rs IsNot Nothing Then
                Rs.Close()
            End If

            ' Same header and layout as SK_NmasterGrid, but without moving focus to the grid.
            .MSHFlexGrid1.ColWidth(0) = 8300
            .MSHFlexGrid1.TextMatrix(0, 0) = "N. Detail"

            .MSHFlexGrid1.FixedRows = 1
            .MSHFlexGrid1.FixedCols = 0
            .MSHFlexGrid1.Sort = 1
            .MSHFlexGrid1.CellBackColor = Color.Lime

            Lg = Nothing
            Aq = Nothing
            Zs = Nothing
            Quer = Nothing
            Quec = Nothing
            Qudist = Nothing

            Rs = Nothing

        End With
    End Function

    ''' <summary>
    ''' Finds the next cell of P_Tgt that contains P_Text, ignoring case and surrounding blanks. The
    ''' search starts at the row in P_Rbox and the column in P_Cbox, and it writes back where the
    ''' following search should start.
    ''' </summary>
    Public Function SK_SearchInGrid(ByVal P_Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal P_Text As String _
                                    , ByVal P_Rbox As System.Windows.Forms.TextBox _
                                    , Optional ByVal P_Cbox As System.Windows.Forms.TextBox = Nothing) As Long
        On Error Resume Next

        P_Tgt.CellBackColor = P_Tgt.BackColor

        Dim R1, C1 As Integer

        R1 = Val(P_Rbox.Text)
        C1 = Val(P_Cbox.Text)
        Dim Rf1, Cf1 As Integer

        If R1 > 0 Then
            Rf1 = R1
        Else
            Rf1 = 0
        End If

        If C1 > 0 Then
            Cf1 = C1
        Else
            Cf1 = 0
        End If

        Dim T1, C3, C4 As String
        Dim Nx As Integer
        Dim Tx As String

        ' The starting row is scanned from column Cf1 and later rows from column 0. A start at
        ' row 0 includes the fixed header row.
        For J = Rf1 To P_Tgt.Rows - 1
            For I = Cf1 To P_Tgt.Cols - 1
                T1 = P_Tgt.TextMatrix(J, I)
                C3 = T1.Trim.Length
                C4 = P_Text.Trim.Length
                ' Every start position in the trimmed cell is tried, so cell "Cash paid" with
                ' P_Text "pa" matches at Nx 6. An empty P_Text matches the first cell that is not
                ' blank.
                For Nx = 1 To C3
                    Tx = Mid(T1.Trim, Nx, C4)
                    If Tx.Trim.ToUpper = P_Text.Trim.ToUpper Then
                        ' The next start is the following column, or column 0 of the next row
                        ' after the last column. A match at row 4 in the last column stores row 5
                        ' and column 0.
                        If I = P_Tgt.Cols - 1 Then
                            P_Rbox.Text = J + 1
                            P_Cbox.Text = 0
                        Else
                            P_Rbox.Text = J
                            P_Cbox.Text = I + 1
                        End If
                        P_Tgt.TopRow = J
                        P_Tgt.Row = J
                        P_Tgt.Col = I
                        P_Tgt.CellBackColor = Color.Lime
                        Beep()
                        Exit Function
                    End If
                Next Nx
            Next I
            Cf1 = 0
        Next J

        ' With no match, the current cell, cleared at the start, is lit again, and both boxes keep
        ' their old values.
        P_Tgt.CellBackColor = Color.Lime
        Beep()

        R1 = Nothing
        C1 = Nothing
        Rf1 = Nothing
        Cf1 = Nothing

        T1 = Nothing
        C3 = Nothing
        C4 = Nothing
        Nx = Nothing
        Tx = Nothing
    End Function

End Module
