' Maintains the rows of the ProdLevel1 table through a Windows form, where the number typed in
' txtno selects the row. Every change of that text runs SK_CheckMultiIntSno, SK_SavemultiIntSno
' and ReadProductlevel, which refill the name, description and picture and switch btnaccept
' between "&Accept" and "&Modify". Saving first copies any chosen picture into
' WArea\ProductPhotograph under a name built from the number, then writes the row and a user log
' entry; deleting checks ProdLevel2 for rows pointing at this number, removes the stored picture
' and only then the row. The btnbrowser caption, BROWSE or REMOVE, carries the picture state
' between the browse, remove and read methods, while txtPImagepath carries the path from browse to
' save. Option Compare Text makes every = and <> between strings here ignore case, so the caption
' tests also match "&ACCEPT".
Option Compare Text
Imports ADODB
Imports System.IO

Public Class pmsFrmProdLevel1
    ''' <summary>
    ''' Holds the computer name, assigned near the end of Load and cleared on FormClosing; it is
    ''' passed to Sk_MultiIntNoCreatable and shown in the "Reserved By" message that follows a
    ''' refusal.
    ''' </summary>
    Dim P_Cl As String

    ''' <summary>
    ''' Selecting all the text lets a typed number replace the old one at once; Lime marks the box
    ''' that has focus, and LostFocus puts White back. The name and description boxes behave the
    ''' same way.
    ''' </summary>
    Private Sub txtno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtno.GotFocus
        On Error Resume Next
        txtno.SelectAll()
        txtno.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Escape runs the same pair of checks as txtno_Validating, but moves focus instead of
    ''' cancelling: back to txtno when the number is refused, and on to btnaccept once
    ''' SK_SavemultiIntSno returns True.
    ''' </summary>
    Private Sub txtno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtno.KeyDown
        On Error GoTo Err_Handel
        If e.KeyCode = Keys.Escape Then
            ' P_Cl is read for the message only after this call has returned False.
            If Sk_MultiIntNoCreatable(txtno, "SNO", " ", "Prodlevel1", G_Con, P_Cl) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                txtno.Focus()
            Else
                If SK_SavemultiIntSno(txtno, "SNO", "Prodlevel1", G_Con) Then
                    ' The row is reloaded here only while CheckBox1 is ticked, and the tick is
                    ' cleared once it has been used.
                    If CheckBox1.Checked = True Then
                        ReadProductlevel()
                        CheckBox1.Checked = False
                    End If
                    btnaccept.Focus()
                End If
            End If
            ' This test runs after either branch, so with a blank name focus ends on btnclose even
            ' when the number was just refused and focus sent back to txtno.
            If txtname.Text = "" Then

                btnclose.Focus()

            End If
        End If
        Exit Sub
Err_Handel:
        ' The trace is built from the exception behind Err, with file and line data where symbols
        ' allow it.
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        ' m1 keeps only the last eight characters of the whole trace text, and the log line prints
        ' them after "LN: -".
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        ' Each pass overwrites m, so after the loop it holds only the method name of the last
        ' frame in the trace, followed by a line break.
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        ' Lock and update conflicts are retried. The error is logged, the thread sleeps 2000 ms,
        ' and Resume runs the failing statement again with no limit, so the form does not respond
        ' while the lock lasts. Any other error is logged, and Resume Next carries on at the
        ' statement after the one that failed. Every handler in this class follows the same
        ' pattern and writes to the same log file, but those of the save and the deletes ask
        ' Retry or Cancel before each retry.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            ' The line is appended, since the last argument is True, and reads "  LN: -", then m1,
            ' the error number, the description in brackets after "Run Time Ex:" and finally m
            ' after "Fun:".
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Each key press goes through KeyF, then SK_SerialNoValidate with CheckBox1, then
    ''' KeyValidated, in that order; under On Error Resume Next a failure in one does not stop the
    ''' others.
    ''' </summary>
    Private Sub txtno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtno.KeyPress
        On Error Resume Next
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidated(e)

    End Sub
    ''' <summary>
    ''' Every key release first goes to JK_PrevMultiIntSno with the key code, the number box and the
    ''' Sno and Sname columns; F2 then also opens a list of all ProdLevel1 rows.
    ''' </summary>
    Private Sub txtno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtno.KeyUp
        On Error GoTo Err_Handel
        Dim P_query As String
        Dim P_FieldName As String
        Dim p_fieldwidth As String
        Dim p_FieldVisible As String
        Dim sql As String
        Dim rs11 As ADODB.Recordset
        Dim ad As Boolean

        JK_PrevMultiIntSno(e.KeyCode, txtno, "sno", "Sname", "Prodlevel1", G_Con, Date.MinValue, "", 0)

        'Purpose : Catagory No Select Key Down
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            rs11 = New ADODB.Recordset
            ' The list's sort order comes from the comboascdsc column of the first parameter row,
            ' and a null value counts as ascending.
            sql = "select parameter.comboascdsc as ASDS From parameter"
            rs11.Open(sql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            If Not IsDBNull(rs11("ASDS").Value) Then
                ad = rs11("ASDS").Value
            Else
                ad = True
            End If

            ' The recordset is opened only to read that one value and is closed before the list
            ' opens.
            If rs11 IsNot Nothing Then
                rs11.Close()
            End If
            ' With ad True the numbers are listed rising, 1, 2, 3; with False they are listed
            ' falling, 3, 2, 1.
            If ad Then
                P_query = "SELECT ProdLevel1.Sno, ProdLevel1.Sname, ProdLevel1.leveldesc  FROM ProdLevel1  order By ProdLevel1.Sno"
            Else
                P_query = "SELECT ProdLevel1.Sno, ProdLevel1.Sname, ProdLevel1.leveldesc  FROM ProdLevel1  order By ProdLevel1.Sno desc"
            End If
            ' The three comma lists line up by position with the three columns of P_query: the
            ' headings, widths of 1500, 3000 and 3000, and a visible flag of 1 for each column.
            P_FieldName = "LEVEL1 NO,LEVEL1 NAME,DESCRIPTION"
            p_fieldwidth = "1500,3000,3000"
            p_FieldVisible = "1,1,1"
            ' txtno is passed both as the first and as the fourth argument, and P_query is passed
            ' twice.
            Sk_MultiColSelectionWindow(txtno, P_query, G_Con, txtno, P_FieldName, p_fieldwidth, p_FieldVisible, 0, 0, Nothing, "LIST OF LEVEL1", 1, 1, P_query, 0, Nothing, "", "", 0, "", 0)
        End If
        P_query = Nothing
        P_FieldName = Nothing
        p_fieldwidth = Nothing
        p_FieldVisible = Nothing
        sql = Nothing
        rs11 = Nothing
        ad = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub
    Private Sub txtno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtno.LostFocus
        On Error Resume Next
        txtno.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Runs on every change of the number, whether a keystroke or an assignment from code.
    ''' ReadProductlevel clears the name, description and picture before reading, so unsaved edits
    ''' in those fields are lost whenever the number changes.
    ''' </summary>
    Private Sub txtno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtno.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(txtno, txtno1, "Sno", "Sname", "Prodlevel1", G_Con)
        SK_SavemultiIntSno(txtno, "Sno", "Prodlevel1", G_Con)
        ReadProductlevel()
    End Sub


    ''' <summary>
    ''' On closing, SK_CheckMultiIntSno runs with the same arguments as in TextChanged, then P_Cl is
    ''' cleared and a full garbage collection is forced.
    ''' </summary>
    Private Sub pmsFrmProdLevel1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        SK_CheckMultiIntSno(txtno, txtno1, "Sno", "Sname", "Prodlevel1", G_Con)
        P_Cl = Nothing
        GC.Collect()

    End Sub
    ''' <summary>
    ''' Alt+R goes through btnclose_Click, so closing still asks for confirmation.
    ''' </summary>
    Private Sub pmsFrmProdLevel1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        If e.Alt = True Then
            If e.KeyCode = Keys.R Then
                btnclose_Click(sender, EventArgs.Empty)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Limits ResizeSelectionFormjk to the first Load of this form instance.
    ''' </summary>
    Dim AllowResize As Boolean = True
    Private Sub pmsFrmProdLevel1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This block runs before On Error GoTo, so an error in the resize is not caught by the
        ' handler below.
        If AllowResize = True Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If
        On Error GoTo Err_Handel
        ' Assigning the new number raises TextChanged, which reads the row for it, so the caption
        ' and the Delete button are set before the form is shown.
        txtno.Text = SK_NewMultiIntSNo("Sno", "Prodlevel1", G_Con, "", "")
        'begin : Read Image
        Dim P_BrowserString As String
        Dim p_RemoveString As String
        P_BrowserString = "BROWSE"
        p_RemoveString = "REMOVE"
        image3.Image = Nothing
        ' NOIMAGE.JPG in the img folder under the startup path is the placeholder that every
        ' method here shows when there is no picture.
        image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
        ' This runs after the read triggered by the new number, so the form opens with the
        ' placeholder and BROWSE, whatever picture that read may have loaded.
        btnbrowser.Text = P_BrowserString
        'end
        P_Cl = My.Computer.Name.ToString
        P_BrowserString = Nothing
        p_RemoveString = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next

    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        On Error Resume Next
        ' The reply is stored in a String, so Yes becomes the text "6", and the next line compares
        ' it back with vbYes as a number.
        Dim sknext As String = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If sknext = vbYes Then
            ' Turning AutoValidate off first stops txtno_Validating from cancelling the close when
            ' the number is refused or cannot be saved.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        sknext = Nothing
    End Sub

    Private Sub txtname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.GotFocus
        On Error Resume Next
        txtname.SelectAll()
        txtname.BackColor = Color.Lime
    End Sub


    Private Sub txtname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        On Error Resume Next
        ' Lower-case ASCII letters, codes 97 to 122 (a to z), are raised to capitals before KeyF
        ' sees the key, so "abc" is typed as "ABC"; every other character passes unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        KeyF(e)
    End Sub
    Private Sub txtname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.LostFocus
        On Error Resume Next
        txtname.BackColor = Color.White
    End Sub

    Private Sub txtdesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc.GotFocus
        On Error Resume Next
        txtdesc.SelectAll()
        txtdesc.BackColor = Color.Lime
    End Sub


    Private Sub txtdesc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesc.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub
    Private Sub txtdesc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesc.KeyPress
        On Error Resume Next
        ' Enter in the description moves to btnaccept, which starts the focus chain Accept,
        ' Delete, Close that the buttons' own KeyPress handlers continue.
        If Asc(e.KeyChar) = 13 Then
            btnaccept.Focus()
        End If
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
    End Sub
    Private Sub txtdesc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc.LostFocus
        On Error Resume Next
        txtdesc.BackColor = Color.White
    End Sub

    Private Sub btnaccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaccept.Click
        On Error Resume Next
        SK_AcceptProdLevel1no()
    End Sub
    Private Sub btnaccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaccept.GotFocus
        On Error Resume Next
        ' Buttons turn Orange while they have focus and Lime when focus leaves them.
        btnaccept.BackColor = Color.Orange
    End Sub
    Private Sub btnaccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnaccept.KeyDown
        On Error Resume Next
        ' Escape from Accept returns to the number box, as it does from Close.
        If e.KeyCode = Keys.Escape Then
            txtno.Focus()
        End If
    End Sub
    Private Sub btnaccept_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnaccept.KeyPress
        On Error Resume Next
        ' Enter moves focus on to btndelete, the next step of the chain.
        If Asc(e.KeyChar) = 13 Then
            btndelete.Focus()
        End If
    End Sub
    Private Sub btnaccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaccept.LostFocus
        On Error Resume Next
        btnaccept.BackColor = Color.Lime
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.Click
        On Error Resume Next
        SK_Deleteprodlevel1no()
    End Sub
    Private Sub btndelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.GotFocus
        On Error Resume Next
        btndelete.BackColor = Color.Orange
    End Sub

    Private Sub btndelete_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btndelete.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            btnclose.Focus()
        End If
    End Sub
    Private Sub btndelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.LostFocus
        On Error Resume Next
        btndelete.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Deletes the ProdLevel1 row whose Sno is Val(txtno.Text), but only after three gates: no
    ''' ProdLevel2 row may refer to it, Sk_ProdlevelDelPermission must return True, and the user
    ''' must answer Yes. Before the row is removed, its number is dropped from the modified-code XML
    ''' list and its picture file is deleted; afterwards a delete entry of type 3 is logged and the
    ''' number is written back so the form reloads it.
    ''' </summary>
    Public Sub SK_Deleteprodlevel1no()
        On Error GoTo Err_Handel
        Dim P_Query As String = ""
        Dim p_intv As Integer
        Dim p_recCount As Integer, ImportnewFile As String
        Dim P_RS As ADODB.Recordset

        ''''''''''CHECK IF PRODUCT LEVEL 1 IE BEING USED UNDER PRODUCT LEVEL 2 ???
        Dim rsCheckUsageOnAny As New ADODB.Recordset
        Dim p_selectquery As String
        ' Val turns the text into a number before it goes into the SQL, so "12" and "12abc" both
        ' give 12 and blank text gives 0.
        p_selectquery = "Select * From ProdLevel2 Where Level1no = (" & Val(txtno.Text) & ")"
        rsCheckUsageOnAny.Open(p_selectquery, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        ' The static cursor makes RecordCount available, so the count is taken before the close,
        ' and any count above zero stops the delete.
        Dim p_usageCount As Integer = rsCheckUsageOnAny.RecordCount
        If rsCheckUsageOnAny IsNot Nothing Then
            rsCheckUsageOnAny.Close()
        End If
        If p_usageCount > 0 Then
            MsgBox("First Delete All Product Level2 Under This Level ???", MsgBoxStyle.Information)
            txtno.Focus()
            Exit Sub
        End If

        ' When this returns False, the Else branch below shows the details message and sends focus
        ' to the name box instead of deleting.
        If Sk_ProdlevelDelPermission(txtname.Text) Then
            ImportnewFile = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If ImportnewFile = vbYes Then
                ''''Delete from  Xml
                Dim RkModifiedXmlFilesUserWise As New PMS_IEAUTO4.ClsAutoImportFile
                RkModifiedXmlFilesUserWise.dmDelModifiedCodeFrom_XMLList(txtno.Text, "ProdLevel1")
                RkModifiedXmlFilesUserWise = Nothing
                ' The picture has to go before the row, because RkDeleteProductgroupImg finds the
                ' file name through the row's imgpath column.
                RkDeleteProductgroupImg()
                P_RS = New ADODB.Recordset
                P_Query = "Select * from [ProdLevel1] where sno = " & Val(txtno.Text) & ""
                ' A static cursor with a pessimistic lock lets Delete remove the current row
                ' through this recordset.
                P_RS.Open(P_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                p_recCount = P_RS.RecordCount()
                ' With no row for the number, nothing is deleted and nothing is logged, but the
                ' form is still reloaded below.
                If p_recCount > 0 Then
                    P_RS.Delete()
                    WriteUserlog_Thread("Product Level 1 Delete", txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
                End If
                If P_RS IsNot Nothing Then
                    P_RS.Close()
                End If
                ' Assigning the text to an Integer converts it. Text such as "12abc" raises an
                ' error that the handler logs; Resume Next then goes on with p_intv at 0, so txtno
                ' ends up as "0".
                p_intv = txtno.Text

                ' Blanking the text first makes the next assignment a real change even though the
                ' number is the same, so TextChanged fires and ReadProductlevel shows the now
                ' missing row in Accept mode; for number 5 the text goes "5", "", "5".
                txtno.Text = ""
                txtno.Text = p_intv
                txtno.Focus()
            End If
        Else
            MsgBox("Please First Delete All Product Details ???", MsgBoxStyle.Information)
            txtname.Focus()
        End If

        ImportnewFile = Nothing
        p_recCount = Nothing
        p_intv = Nothing
        P_Query = Nothing
        P_RS = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub


    Private Sub btnclose_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.GotFocus
        On Error Resume Next
        btnclose.BackColor = Color.Orange
    End Sub
    Private Sub btnclose_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnclose.KeyDown
        ' Escape on Close also returns to the number box.
        If e.KeyCode = Keys.Escape Then

            txtno.Focus()
        End If

    End Sub
    Private Sub btnclose_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnclose.KeyPress
        On Error Resume Next
        ' Close passes its key presses to KeyF, as the number and name boxes do.
        KeyF(e)
    End Sub
    Private Sub btnclose_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.LostFocus
        btnclose.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Saves the form into the ProdLevel1 row numbered Val(txtno.Text), adding the row when none
    ''' exists. The checks run in order, number first and then name, and each failure shows a
    ''' message, moves focus and stops before the confirmation. After a Yes,
    ''' RkCreatFolderForPrdlevelGroupImage prepares the picture and rewrites txtPImagepath, then the
    ''' row is written, a user log entry follows, and the caption decides what the screen does next.
    ''' </summary>
    Public Sub SK_AcceptProdLevel1no()

        On Error GoTo Err_Handel
        Dim P_Query As String
        Dim P_RS As New ADODB.Recordset
        Dim p_recCount As Integer
        Dim next_proccm As MsgBoxStyle
        Dim proText As String
        Dim proMsg As String
        Dim bu As MsgBoxResult

        P_Query = ""
        Dim P_No As Long = 0
        P_Query = ""
        ' P_No is taken with Val before the blank check, so blank text gives 0 here, but the
        ' checks below stop the save before P_No is used.
        P_No = Val(txtno.Text)

        If txtno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            txtno.Focus()
            Exit Sub
        End If
        ' Refuses the exact text "0"; a blank number was already refused above.
        If txtno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtno.Focus()
            Exit Sub
        End If

        If txtname.Text.Trim = "" Then
            MsgBox("Please Enter Name !!!", MsgBoxStyle.Information)
            txtname.Focus()
            Exit Sub
        End If
        ' A name made only of "0" is refused in the same way as a blank one.
        If txtname.Text = "0" Then
            MsgBox("Donot Blank Name !!!", MsgBoxStyle.Information)
            txtname.Focus()
            Exit Sub
        End If

        ' Asked before anything is written, so No leaves the row, the image files and the screen
        ' as they were. Mid from position 2 drops the leading "&". "&Accept" becomes
        ' "    Accept !!! " with "Are You Sure ?" on the next line.
        next_proccm = vbYesNo + MsgBoxStyle.Question
        proText = btnaccept.Text.Trim
        proMsg = Space(4) & Mid(proText, 2, proText.Length) & " !!! " & Chr(13) & "Are You Sure ?"
        bu = MsgBox(proMsg, next_proccm)
        If bu = vbNo Then Exit Sub

        ' Runs before the row is opened because it turns txtPImagepath from the chosen full path
        ' into the stored file name, which is the value written to imgpath below. For number 7 and
        ' "D:\pics\logo.jpg" the column gets "imgL1000007.jpg".
        RkCreatFolderForPrdlevelGroupImage()
        P_Query = "Select * from ProdLevel1 where Sno = " & P_No & ""
        ' A static cursor with a pessimistic lock gives a RecordCount and lets the found row be
        ' edited in place.
        P_RS.Open(P_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        p_recCount = P_RS.RecordCount()
        ' With no row, AddNew starts one and Sno is set from the number; an existing row keeps the
        ' Sno it already has.
        If p_recCount = 0 Then
            P_RS.AddNew()
        End If
        If p_recCount = 0 Then
            P_RS.Fields("Sno").Value = Val(txtno.Text)
        End If
        ' Name and description are written only when they are not blank, so clearing the
        ' description of an existing row leaves the stored description in place.
        If txtname.Text.Trim <> "" Then
            P_RS.Fields("Sname").Value = txtname.Text.Trim
        End If
        If txtdesc.Text.Trim <> "" Then
            P_RS.Fields("leveldesc").Value = txtdesc.Text.Trim
        End If
        ' imgpath is written even when blank, so a removed picture clears the column.
        P_RS.Fields("imgpath").Value = txtPImagepath.Text.Trim

        If p_recCount = 0 Then
            ' A new row is stored with Update, an existing one with UpdateBatch limited to the
            ' current row.
            P_RS.Update()
        Else
            P_RS.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If p_recCount = 0 Then
            P_RS.Update()
        Else
            P_RS.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If


        If P_RS IsNot Nothing Then
            P_RS.Close()
        End If

        ' IIf picks the log text and type by whether the row was new: "Entry" with type 1 or
        ' "Edit" with type 2, while the delete uses 3.
        WriteUserlog_Thread(IIf(p_recCount = 0, "Product Level 1 Entry", "Product Level 1 Edit"), txtno.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(p_recCount = 0, 1, 2), 0)

        ' The caption that ReadProductlevel set before the save decides the follow-up. After
        ' "&Accept", a fresh number is fetched, which raises TextChanged and reloads, and name and
        ' description are blanked for the next entry. After "&Modify", the number is dropped from
        ' the modified-code XML list and focus returns to txtno.
        If btnaccept.Text = "&Accept" Then
            txtno.Text = SK_NewMultiIntSNo("Sno", "[ProdLevel1]", G_Con, "", "")
            txtname.Text = ""
            txtdesc.Text = ""
            txtname.Focus()
        ElseIf btnaccept.Text = "&Modify" Then
            ''''Delete from  Xml
            Dim RkModifiedXmlFilesUserWise As New PMS_IEAUTO4.ClsAutoImportFile
            RkModifiedXmlFilesUserWise.dmDelModifiedCodeFrom_XMLList(txtno.Text, "ProdLevel1")
            txtno.Focus()
            RkModifiedXmlFilesUserWise = Nothing
        End If
        next_proccm = Nothing
        proText = Nothing
        proMsg = Nothing
        bu = Nothing
        P_Query = Nothing
        P_RS = Nothing
        p_recCount = Nothing
        P_No = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        ' A lock is retried for as long as the user chooses Retry. Any other error, such as a
        ' failed Open or field write, is shown and the save stops: no log entry of the save and
        ' no number change follow.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Product Conversion")

    End Sub

    ''' <summary>
    ''' Deletes the row for Val(txtno.Text) after a Yes and reloads the number the same way. It runs
    ''' none of the other steps of SK_Deleteprodlevel1no: no ProdLevel2 check, no permission check,
    ''' no picture or XML step and no log entry.
    ''' </summary>
    Public Sub RK_DeleteProdlevel1()
        On Error GoTo Err_Handel
        Dim P_Query As String
        Dim P_RS As ADODB.Recordset
        Dim p_intv As Integer, p_recCount As Integer, im As String

        P_Query = ""

        im = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If im = vbYes Then
            P_RS = New ADODB.Recordset
            P_Query = "Select * from [ProdLevel1] where Sno = " & Val(txtno.Text) & ""
            P_RS.Open(P_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            p_recCount = P_RS.RecordCount()
            If p_recCount > 0 Then
                P_RS.Delete()
            End If
            If P_RS IsNot Nothing Then
                P_RS.Close()
            End If
            p_intv = txtno.Text

            txtno.Text = ""
            txtno.Text = p_intv
            txtno.Focus()
        Else
            ' Answering No shows this message and moves focus to the name box.
            MsgBox("Are you sure To delete ???", MsgBoxStyle.Information)
            txtname.Focus()
        End If

        p_intv = Nothing
        p_recCount = Nothing
        im = Nothing
        P_Query = Nothing
        P_RS = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub

    'ip_Image code start First Img
    Private Sub btnbrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowser.Click
        On Error GoTo Err_Handel
        Dim P_BrowserString As String = ""
        Dim p_RemoveString As String = ""
        P_BrowserString = "BROWSE"
        p_RemoveString = "REMOVE"
        ' With BROWSE showing, a click does the same as double-clicking the picture, which opens
        ' the file dialog.
        If btnbrowser.Text = P_BrowserString Then
            image3_DoubleClick(sender, e)
            Exit Sub
        End If
        ' With REMOVE showing, the path is cleared and the placeholder shown. The save then writes
        ' a blank imgpath, and the old file under ProductPhotograph is deleted only through the
        ' txtRemoveimage branch of RkCreatFolderForPrdlevelGroupImage.
        If btnbrowser.Text = p_RemoveString Then

            txtPImagepath.Text = ""
            image3.Image = Nothing
            image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")

            If btnaccept.Text = "&Modify" Then
                If txtPImagepath.Text.Trim <> "" Then
                    txtRemoveimage.Text = ""
                    txtPImagepath.Text = ""
                End If
            End If

            btnbrowser.Text = P_BrowserString
            txtPImagepath.Text = ""
        End If
        P_BrowserString = Nothing
        p_RemoveString = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub
    Private Sub btnbrowser_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbrowser.GotFocus
        On Error Resume Next
        btnbrowser.BackColor = Color.Orange
    End Sub
    Private Sub btnbrowser_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbrowser.LostFocus
        On Error Resume Next
        btnbrowser.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' Resets the name, description, path, remove marker and picture, then reads the ProdLevel1 row
    ''' for Val(txtno.Text). A found row fills the fields, loads its picture through
    ''' rKReadProdlevelGroupImage when imgpath is not blank, enables Delete and sets "&amp;Modify".
    ''' With no row, the fields stay blank, Delete is disabled and the caption becomes
    ''' "&amp;Accept". SK_AcceptProdLevel1no later reads that caption to choose between a new entry
    ''' and an edit.
    ''' </summary>
    Private Sub ReadProductlevel()
        On Error GoTo Err_Handel
        Dim rs1 As New ADODB.Recordset
        Dim recCount As Integer
        Dim p_Query As String
        Dim P_BrowserString As String
        Dim p_RemoveString As String
        txtPImagepath.Text = ""
        picturebox1.BackgroundImageLayout = ImageLayout.None
        picturebox1.BackgroundImage = Nothing
        image3.Image = Nothing
        picturebox1.BackgroundImageLayout = ImageLayout.None
        picturebox1.BackgroundImage = Nothing
        P_BrowserString = "BROWSE"
        p_RemoveString = "REMOVE"

        ' BackgroundImage was set to Nothing just above, so this picks BROWSE.
        If IsNothing(picturebox1.BackgroundImage) = True Then
            btnbrowser.Text = P_BrowserString
        Else
            btnbrowser.Text = p_RemoveString
        End If

        txtname.Text = ""
        txtdesc.Text = ""
        txtPImagepath.Text = ""
        txtRemoveimage.Text = ""
        image3.Image = Nothing
        image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
        btnbrowser.Text = P_BrowserString

        p_Query = ""
        ' Blank or non-numeric text makes Val give 0, so the query then looks for Sno 0.
        p_Query = "select Sno,Sname, leveldesc,imgpath from ProdLevel1 where Sno=" & Val(txtno.Text) & " "
        rs1.Open(p_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        recCount = rs1.RecordCount
        If recCount > 0 Then
            ' A row whose Sname is null is shown with blank fields and the placeholder, yet it
            ' still counts as found, so the caption still becomes "&Modify".
            If Not IsDBNull(rs1("Sname").Value) Then
                txtname.Text = rs1("Sname").Value.ToString.Trim
                If Not IsDBNull(rs1("leveldesc").Value) Then
                    txtdesc.Text = rs1("leveldesc").Value.ToString.Trim
                Else : txtdesc.Text = ""
                End If


                If Not IsDBNull(rs1("imgpath").Value) Then
                    If rs1("imgpath").Value.ToString.Trim <> "" Then
                        ' txtPImagepath now holds the stored file name, so saving again without a
                        ' new picture makes the copy step find it equal to the target and skip the
                        ' copy.
                        txtPImagepath.Text = rs1("imgpath").Value
                        If txtPImagepath.Text.Trim <> "" Then
                            rKReadProdlevelGroupImage()
                        Else
                            image3.Image = Nothing
                            image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                            P_BrowserString = "BROWSE"
                            btnbrowser.Text = P_BrowserString
                        End If
                    Else
                        image3.Image = Nothing
                        image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                        P_BrowserString = "BROWSE"
                        btnbrowser.Text = P_BrowserString
                    End If
                Else
                    image3.Image = Nothing
                    image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                    P_BrowserString = "BROWSE"
                    btnbrowser.Text = P_BrowserString
                End If
            Else
                image3.Image = Nothing
                image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
                P_BrowserString = "BROWSE"
                btnbrowser.Text = P_BrowserString
                txtPImagepath.Text = ""
                txtname.Text = ""
            End If
            btndelete.Enabled = True
            btnaccept.Text = "&Modify"
        Else
            btnaccept.Text = "&Accept"
            btndelete.Enabled = False
            ' Only this branch sets txtname.Enabled; it turns the box on for a new entry.
            txtname.Enabled = True
        End If
        If rs1 IsNot Nothing Then
            rs1.Close()
        End If


        rs1 = Nothing
        recCount = Nothing
        p_Query = Nothing
        P_BrowserString = Nothing
        p_RemoveString = Nothing


        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub
    ''' <summary>
    ''' Runs when focus leaves txtno while validation is on. Cancelling keeps focus in the box, so a
    ''' refused number or a False from SK_SavemultiIntSno has to be changed before the user can move
    ''' on.
    ''' </summary>
    Private Sub txtno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtno.Validating
        On Error GoTo Err_Handel
        If Sk_MultiIntNoCreatable(txtno, "Sno", "", "[ProdLevel1]", G_Con, P_Cl) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & P_Cl & " ???", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            e.Cancel = True
            Exit Sub
        End If
        If SK_SavemultiIntSno(txtno, "Sno", "Prodlevel1", G_Con) = False Then
            e.Cancel = True
            Exit Sub
        Else
            If CheckBox1.Checked = True Then
                ReadProductlevel()
                CheckBox1.Checked = False
            End If
        End If
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next

    End Sub
    Private Sub picturebox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picturebox1.Click
    End Sub
    Private Sub picturebox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picturebox1.DoubleClick
    End Sub
    ''' <summary>
    ''' Double-clicking the picture follows the btnbrowser caption, as btnbrowser_Click does: BROWSE
    ''' opens the file dialog through rKIdProdGroupBrowse, while REMOVE puts the placeholder back
    ''' and clears the path.
    ''' </summary>
    Private Sub image3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles image3.DoubleClick
        On Error GoTo Err_Handel
        Dim P_BrowserString As String = "BROWSE"
        Dim p_RemoveString As String = "REMOVE"
        If btnbrowser.Text = P_BrowserString Then
            rKIdProdGroupBrowse(image3)
            Exit Sub
        End If
        If btnbrowser.Text = p_RemoveString Then
            image3.Image = Nothing
            image3.Image = Image.FromFile(Application.StartupPath & "/img/NOIMAGE.JPG")
            btnbrowser.Text = P_BrowserString
            txtPImagepath.Text = ""
        End If
        P_BrowserString = Nothing
        p_RemoveString = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Lets the user pick a picture, starting in WArea, shows it in target and puts its full path
    ''' in txtPImagepath, where the save later copies it from. The dialog result is not read, so a
    ''' non-blank FileName alone counts as a choice.
    ''' </summary>
    Sub rKIdProdGroupBrowse(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        On Error GoTo Err_Handel
        Dim P_Fm As Form
        P_Fm = target.Parent.FindForm()

        Dim P_BrowserString As String
        Dim p_RemoveString As String
        Dim P_FirstImgPath As String
        Ofiledailog.InitialDirectory = WArea
        Ofiledailog.Filter = "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"
        Ofiledailog.ShowDialog()
        If (Ofiledailog.FileName.Trim <> "") Then
            target.Tag = Ofiledailog.FileName
            P_FirstImgPath = target.Tag
            ' If Image.FromFile cannot decode the file, the handler logs it and Resume Next goes
            ' on, so the path is still stored and the caption still follows image3.
            target.Image = Image.FromFile(Ofiledailog.FileName)

            txtPImagepath.Text = ""
            txtPImagepath.Text = P_FirstImgPath
            P_BrowserString = "BROWSE"
            p_RemoveString = "REMOVE"

            ' The caption follows image3 rather than target; the caller shown here passes image3
            ' as target.
            If IsNothing(image3.Image) = True Then
                btnbrowser.Text = P_BrowserString
            Else
                btnbrowser.Text = p_RemoveString
            End If

        End If
        P_Fm = Nothing
        P_BrowserString = Nothing
        p_RemoveString = Nothing
        P_FirstImgPath = Nothing

        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next

    End Sub
    ''' <summary>
    ''' Deletes the picture file named in the row's imgpath column from WArea\ProductPhotograph; a
    ''' stored "imgL1000042.png" means WArea\ProductPhotograph\imgL1000042.png. A missing row, a
    ''' null column or a missing file means nothing is deleted. It has to run while the row still
    ''' exists.
    ''' </summary>
    Sub RkDeleteProductgroupImg()
        Dim P_BrowserString As String
        On Error GoTo Err_Handel
        Dim p_sno As Integer
        Dim imgPath As String, p_Query As String
        Dim rs1 As New ADODB.Recordset
        p_sno = Val(txtno.Text)
        Dim p_chapNo As Integer
        p_chapNo = p_sno

        If rs1.State = ADODB.ObjectStateEnum.adStateOpen Then
            rs1.Close()
        End If
        p_Query = "Select imgpath from [ProdLevel1] Where Sno=" & p_chapNo & ""
        rs1.Open(p_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        If rs1.EOF = False Then
            If Not IsDBNull(rs1("imgpath").Value) Then

                imgPath = WArea & "\ProductPhotograph"
                Dim fimagePath As String

                fimagePath = imgPath & "\" & rs1("imgpath").Value
                Dim Ex As Boolean
                Ex = System.IO.File.Exists(fimagePath)
                If Ex = True Then
                    System.IO.File.Delete(fimagePath)
                End If
                btnbrowser.Text = P_BrowserString
            End If
        End If
        p_sno = Nothing
        p_chapNo = Nothing
        p_Query = Nothing
        P_BrowserString = Nothing
        imgPath = Nothing
        rs1 = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub
    ''' <summary>
    ''' Prepares the picture for a save. With a path in txtPImagepath, it makes sure
    ''' WArea\ProductPhotograph exists, copies the picture there as imgL1 plus the six-digit number
    ''' and the source extension, and leaves only that file name in txtPImagepath. Otherwise, when
    ''' txtRemoveimage is not blank, it deletes the file named by the row's current imgpath.
    ''' </summary>
    Sub RkCreatFolderForPrdlevelGroupImage()
        On Error GoTo Err_Handel
        'begin : Add Folder
        Dim imgPath As String, P_Query As String, p_PcO As Integer
        Dim p_sno As Integer
        Dim fExtImagePath As String
        p_sno = Val(txtno.Text)

        If txtPImagepath.Text.Trim.Length > 0 Then

            imgPath = WArea
            imgPath = WArea & "\ProductPhotograph"

            If Not System.IO.Directory.Exists(imgPath) Then
                System.IO.Directory.CreateDirectory(imgPath)
            End If

            imgPath = WArea & "\ProductPhotograph"
            If Not System.IO.Directory.Exists(imgPath) Then
                System.IO.Directory.CreateDirectory(imgPath)
            End If

            imgPath = WArea & "\ProductPhotograph"

            If Not System.IO.Directory.Exists(imgPath) Then
                System.IO.Directory.CreateDirectory(imgPath)
            End If
            'This code for Copy Sellectedfile into Sevefile
            Dim fimagePath As String
            ' The extension is the text after the last dot: "D:\pics\logo.v2.png" splits into
            ' three parts and gives "png".
            Dim parts() As String = Split(txtPImagepath.Text, ".")
            Dim exe As String
            exe = CStr(parts(UBound(parts)))
            ' Format with "000000" pads the number to six digits, so number 42 with "png" gives
            ' imgL1000042.png.
            fimagePath = WArea & "\ProductPhotograph\imgL1" & Format(p_sno, "000000") & "." & exe

            'Fatch only filename
            Dim parts1() As String = Split(txtPImagepath.Text, "\")
            fExtImagePath = txtPImagepath.Text
            ' When the target already exists, the path text is joined to the folder. If
            ' txtPImagepath holds the stored name such as "imgL1000042.png", the join equals the
            ' target and nothing is copied; otherwise the text is taken as a full source path and
            ' copied over the target.
            If System.IO.File.Exists(fimagePath) Then

                fExtImagePath = imgPath & "\" & fExtImagePath

                If fExtImagePath = fimagePath Then
                Else
                    fExtImagePath = txtPImagepath.Text
                    System.IO.File.Copy(fExtImagePath, fimagePath, True)
                End If
            Else
                ' With no target file yet, the text is used as the source path just as it stands.
                System.IO.File.Copy(fExtImagePath, fimagePath, True)
            End If

            'begin : Get ImageFileName and store into Database
            Dim fileFullpath() As String
            ' Only the last segment after a backslash is kept, so the column stores
            ' "imgL1000042.png" rather than the full path.
            fileFullpath = Split(fimagePath, "\")
            fimagePath = fileFullpath(UBound(fileFullpath))
            txtPImagepath.Text = fimagePath
        ElseIf txtRemoveimage.Text.Trim.Length > 0 Then
            'begin : if Product Image is remove in that condition dleed the image from path
            Dim rs11 As Recordset = New ADODB.Recordset
            imgPath = WArea & "\ProductPhotograph"

            p_PcO = p_sno
            If rs11.State = ADODB.ObjectStateEnum.adStateOpen Then
                rs11.Close()
            End If
            ' The current imgpath is read before the save writes the row, so the file deleted here
            ' is the one of the picture being removed.
            P_Query = "Select imgpath from [ProdLevel1] Where Sno=" & p_PcO & ""
            rs11.Open(P_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            If rs11.EOF = False Then
                If Not IsDBNull(rs11("imgpath").Value) Then
                    Dim fExtImagePath1 As String
                    fExtImagePath1 = imgPath & "\" & rs11("imgpath").Value
                    Dim Ex As Boolean
                    Ex = System.IO.File.Exists(fExtImagePath1)
                    If Ex = True Then
                        System.IO.File.Delete(fExtImagePath1)
                    End If
                End If
            End If
            fExtImagePath = Nothing
        End If

        imgPath = Nothing
        p_PcO = Nothing
        p_sno = Nothing
        P_Query = Nothing
        fExtImagePath = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub
    ''' <summary>
    ''' Loads the stored picture of the current number into image3, then sets the caption to REMOVE
    ''' when image3 holds a picture and BROWSE otherwise. Only the extension of imgpath is used; the
    ''' file name is rebuilt from the number, so row 42 with "imgL1000042.png" opens
    ''' WArea\ProductPhotograph\imgL1000042.png.
    ''' </summary>
    Sub rKReadProdlevelGroupImage()
        On Error GoTo Err_Handel
        Dim p_Query As String
        Dim p_LevelNo As Integer
        p_LevelNo = Val(txtno.Text)
        Dim p_itemNo As Integer
        p_itemNo = p_LevelNo
        Dim P_rs As New ADODB.Recordset
        Dim pfilename() As String
        Dim P_filename As String
        Dim P_FirstImgPath As String
        Dim extcr() As String
        Dim extc As String
        If P_rs.State = ADODB.ObjectStateEnum.adStateOpen Then
            P_rs.Close()
        End If
        p_Query = "Select * from [ProdLevel1] Where Sno=" & p_itemNo & ""
        P_rs.Open(p_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        If P_rs.EOF = False Then
            If P_rs.Fields("imgpath").Value.ToString <> "" And Not IsDBNull(P_rs.Fields("imgpath").Value) Then
                pfilename = Split(P_rs.Fields("imgpath").Value, "\")
                P_filename = pfilename(UBound(pfilename))
                P_FirstImgPath = ""
                P_FirstImgPath = WArea & "\ProductPhotograph\" & P_filename
                extcr = Split(P_FirstImgPath, ".")
                extc = extcr(UBound(extcr))
                P_FirstImgPath = WArea & "\ProductPhotograph\imgL1" & Format(p_itemNo, "000000") & "." & extc
                ' If the file is missing, the errors here are logged and skipped, image3 keeps the
                ' placeholder that ReadProductlevel set, and the caption below still turns to
                ' REMOVE because image3 is not Nothing.
                Dim fs As New System.IO.FileStream(P_FirstImgPath, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
                image3.Image = Image.FromStream(fs)
                fs.Close()
            End If
        End If
        Dim P_BrowserString As String
        Dim p_RemoveString As String
        P_BrowserString = "BROWSE"
        p_RemoveString = "REMOVE"
        If IsNothing(image3.Image) = True Then
            btnbrowser.Text = P_BrowserString
        Else
            btnbrowser.Text = p_RemoveString
        End If
        p_RemoveString = Nothing
        P_BrowserString = Nothing
        P_FirstImgPath = Nothing
        p_Query = Nothing
        p_itemNo = Nothing
        p_LevelNo = Nothing
        P_rs = Nothing
        pfilename = Nothing
        P_filename = Nothing
        extcr = Nothing
        extc = Nothing
        Exit Sub
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next


    End Sub
    ''' <summary>
    ''' Returns False when the query on Prodlevel1 finds any row and True when it finds none, and
    ''' SK_Deleteprodlevel1no deletes only on True. The match compares Sname, trimmed on both sides
    ''' through Ltrim and rtrim, with P_greString trimmed.
    ''' </summary>
    Function Sk_ProdlevelDelPermission(ByVal P_Groupname As String) As Boolean
        On Error GoTo Err_Handel
        Dim rs As ADODB.Recordset
        Dim P_greString As String = ""
        Dim recCount As Integer
        Dim p_Query As String
        rs = New ADODB.Recordset
        p_Query = "Select * From Prodlevel1 Where Ltrim(rtrim(Sname)) = '" & P_greString.Trim & "'"
        rs.Open(p_Query, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        recCount = rs.RecordCount
        If recCount > 0 Then
            Sk_ProdlevelDelPermission = False
        Else
            Sk_ProdlevelDelPermission = True
        End If
        If rs IsNot Nothing Then
            rs.Close()
        End If

        P_greString = Nothing
        recCount = Nothing
        p_Query = Nothing
        rs = Nothing
        Exit Function
Err_Handel:
        Dim st As New StackTrace(Err.GetException, True)
        Dim m1 As String
        Dim m As String
        m = ""
        m1 = Microsoft.VisualBasic.Right(st.ToString, 8)
        For Each frame As StackFrame In st.GetFrames
            m = frame.GetMethod.Name & ControlChars.NewLine
        Next
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
            System.Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ProdLevel1SaveErr.txt", "  LN: -" & m1 & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & m & vbCrLf, True)
        Resume Next

    End Function
    ''' <summary>
    ''' Runs once the form has closed, after FormClosing, and hands over to
    ''' jkMemoryCleaner.FlushMem.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim cls As New jkMemoryCleaner
        cls.FlushMem()
    End Sub

End Class
