' Lets the user choose the order of ten field labels and shows each label's position number. It
' keeps that order as one row in the Parameter2 table under the name PACKSETTAB. On load,
' readsetTab fills the numbered labels from the stored comma list. The default button writes 1 to
' 10 into the labels, while the customise button blanks and enables them so that each click goes
' through setTab and takes the next number. Accept then writes the numbers through acceptsettab on
' the shared G_Con connection, replacing any earlier row, and the fields Tb and maxsize carry the
' numbering state between clicks and must be reset before each new round.
Option Compare Text
Imports ADODB
Public Class Packplan
    ''' <summary>
    ''' Count of labels numbered so far in the current round; setTab gives the next clicked label Tb
    ''' + 1, and the customise, default and closing paths set it back to 0.
    ''' </summary>
    Dim Tb As Integer = 0
    ''' <summary>
    ''' Upper limit for Tb. While it is 0, as at start and after closing, setTab sees Tb &gt; -1,
    ''' resets and numbers nothing, so a setting button must set it to 11 first.
    ''' </summary>
    Dim maxsize As Integer = 0
    ''' <summary>
    ''' Gives the clicked label the next number in the round and colours it lime to show it has been
    ''' set.
    ''' </summary>
    Public Sub setTab(ByVal obj As Label)
        On Error Resume Next
        ' With maxsize 11, Tb runs 0 to 10 and labels get 1 to 11. The click after Tb reaches 11
        ' only resets Tb to 0 and numbers nothing, so the following click starts again at 1.
        If Tb > maxsize - 1 Then Tb = 0 : Exit Sub
        ' Numbers start at 1, so the first field clicked gets 1. Clicking a field again overwrites
        ' its number, and nothing stops two fields
        ' sharing a number.
        obj.Text = (Tb + 1).ToString
        ' The text just written is at least 1, so this test passes and the label turns lime.
        If Val(obj.Text) >= 0 Then obj.BackColor = Color.Lime
        Tb = Tb + 1
    End Sub

    ''' <summary>
    ''' The four buttons share one colour scheme: orange while focused, lime otherwise.
    ''' </summary>
    Private Sub btnsettab_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettab1.GotFocus
        On Error Resume Next
        btnsettab1.BackColor = Color.Orange
    End Sub

    Private Sub btnsettab_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettab1.LostFocus
        On Error Resume Next
        btnsettab1.BackColor = Color.Lime
    End Sub

    Private Sub btnaccept_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaccept1.GotFocus
        On Error Resume Next
        btnaccept1.BackColor = Color.Orange
    End Sub

    Private Sub btnaccept_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaccept1.LostFocus
        On Error Resume Next
        btnaccept1.BackColor = Color.Lime
    End Sub

    Private Sub btnclose_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose1.GotFocus
        On Error Resume Next
        btnclose1.BackColor = Color.Orange
    End Sub

    Private Sub btnclose_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose1.LostFocus
        On Error Resume Next
        btnclose1.BackColor = Color.Lime
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose1.Click
        On Error Resume Next
        Dim VBMsgResult As MsgBoxResult
        VBMsgResult = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If VBMsgResult = MsgBoxResult.Yes Then
            Me.Close()
        End If
        VBMsgResult = Nothing
    End Sub

    Private Sub Packplan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Alt+R asks the same close question as the close button.
        If e.Alt = True Then
            Select Case e.KeyCode
                Case Keys.R
                    btnclose_Click(sender, EventArgs.Empty)
            End Select
        End If
    End Sub

    Private Sub Packplan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The stored order is read before the other labels are disabled; the labels without the 1
        ' suffix are separate controls from the numbered ones that readsetTab fills.
        readsetTab()
        lblmrp.Enabled = False
        lblsalerate.Enabled = False
        lblquantity.Enabled = False
        lblfreeqty.Enabled = False
        lblrpl.Enabled = False
        lbldiscount.Enabled = False
        lblbatchtoprint.Enabled = False
        lbltaxplan.Enabled = False
        lblgodown.Enabled = False
        lblsaletout.Enabled = False
    End Sub

    Function asOpenDB(ByVal G_Con As Connection) As Connection
        On Error Resume Next
        ' State 1 is the open state in ADO, so an open connection is closed before a new one
        ' replaces it.
        If G_Con.State = 1 Then G_Con.Close()
        ' The value in File gets .mdb appended, so it must be given without the extension; the
        ' finished string is also kept in ADOStrcnn.
        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ".mdb;Persist Security Info=False"
        ' G_Con is passed ByVal, so assigning a new Connection changes only the local copy;
        ' callers see the new connection only through the return value.
        G_Con = New Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function

    Function asCloseDB(ByVal G_Con As Object) As Connection
        On Error Resume Next
        Return G_Con
    End Function

    Private Sub btnaccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaccept1.Click
        On Error Resume Next
        Dim VBMsgResult As MsgBoxResult
        VBMsgResult = MsgBox("Accept ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        ' Saving comes first, then the numbered labels are disabled and reset to pale green, so
        ' the next round needs a setting button again.
        If VBMsgResult = MsgBoxResult.Yes Then
            acceptsettab()
            dNctroldisable()
            cleartab()

            lblmrp1.Enabled = False
            lblsalerate1.Enabled = False
            lblquantity1.Enabled = False
            lblfreeqty1.Enabled = False
            lblrpl1.Enabled = False
            lbldiscount1.Enabled = False
            lblbatchtoprint1.Enabled = False
            lbltaxplan1.Enabled = False
            lblgodown1.Enabled = False
            lblsaletout1.Enabled = False
        End If
        VBMsgResult = Nothing
    End Sub

    Private Sub btnsettab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettab1.Click
        On Error Resume Next
        Dim VBMsgResult As MsgBoxResult
        VBMsgResult = MsgBox("Default Tab Settings ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If VBMsgResult = MsgBoxResult.Yes Then
            ' Only fills the default numbers 1 to 10 on screen; nothing is stored until Accept
            ' runs acceptsettab.
            Tb = 0
            ' The labels stay disabled here, so clicks do not reach setTab and the defaults cannot
            ' be changed by hand.
            dNctroldisable()
            cleartab()
            settabno()
            btnaccept1.Focus()

        End If
        VBMsgResult = Nothing
    End Sub

    ''' <summary>
    ''' Pale green matches the colour readsetTab gives numbered labels, undoing the lime that setTab
    ''' applies.
    ''' </summary>
    Public Sub cleartab()
        On Error Resume Next
        lblmrp1.BackColor = Color.FromArgb(192, 255, 192)
        lblsalerate1.BackColor = Color.FromArgb(192, 255, 192)
        lblquantity1.BackColor = Color.FromArgb(192, 255, 192)
        lblfreeqty1.BackColor = Color.FromArgb(192, 255, 192)
        lblrpl1.BackColor = Color.FromArgb(192, 255, 192)
        lbldiscount1.BackColor = Color.FromArgb(192, 255, 192)
        lblbatchtoprint1.BackColor = Color.FromArgb(192, 255, 192)
        lbltaxplan1.BackColor = Color.FromArgb(192, 255, 192)
        lblgodown1.BackColor = Color.FromArgb(192, 255, 192)
        lblsaletout1.BackColor = Color.FromArgb(192, 255, 192)

    End Sub

    ''' <summary>
    ''' Saves the current label numbers as the single PACKSETTAB row, as two comma lists in one
    ''' fixed field order.
    ''' </summary>
    Public Sub acceptsettab()
        On Error Resume Next
        Dim L As String, M As String, sql As String
        L = "" : sql = ""
        ' The order is MRP, sale rate, quantity, free quantity, RPL, discount, saletout, batch to
        ' print, tax plan, godown. readsetTab reads positions 0 to 9 in this same order, so a
        ' change here needs the same change there. With the defaults, L is 1,2,3,4,5,6,7,8,9,10.
        L = lblmrp1.Text & "," & lblsalerate1.Text & "," & lblquantity1.Text & "," & lblfreeqty1.Text & "," & _
        lblrpl1.Text & "," & lbldiscount1.Text & "," & lblsaletout1.Text & "," & lblbatchtoprint1.Text & _
        "," & lbltaxplan1.Text & "," & lblgodown1.Text & ""

        ' Each number is shifted by 35 before joining, so the defaults give
        ' 36,37,38,39,40,41,42,43,44,45. A blank label, for which Val gives 0, gives 35.
        M = Val(Val(lblmrp1.Text) + 35) & "," & Val(Val(lblsalerate1.Text) + 35) & "," & Val(Val(lblquantity1.Text) + 35) & "," & Val(Val(lblfreeqty1.Text) + 35) & "," & Val(Val(lblrpl1.Text) + 35) & "," & _
        Val(Val(lbldiscount1.Text) + 35) & "," & Val(Val(lblsaletout1.Text) + 35) & "," & Val(Val(lblbatchtoprint1.Text) + 35) & "," & Val(Val(lbltaxplan1.Text) + 35) & "," & Val(Val(lblgodown1.Text) + 35) & ""

        ' Removing earlier PACKSETTAB rows first leaves only the row inserted next, which carries
        ' FieldValue1 = 1 as readsetTab requires.
        sql = "delete *  from Parameter2 where UCase(FieldName1)=UCASE('PACKSETTAB')"
        G_Con.Execute(sql)
        sql = ""
        ' L goes to FIELDVALUE3, which readsetTab reads back; M goes to FiledUsedName.
        sql = "insert into parameter2(FieldName1,FieldValue1,FIELDVALUE3,FiledUsedName)values('PACKSETTAB',1,'" & L & "','" & M & "')"
        G_Con.Execute(sql)
        M = Nothing
        sql = Nothing
        L = Nothing
    End Sub

    Public Sub settabno()
        On Error Resume Next
        ' Same position order that acceptsettab writes and readsetTab reads, with saletout at 7
        ' ahead of batch to print at 8; the integers become label text by implicit conversion.
        lblmrp1.Text = 1
        lblsalerate1.Text = 2
        lblquantity1.Text = 3
        lblfreeqty1.Text = 4
        lblrpl1.Text = 5
        lbldiscount1.Text = 6
        lblsaletout1.Text = 7
        lblbatchtoprint1.Text = 8
        lbltaxplan1.Text = 9
        lblgodown1.Text = 10
        maxsize = 11
        ' Restores the accept caption with its Alt+A access key.
        btnaccept1.Text = "&Accept"
    End Sub

    ''' <summary>
    ''' Each numbered label's click handler passes the label itself to setTab, which relies on
    ''' sender being that Label.
    ''' </summary>
    Private Sub lblmrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblmrp1.Click
        On Error Resume Next
        setTab(sender)
    End Sub

    Private Sub lblquantity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblquantity1.Click
        On Error Resume Next
        setTab(sender)
    End Sub

    Private Sub lblrpl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblrpl1.Click
        On Error Resume Next
        setTab(sender)
    End Sub

    Private Sub lblbatchtoprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblbatchtoprint1.Click
        On Error Resume Next
        setTab(sender)
    End Sub

    Private Sub lblgodown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblgodown1.Click
        On Error Resume Next
        setTab(sender)
    End Sub

    Private Sub lblsalerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblsalerate1.Click
        On Error Resume Next
        setTab(sender)
    End Sub

    Private Sub lblfreeqty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblfreeqty1.Click
        On Error Resume Next
        setTab(sender)
    End Sub

    Private Sub lbldiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbldiscount1.Click
        On Error Resume Next
        setTab(sender)
    End Sub
    Private Sub lbltaxplan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbltaxplan1.Click
        On Error Resume Next
        setTab(sender)
    End Sub
    ''' <summary>
    ''' Loads the stored order into the numbered labels and colours each label that holds a positive
    ''' number pale green.
    ''' </summary>
    Public Sub readsetTab()
        On Error Resume Next
        Dim Red As Integer, Ref_Str() As String, MRP As String, SALERATE As String, QUANTITY As String, FREEQTY As String, RPL As String, DISC As String
        Dim SALETOUT As String, BATCHTOPRINT As String, TAXPLAN As String, GODOWN As String, SETTAB As String

        Dim Red1 As New ADODB.Recordset, SQL As String
        SQL = "Select *  from Parameter2 where Ucase(FieldName1)='PACKSETTAB' and FieldValue1=1"
        ' A static cursor is used so RecordCount gives a real count; with no matching row the
        ' labels keep their current text.
        Red1.Open(SQL, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic) : Red = Red1.RecordCount
        If Red > 0 Then
            If Not IsDBNull(Red1.Fields("FIELDVALUE3").Value) Then SETTAB = Red1.Fields("FIELDVALUE3").Value Else SETTAB = ""
            ' If the stored list has fewer than ten items, the reads past its end fail and On
            ' Error Resume Next skips those lines, so those labels keep their earlier text.
            Ref_Str = Split(SETTAB, ",")
            MRP = Ref_Str(0) : lblmrp1.Text = MRP
            SALERATE = Ref_Str(1) : lblsalerate1.Text = SALERATE
            QUANTITY = Ref_Str(2) : lblquantity1.Text = QUANTITY
            FREEQTY = Ref_Str(3) : lblfreeqty1.Text = FREEQTY
            RPL = Ref_Str(4) : lblrpl1.Text = RPL
            DISC = Ref_Str(5) : lbldiscount1.Text = DISC
            SALETOUT = Ref_Str(6) : lblsaletout1.Text = SALETOUT
            BATCHTOPRINT = Ref_Str(7) : lblbatchtoprint1.Text = BATCHTOPRINT
            TAXPLAN = Ref_Str(8) : lbltaxplan1.Text = TAXPLAN
            GODOWN = Ref_Str(9) : lblgodown1.Text = GODOWN
        End If
        ' A blank or zero label keeps its back colour, since Val returns 0 for it.
        If Val(lblmrp1.Text) > 0 Then lblmrp1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lblsalerate1.Text) > 0 Then lblsalerate1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lblquantity1.Text) > 0 Then lblquantity1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lblfreeqty1.Text) > 0 Then lblfreeqty1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lblrpl1.Text) > 0 Then lblrpl1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lbldiscount1.Text) > 0 Then lbldiscount1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lblbatchtoprint1.Text) > 0 Then lblbatchtoprint1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lbltaxplan1.Text) > 0 Then lbltaxplan1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lblgodown1.Text) > 0 Then lblgodown1.BackColor = Color.FromArgb(192, 255, 192)
        If Val(lblsaletout1.Text) > 0 Then lblsaletout1.BackColor = Color.FromArgb(192, 255, 192)
        Red = Nothing : Ref_Str = Nothing : MRP = Nothing : SALERATE = Nothing : QUANTITY = Nothing : FREEQTY = Nothing : RPL = Nothing : DISC = Nothing
        Red1.Close()
        SALETOUT = Nothing : BATCHTOPRINT = Nothing : TAXPLAN = Nothing : GODOWN = Nothing : SETTAB = Nothing : SQL = Nothing : Red1 = Nothing
    End Sub

    ''' <summary>
    ''' Disables the ten numbered labels so clicking them no longer numbers anything.
    ''' </summary>
    Public Sub dNctroldisable()
        On Error Resume Next
        lblmrp1.Enabled = False
        lblsalerate1.Enabled = False
        lblquantity1.Enabled = False
        lblfreeqty1.Enabled = False
        lblrpl1.Enabled = False
        lbldiscount1.Enabled = False
        lblbatchtoprint1.Enabled = False
        lbltaxplan1.Enabled = False
        lblgodown1.Enabled = False
        lblsaletout1.Enabled = False
    End Sub
    Private Sub lblsaletout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblsaletout1.Click
        ' Unlike the other label click handlers, this one runs without On Error Resume Next.
        setTab(sender)
    End Sub

    Private Sub btncustomisetabsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncustomisetabsetting1.Click

        Dim VBMsgResult As MsgBoxResult
        VBMsgResult = MsgBox("Customise Tab Settings ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If VBMsgResult = MsgBoxResult.Yes Then
            ' Label texts are cleared, so fields the user does not click are left blank
            ' and are saved blank on Accept.
            Tb = 0
            ' Enabling the labels lets their clicks reach setTab, and the sequence restarts at 1
            ' because Tb was just reset.
            dNctroldisable1()
            cleartab()
            lblmrp1.Text = ""
            lblsalerate1.Text = ""
            lblquantity1.Text = ""
            lblfreeqty1.Text = ""
            lblrpl1.Text = ""
            lbldiscount1.Text = ""
            lblbatchtoprint1.Text = ""
            lbltaxplan1.Text = ""
            lblgodown1.Text = ""
            lblsaletout1.Text = ""
            ' 11 allows numbers 1 to 11 for the ten fields; clicking all ten once each gives 1 to
            ' 10.
            maxsize = 11
            btnaccept1.Focus()
        End If
        VBMsgResult = Nothing
    End Sub

    ''' <summary>
    ''' Enables the ten numbered labels, the opposite of dNctroldisable.
    ''' </summary>
    Public Sub dNctroldisable1()
        On Error Resume Next
        lblmrp1.Enabled = True
        lblsalerate1.Enabled = True
        lblquantity1.Enabled = True
        lblfreeqty1.Enabled = True
        lblrpl1.Enabled = True
        lbldiscount1.Enabled = True
        lblbatchtoprint1.Enabled = True
        lbltaxplan1.Enabled = True
        lblgodown1.Enabled = True
        lblsaletout1.Enabled = True
    End Sub

    Private Sub btncustomisetabsetting_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncustomisetabsetting1.GotFocus
        On Error Resume Next
        btncustomisetabsetting1.BackColor = Color.Orange
    End Sub

    Private Sub btncustomisetabsetting_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncustomisetabsetting1.LostFocus
        On Error Resume Next
        btncustomisetabsetting1.BackColor = Color.Lime
    End Sub

    Private Sub Packplan_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Resetting both fields means setTab numbers nothing until a setting button runs again.
        Tb = 0
        maxsize = 0
        GC.Collect()
    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim mc As New jkMemoryCleaner
        mc.FlushMem()
    End Sub
End Class
