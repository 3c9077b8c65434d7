' Edits one vehicle master record, chosen by serial number, and the list of party codes linked to
' it, reading and writing through the shared ADODB connection G_Con. Each change to the serial
' number runs Rk_GetVehiclemasterno, which clears the form, refills it from VehicleMaster and
' VehiclePartyDetails, and sets BtnAccept to "&Modify" or "&Accept". The party grid is edited
' through txtpartyname, txtpartyno and the row index kept in txtcindexparty, and BtnParty writes
' those boxes back into the grid. Accept saves the master row, may create or update a matching
' party row, and then rebuilds all detail rows from the grid. A flag in parameter2, read at load,
' decides whether the party grid section or the Chkparty checkbox is shown.
Option Compare Text
Option Explicit On

Public Class pmsvehiclemaster
    ''' <summary>
    ''' Untyped field shared by every text box on the form. Each GotFocus saves that box's back
    ''' colour here before painting it Lime, and its LostFocus restores from here. One field is
    ''' enough because only one box has focus at a time, and the old box loses focus before the new
    ''' one gains it.
    ''' </summary>
    Private BkColor

    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        ' As in most methods here, On Error Resume Next skips any failing statement and carries
        ' on, so errors never reach the caller. Closing goes through pmsvehiclemaster_FormClosing,
        ' which can still cancel it.
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub BtnParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnParty.Click

        On Error Resume Next
        ' The serial number must be filled in before a party row can be added. The zero test
        ' compares text, so only the exact string "0" is rejected here.
        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If
        If txtSno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If
        If txtpartyname.Text.Trim = "" Then
            MsgBox("Please Select The Party Name !!!", MsgBoxStyle.Information)
            txtpartyname.Focus()
            Exit Sub
        End If
        ' When a row is being edited, rKEditPartyNameRecordGrid has already blanked its cells, so
        ' the duplicate check does not match the row against its own old name.
        If rkCheckDupPcodeParty() Then
            MsgBox("Duplicate Party Name Not Allowed !!!", MsgBoxStyle.Information)
            txtpartyname.Focus()
            Exit Sub
        Else
            rKAddNewpartyGrid()
        End If


    End Sub
    ''' <summary>
    ''' Returns True when any grid row's name in column 1, trimmed, equals the trimmed party name
    ''' box; it stops at the first match. Only names are compared, so two rows with different codes
    ''' but the same name count as duplicates. On a DBNull cell, Rkpname keeps the previous row's
    ''' name.
    ''' </summary>
    Public Function rkCheckDupPcodeParty() As Boolean

        On Error Resume Next
        Dim Rkpname As String
        Dim rkname As String
        Dim Rk As Integer
        rkCheckDupPcodeParty = False 'No Duplicate
        Rkpname = ""
        rkname = txtpartyname.Text.Trim
        For Rk = 0 To dgparty.Rows.Count - 1
            If Not IsDBNull(dgparty.Item(1, Rk).Value) Then
                Rkpname = dgparty.Item(1, Rk).Value.ToString.Trim
            End If
            ' Option Compare Text makes this comparison ignore case, so a typed "abc" matches a
            ' stored "ABC".
            If Rkpname = rkname Then
                rkCheckDupPcodeParty = True
                Exit For
            End If
        Next Rk
        Rkpname = Nothing
        rkname = Nothing
        Rk = 0
    End Function
    ''' <summary>
    ''' Writes the code and name from the input boxes into the grid. An empty txtcindexparty means a
    ''' new row is appended; otherwise the row whose index rKEditPartyNameRecordGrid stored there is
    ''' overwritten in place. Clearing txtcindexparty at the end ends edit mode, so the next add
    ''' appends again.
    ''' </summary>
    Public Sub rKAddNewpartyGrid()

        On Error Resume Next
        ' Only an appended row raises the item count. For example, with 3 rows and txtnoofitems
        ' "3", an add goes to row index 3 and the count becomes "4", while re-saving an edited row
        ' leaves it at "3".
        If txtcindexparty.Text = "" Then txtnoofitems.Text = Val(txtnoofitems.Text) + 1
        Dim rKRowIndex As Integer
        If txtcindexparty.Text = "" Then
            dgparty.Rows.Add()
            rKRowIndex = dgparty.RowCount - 1
        Else
            rKRowIndex = Val(txtcindexparty.Text)
        End If
        ' Column 0 holds the numeric party code and column 1 the name. Rk_AcceptVehiclemasterno
        ' later stores only column 0.
        dgparty.Item(0, rKRowIndex).Value = Val(txtpartyno.Text)
        dgparty.Item(1, rKRowIndex).Value = txtpartyname.Text.Trim
        txtcindexparty.Text = ""
        txtpartyno.Text = ""
        txtpartyname.Text = ""
        txtpartyname.Focus()
        rKRowIndex = 0
    End Sub
    Private Sub dgparty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgparty.KeyDown

        On Error Resume Next
        ' Enter takes the selected row out for editing. F9 sends focus back to the name box,
        ' matching the F9 key in txtpartyname_KeyDown that moves focus into the grid.
        If e.KeyCode = Keys.Enter Then
            rKEditPartyNameRecordGrid()
        End If
        If e.KeyCode = Keys.F9 Then
            txtpartyname.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Moves the current grid row into the input boxes for editing. Its index goes into
    ''' txtcindexparty so rKAddNewpartyGrid can write it back to the same place, and both cells are
    ''' blanked meanwhile. Rows whose code is blank or zero are ignored. While another edit is open
    ''' (txtcindexparty not empty) nothing happens, so only one row is out at a time.
    ''' </summary>
    Public Sub rKEditPartyNameRecordGrid()

        On Error Resume Next
        Dim rKIndex1, rKRowIndex As Integer
        rKIndex1 = 0
        rKRowIndex = 0
        rKRowIndex = dgparty.CurrentRow.Index
        ' Val of an empty cell is 0, so a row already blanked for editing cannot be taken out a
        ' second time.
        If Val(dgparty.Item(0, rKRowIndex).Value) = 0 Then
            Exit Sub
        End If
        If txtcindexparty.Text <> "" Then Exit Sub
        txtcindexparty.Text = ""
        txtcindexparty.Text = rKRowIndex
        If Not IsDBNull(dgparty.Item(0, rKRowIndex).Value) Then
            txtpartyno.Text = Val(dgparty.Item(0, rKRowIndex).Value)
        End If

        If Not IsDBNull(dgparty.Item(0, rKRowIndex).Value) Then

            txtpartyname.Text = dgparty.Item(1, rKRowIndex).Value
        End If

        ' Blanking both cells leaves the row empty until BtnParty writes it back. An empty row has
        ' code 0, so Accept skips it if it is saved in that state.
        For rKIndex1 = 0 To 1
            dgparty.Item(rKIndex1, rKRowIndex).Value = ""
        Next rKIndex1
        txtpartyname.Focus()
        rKIndex1 = 0
        rKRowIndex = 0
    End Sub

    Private Sub dgparty_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgparty.MouseDoubleClick

        On Error Resume Next

        rKEditPartyNameRecordGrid()
    End Sub
    Private Sub txtpartyname_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartyname.DoubleClick

        On Error Resume Next
        ' Opens a two-column lookup of parties with accounttype 1, sorted by name, that writes
        ' into txtpartyname. SK_Strvalidate is then called with the pcode and pname columns to
        ' fill txtpartyno from the chosen name.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim rKSTR As String
        Dim rKREP1 As String
        Dim rKREP2 As String
        Dim rKTAB As String
        rKSTR = "PCODE, PARTY NAME"
        rKREP1 = "1000,3000"
        rKREP2 = "1,1"
        rKTAB = "SELECT party.pcode, party.pname FROM party WHERE accounttype=1 ORDER BY party.pname"
        Sk_ModSelection.Sk_MultiColSelectionWindow(txtpartyname, rKTAB, G_Con, Me.BtnParty, rKSTR, rKREP1, rKREP2, 1, 0, Nothing, "LIST OF PARTY", 0, 1, rKTAB, 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtpartyname, txtpartyno, "pcode", "pname", "party", G_Con, "")
        rKSTR = Nothing
        rKREP1 = Nothing
        rKREP2 = Nothing
        rKTAB = Nothing

    End Sub
    Private Sub txtpartyname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartyname.GotFocus

        On Error Resume Next
        ' Highlight on entry; the original colour is kept in BkColor for txtpartyname_LostFocus.
        txtpartyname.SelectAll()
        BkColor = txtpartyname.BackColor
        txtpartyname.BackColor = Color.Lime

    End Sub

    Private Sub txtpartyname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpartyname.KeyDown

        On Error Resume Next
        ' With Escape, an empty name sends focus to Reject and a filled one to Accept.
        If e.KeyCode = Keys.Escape Then
            If txtpartyname.Text.Trim = "" Then
                BtnReject.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
        Keyb(e)
        If e.KeyCode = Keys.F9 Then
            ' Jumping into the grid needs at least one counted row, because Item(0, 0) does not
            ' exist in an empty grid.
            If Val(txtnoofitems.Text) > 0 Then
                dgparty.CurrentCell = dgparty.Item(0, 0)
                dgparty.Focus()
            End If
        End If
    End Sub

    Private Sub txtpartyname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpartyname.KeyPress

        On Error Resume Next
        ' Character codes 97 to 122 are the lowercase ASCII letters, so party names are typed in
        ' upper case.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Dim rKSTR As String
        Dim rKREP1 As String
        Dim rKREP2 As String
        Dim rKTAB As String = ""
        ' On Enter, a blank name or one that SK_Strvalidate does not accept reopens the party
        ' lookup; a name it accepts lets KeyF handle the key instead.
        If Asc(e.KeyChar) = Keys.Enter Then
            If txtpartyname.Text.Trim = "" Or (Not SK_Strvalidate(txtpartyname, txtpartyno, "pcode", "Pname", "party", G_Con, "")) Then
                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
                rKSTR = "PCODE, PARTY NAME"
                rKREP1 = "1000,3000"
                rKREP2 = "1,1"
                rKTAB = "SELECT party.pcode, party.pname FROM party WHERE accounttype=1 ORDER BY party.pname"
                Sk_ModSelection.Sk_MultiColSelectionWindow(txtpartyname, rKTAB, G_Con, Me.BtnParty, rKSTR, rKREP1, rKREP2, 1, 0, Nothing, "LIST OF PARTY", 0, 1, rKTAB, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtpartyname, txtpartyno, "pcode", "pname", "party", G_Con, "")
                rKSTR = Nothing
                rKREP1 = Nothing
                rKREP2 = Nothing
            Else
                KeyF(e)
            End If
        End If
        rKTAB = Nothing
    End Sub
    Private Sub txtpartyname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartyname.LostFocus

        On Error Resume Next
        Me.txtpartyname.BackColor = BkColor

    End Sub

    Private Sub txtpartyname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpartyname.TextChanged

        On Error Resume Next
        ' Clearing the name also clears the code, so a stale code cannot be added alongside an
        ' empty name.
        If txtpartyname.Text.Trim = "" Then
            txtpartyno.Text = ""
        End If
    End Sub
    Private Sub txtpartyname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtpartyname.Validating

        On Error Resume Next
        ' Cancelling keeps focus in the box until the name passes SK_Strvalidate. Load sets
        ' BtnReject.CausesValidation to False so that Reject can still be clicked while this
        ' blocks.
        If Not SK_Strvalidate(txtpartyname, txtpartyno, "pcode", "pname", "party", G_Con, "") Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Private Sub txtSno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.GotFocus

        On Error Resume Next
        txtSno.SelectAll()
        BkColor = txtSno.BackColor
        txtSno.BackColor = Color.Lime

    End Sub
    Private Sub txtSno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyDown

        On Error Resume Next
        ' The machine name is passed to Sk_MultiIntNoCreatable and shown in the message when the
        ' number cannot be taken, so the check depends on which computer is asking.
        Dim rkcomp As String = ""
        rkcomp = My.Computer.Name.ToString
        If e.KeyCode = Keys.Escape Then
            If Not Sk_MultiIntNoCreatable(txtSno, "SNO", " ", "VehicleMaster", G_Con, rkcomp) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & rkcomp & " ???", MsgBoxStyle.Information)
                txtSno.Focus()
            Else
                ' After the number is saved, the record is reloaded only while CheckBox1 is
                ' ticked, and the box is then cleared so later keys do not reload again.
                If SK_SavemultiIntSno(txtSno, "SNO", "VehicleMaster", G_Con) Then
                    If CheckBox1.Checked Then
                        Rk_GetVehiclemasterno()
                        CheckBox1.Checked = False
                    End If
                    BtnAccept.Focus()
                End If
            End If
            ' This runs after the branch above, so an empty vehicle name always ends with focus on
            ' Reject, even when Accept had just been focused.
            If txtvehiclename.Text = "" Then
                BtnReject.Focus()
            End If
        End If
        rkcomp = Nothing
    End Sub
    Private Sub txtSno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSno.KeyPress

        On Error Resume Next
        ' The same KeyF, SK_SerialNoValidate and KeyValidate chain is used for txtlorrycapicity.
        ' CheckBox1 is handed to SK_SerialNoValidate, and both the Escape handler and
        ' txtSno_Validating reload the record only while it is checked.
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidate(e)
    End Sub
    Private Sub txtSno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyUp
        On Error Resume Next
        Dim rkTAB As String
        Dim rOrder As String
        Dim rkNoOnTask As Integer = 0
        ' Every key released in the serial box goes to JK_PrevMultiIntSno before the F2 test.
        JK_PrevMultiIntSno(e.KeyCode, txtSno, "SNO", "", "VehicleMaster", G_Con, Nothing, "", rkNoOnTask)

        ' F2 opens a list of all vehicle masters by serial number. It is sorted ascending or
        ' descending according to parameter.comboascdsc, and the chosen serial is written back
        ' into txtSno.
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            Dim rkstr As String
            Dim rkrep1 As String
            Dim rkrep2 As String
            Dim RkBool As Boolean
            Dim RsOrder As New ADODB.Recordset
            rOrder = "select parameter.comboascdsc as ASDS From parameter"
            RsOrder.Open(rOrder, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            ' When the parameter value is null, RkBool is True and the list is sorted ascending.
            If Not IsDBNull(RsOrder.Fields("ASDS").Value) Then
                RkBool = RsOrder.Fields("ASDS").Value
            Else
                RkBool = True
            End If
            If Not RsOrder Is Nothing Then RsOrder.Close()
            If RkBool Then
                rkTAB = "SELECT SNO,vehiclename FROM VehicleMaster  Order By SNO"
            Else
                rkTAB = "SELECT SNO,vehiclename FROM VehicleMaster  Order By SNO desc"
            End If
            rkstr = "SNO,VEHICLE NAME"
            rkrep1 = "700,3000"
            rkrep2 = "1,1"
            Sk_ModSelection.Sk_MultiColSelectionWindow(txtSno, rkTAB, G_Con, txtSno, rkstr, rkrep1, rkrep2, 0, 0, Nothing, "LIST OF VEHICLE MASTER", 1, 1, rkTAB, 0, Nothing, "", "", 0, "", 0)
            rkstr = Nothing
            rkrep1 = Nothing
            rkrep2 = Nothing
            RsOrder = Nothing
            RkBool = False
        End If
        rkTAB = Nothing
        rOrder = Nothing

    End Sub
    Private Sub txtSno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.LostFocus

        On Error Resume Next
        Me.txtSno.BackColor = BkColor
    End Sub

    Private Sub txtSno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.TextChanged

        On Error Resume Next
        ' Every edit of the serial text, including each typed digit, runs the serial checks and
        ' then reloads the whole form through Rk_GetVehiclemasterno. BtnDelete and
        ' Rk_AcceptVehiclemasterno also change txtSno.Text on purpose to trigger this reload.
        SK_CheckMultiStrSno(txtSno, Textbox1, "SNO", "", "VehicleMaster", G_Con)
        SK_SavemultiIntSno(txtSno, "SNO", "VehicleMaster", G_Con)
        Rk_GetVehiclemasterno()

    End Sub
    ''' <summary>
    ''' Clears the form and reloads it from the database for Val(txtSno.Text). The VehicleMaster row
    ''' fills the detail boxes, and every VehiclePartyDetails row with that sno is added to the
    ''' grid, with its name looked up in party. The BtnAccept caption it sets ("&amp;Modify" when
    ''' the row exists, otherwise "&amp;Accept") later drives the Accept confirmation text and what
    ''' happens after saving.
    ''' </summary>
    Public Sub Rk_GetVehiclemasterno()

        On Error Resume Next
        Dim rkTab As String = ""
        Dim RsRec As New ADODB.Recordset
        Dim RkRowIndex1, Rk2RowIndex, Rk2RowIndex1, rkRec As Integer
        ''Clear Datagrid'''''''''
        dgparty.DataSource = Nothing
        ' The grid and every input box are emptied first, so a serial with no record shows a blank
        ' form. MaskEdBox2 is written only when a record is found, so for a new serial it keeps
        ' the date it already held.
        dgparty.Rows.Clear()
        txtpcodeparty.Text = ""
        txtpartyname.Text = ""
        txtpartyno.Text = ""
        txtcindexparty.Text = ""
        txtvehiclename.Text = ""
        txtVehicleOwnername.Text = ""
        txtVehicletype.Text = ""
        txtchachisno.Text = ""
        txtlorrycapicity.Text = ""
        txtegineno.Text = ""
        txtAddress.Text = ""
        txtnoofitems.Text = ""
        ' Val takes the leading number of the text, so "12a" loads serial 12 and a blank box loads
        ' serial 0.
        rkTab = "select * from VehicleMaster where sno=" & Val(txtSno.Text) & ""
        RsRec.Open(rkTab, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        rkRec = RsRec.RecordCount
        If rkRec > 0 Then
            If Not IsDBNull(RsRec.Fields("vehiclename").Value) Then
                txtvehiclename.Text = RsRec.Fields("vehiclename").Value
            End If
            If Not IsDBNull(RsRec.Fields("ownername").Value) Then
                txtVehicleOwnername.Text = RsRec.Fields("ownername").Value
            End If
            If Not IsDBNull(RsRec.Fields("address").Value) Then
                txtAddress.Text = RsRec.Fields("address").Value
            End If
            If Not IsDBNull(RsRec.Fields("EngineNo").Value) Then
                txtegineno.Text = RsRec.Fields("EngineNo").Value
            End If
            If Not IsDBNull(RsRec.Fields("ChasisNo").Value) Then
                txtchachisno.Text = RsRec.Fields("ChasisNo").Value
            End If
            If Not IsDBNull(RsRec.Fields("lorrycapacity").Value) Then
                txtlorrycapicity.Text = RsRec.Fields("lorrycapacity").Value
            End If
            If Not IsDBNull(RsRec.Fields("VehicleType").Value) Then
                txtVehicletype.Text = RsRec.Fields("VehicleType").Value
            End If
            If Not IsDBNull(RsRec.Fields("VDATE").Value) Then
                ' Dates are shown as dd/MM/yyyy, the same format Load uses for today's date.
                MaskEdBox2.Text = Format(CDate(RsRec.Fields("VDATE").Value), "dd/MM/yyyy")
            Else
                MaskEdBox2.Text = Nothing
            End If
            ' txtpcodeparty keeps the linked party code so that Accept updates that party instead
            ' of creating another, and so that Delete knows which party row to remove.
            txtpcodeparty.Text = RsRec.Fields("PCODE").Value

            ' A true value ticks the box. A record with accountstatus false clears Chkparty.
            If RsRec.Fields("accountstatus").Value = True Then
                Me.Chkparty.Checked = True
            Else
                Me.Chkparty.Checked = False
            End If
            ' The caption is the form's record of whether the serial already exists.
            BtnAccept.Text = "&Modify"
        Else
            BtnAccept.Text = "&Accept"
        End If

        If Not RsRec Is Nothing Then RsRec.Close()

        ' Second query on the same recordset object, which was closed above, this time for the
        ' party rows of the serial.
        Rk2RowIndex = Val(txtSno.Text)
        rkTab = "Select * from VehiclePartyDetails where sno = " & Rk2RowIndex & ""
        RsRec.Open(rkTab, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)

        rkRec = RsRec.RecordCount
        If rkRec > 0 Then

            Do While Not RsRec.EOF
                ' The WHERE clause already limits rows to this sno, so the test holds and each
                ' pass adds one grid row and moves to the next record, in the order the recordset
                ' returns them.
                If RsRec.Fields("sno").Value = Rk2RowIndex Then
                    dgparty.Rows.Add()
                    RkRowIndex1 = dgparty.RowCount - 1
                    dgparty.Item(0, RkRowIndex1).Value = RsRec.Fields("pcode").Value
                    ' Only the code is stored in VehiclePartyDetails; the name is looked up again
                    ' in party on each load.
                    dgparty.Item(1, RkRowIndex1).Value = SK_CodeStr("pname", "pcode", RsRec.Fields("pcode").Value, "party", G_Con)
                    RsRec.MoveNext()
                    If RsRec.EOF Then Exit Do
                    RkRowIndex1 = 0

                End If
            Loop
        End If
        If Not RsRec Is Nothing Then RsRec.Close()
        Rk2RowIndex1 = dgparty.Rows.Count

        ' The item count is reset to the number of grid rows that were loaded, which is the count
        ' rKAddNewpartyGrid then increments from.
        txtnoofitems.Text = Val(Rk2RowIndex1)

        RsRec = Nothing
        rkTab = Nothing
        rkRec = 0
        Rk2RowIndex = 0
        Rk2RowIndex1 = 0
    End Sub

    Private Sub BtnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Click

        On Error Resume Next
        ' Checks run in order: serial present, serial not the text "0", vehicle registration
        ' present, at most 50 characters, then the duplicate test. The first failure puts focus on
        ' the field that caused it.
        If txtSno.Text = "" Then
            MsgBox("Please Enter Serial No !!!", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If
        If txtSno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtSno.Focus()
            Exit Sub
        End If
        If txtvehiclename.Text = "" Then
            MsgBox("Please Enter Vehicle Reg No. !!!", MsgBoxStyle.Information)
            txtvehiclename.Focus()
            Exit Sub
        End If
        ' The length is checked on the untrimmed text, while the value is trimmed when it is
        ' saved.
        If txtvehiclename.Text.Length > 50 Then
            MsgBox("Vehicle Reg No. Cannot Be More Than 50 Characters !!!", MsgBoxStyle.Information)
            txtvehiclename.Focus()
            Exit Sub
        End If
        ' SK_DplRecord is given the serial number together with the trimmed registration, which it
        ' checks against VehicleMaster.
        If SK_DplRecord("Sno", "vehiclename", "VehicleMaster", txtSno.Text, txtvehiclename.Text.Trim, G_Con) Then
            MsgBox("Duplicate Vehicle Reg No. Not Allowed !!!", vbInformation)
            txtvehiclename.Focus()
            Exit Sub
        Else
            Dim ia As MsgBoxStyle
            Dim ib As String
            Dim ic As String
            Dim id As Integer
            ia = vbYesNo + vbQuestion
            ib = BtnAccept.Text.Trim
            ' The question is built from the button caption with its first character, the "&"
            ' accelerator, dropped by Mid. For example "&Modify" gives four spaces, "Modify !!! ",
            ' a carriage return and "Are You Sure ?".
            ic = Space(4) & Mid(ib, 2, ib.Length) & " !!! " & vbCr & "Are You Sure ?"
            id = MsgBox(ic, ia)
            If id = vbYes Then
                Rk_AcceptVehiclemasterno()
            End If
            ia = Nothing
            ib = Nothing
            ic = Nothing
            id = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Saves the form. The VehicleMaster row for the serial is inserted or updated; the linked
    ''' party comes from RkAutoImportInPartyFromVmaster; then all VehiclePartyDetails rows for the
    ''' serial are deleted and one is inserted for each grid row with a nonzero code. Afterwards a
    ''' new record moves on to the next free serial number, and a modified one returns focus to the
    ''' serial box.
    ''' </summary>
    Public Sub Rk_AcceptVehiclemasterno()

        On Error Resume Next
        Dim RsMaster As New ADODB.Recordset
        Dim Rkrowindex, Rkrec, Sno As Integer
        Dim RkSql As String = ""

        Rkrowindex = 0

        RkSql = "select * from VehicleMaster where sno=" & Val(txtSno.Text) & ""
        RsMaster.Open(RkSql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Rkrec = RsMaster.RecordCount

        ' Sno and VDATE are set only when a new row is added, so saving an existing record never
        ' changes its date.
        If Rkrec = 0 Then
            RsMaster.AddNew()
        End If

        If Rkrec = 0 Then
            RsMaster.Fields("Sno").Value = Val(txtSno.Text)
        End If
        If Rkrec = 0 Then
            RsMaster.Fields("VDATE").Value = Format(CDate(MaskEdBox2.Text), "dd/MM/yyyy")
        End If

        ' With Chkparty clear the function returns 0, so PCODE is written as 0 and the party link
        ' is dropped.
        RsMaster.Fields("PCODE").Value = RkAutoImportInPartyFromVmaster(txtpcodeparty.Text)
        If Chkparty.Checked Then
            RsMaster.Fields("accountstatus").Value = True
            ' The code is copied back into txtpcodeparty so that a second save of the same form
            ' updates this party instead of allocating a new code.
            txtpcodeparty.Text = RsMaster.Fields("PCODE").Value
        Else
            RsMaster.Fields("accountstatus").Value = False
        End If
        RsMaster.Fields("vehiclename").Value = txtvehiclename.Text.Trim
        RsMaster.Fields("ownername").Value = txtVehicleOwnername.Text.Trim
        RsMaster.Fields("address").Value = txtAddress.Text.Trim
        RsMaster.Fields("EngineNo").Value = txtegineno.Text.Trim
        RsMaster.Fields("ChasisNo").Value = txtchachisno.Text.Trim
        ' Val turns a blank or non-numeric capacity into 0.
        RsMaster.Fields("lorrycapacity").Value = Val(txtlorrycapicity.Text)
        RsMaster.Fields("VehicleType").Value = txtVehicletype.Text
        ' A new row is saved with Update, and an existing row with UpdateBatch limited to the
        ' current record.
        If Rkrec = 0 Then
            RsMaster.Update()
        Else
            RsMaster.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If Rkrec = 0 Then
            RsMaster.Update()
        Else
            RsMaster.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If Not RsMaster Is Nothing Then RsMaster.Close()
        '''' For Delete record

        Sno = Val(txtSno.Text)
        P_MasterStr = txtvehiclename.Text.Trim


        ' The detail rows are replaced wholesale, so the grid becomes the complete list. A party
        ' removed from the grid, or a row left blank by an unfinished edit, is gone after saving.
        RkSql = "delete * from VehiclePartyDetails where sno=" & Sno & " "
        G_Con.Execute(RkSql)
        For Rkrowindex = 0 To dgparty.Rows.Count - 1
            If Not Val(dgparty.Item(0, Rkrowindex).Value) = 0 Then

                RkSql = "Insert Into VehiclePartyDetails(sno,pcode)values(" & Sno & "," & Val(dgparty.Item(0, Rkrowindex).Value) & ")"
                G_Con.Execute(RkSql)

            End If
        Next Rkrowindex

        ' "&Accept" means the serial did not exist when it was loaded. Assigning the next serial
        ' fires txtSno_TextChanged, which clears the form for the next entry.
        If Me.BtnAccept.Text = "&Accept" Then
            txtSno.Text = (SK_NewMultiIntSNo("SNO", "VehicleMaster", G_Con, "", ""))
            txtvehiclename.Focus()
        Else
            txtSno.Focus()
        End If
        RsMaster = Nothing
        Rkrowindex = 0
        RkSql = Nothing
        Rkrec = 0
        Sno = 0
    End Sub

    Private Sub pmsvehiclemaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        On Error Resume Next
        ' Both Reject and Button1 close the form through here. When SK_UnloadForm, called with
        ' CheckBox1 and the "Reject ???" prompt, returns False, the close is cancelled; otherwise
        ' the serial number is passed to SK_CheckMultiStrSno before the form goes.
        If SK_UnloadForm(CheckBox1, "Reject ???") Then
            SK_CheckMultiStrSno(txtSno, Textbox1, "SNO", " ", "VehicleMaster", G_Con)
        Else
            e.Cancel = True
        End If
        GC.Collect()

    End Sub

    Private Sub pmsvehiclemaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        ' The form opens on the next serial number. Setting the text fires TextChanged, so the
        ' empty record is loaded at once.
        txtSno.Text = (SK_NewMultiIntSNo("SNO", "VehicleMaster", G_Con, "", ""))

        ' With TabStop off, the first tab stop is not the serial box. txtvehiclename_Enter turns
        ' it back on once the user reaches the vehicle name.
        txtSno.TabStop = False
        BtnReject.CausesValidation = False
        MaskEdBox2.Text = Format(Today, "dd/MM/yyyy")
        Dim Rkbool As Boolean
        Dim strsql As String = ""
        Dim rsmaster As New ADODB.Recordset
        Dim rkrec As Integer = 0
        ' UCASE on the field name makes the key match regardless of how it is stored. Any row with
        ' FieldValue1 = 1 switches the form into checkbox mode.
        strsql = "select * from parameter2 where ucase(FieldName1)='VIRTUALPRDWORK' And FieldValue1=1"
        rsmaster.Open(strsql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        rkrec = rsmaster.RecordCount
        If rkrec > 0 Then
            Rkbool = True
        Else
            Rkbool = False
        End If
        If Not rsmaster Is Nothing Then rsmaster.Close()
        ' In checkbox mode the party grid and its inputs are hidden and each vehicle becomes its
        ' own party through Chkparty. Otherwise parties are picked and listed in the grid.
        If Rkbool Then
            Label2.Visible = False
            txtpartyname.Visible = False
            BtnParty.Visible = False
            dgparty.Visible = False
            Chkparty.Visible = True
        Else
            Label2.Visible = True
            txtpartyname.Visible = True
            BtnParty.Visible = True
            dgparty.Visible = True
            Chkparty.Visible = False
        End If
        Rkbool = False
        strsql = Nothing
        rsmaster = Nothing
        rkrec = 0

    End Sub

    ''' <summary>
    ''' Deletes the current serial's VehicleMaster row, its VehiclePartyDetails rows and the party
    ''' row whose pcode is in txtpcodeparty, all after one confirmation. The prompt is built from
    ''' the button caption as in BtnAccept_Click.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        Dim ia As MsgBoxStyle
        Dim ib As String
        Dim ic As String
        Dim id As Integer
        Dim Rksno As Integer
        Dim rkstr As String
        Dim rkCode As Integer
        ia = vbYesNo + vbQuestion
        ib = Me.BtnDelete.Text.Trim
        ic = Space(4) & Mid(ib, 2, ib.Length) & " !!! " & vbCr & "Are You Sure ?"
        id = MsgBox(ic, ia)
        If id = vbYes Then
            Rksno = Val(txtSno.Text)
            rkstr = "delete  * from VehicleMaster where  sno=" & Rksno & ""
            G_Con.Execute(rkstr)
            rkstr = "delete  * from VehiclePartyDetails where  sno=" & Rksno & ""
            G_Con.Execute(rkstr)
            ' txtpcodeparty holds the code loaded with the vehicle record, or the one copied back
            ' by the last save.
            Rksno = Val(Me.txtpcodeparty.Text)
            rkstr = "delete  * from party where  pcode=" & Rksno & ""
            G_Con.Execute(rkstr)
            Me.BtnAccept.Text = "&Accept"
            ' Setting the serial text to blank and then back fires txtSno_TextChanged, which
            ' reloads the now-deleted serial as an empty form.
            rkCode = txtSno.Text
            txtSno.Text = ""
            txtSno.Text = rkCode
            txtSno.Focus()
        End If
        ia = MsgBoxStyle.OkOnly
        ib = Nothing
        ic = Nothing
        id = Nothing

        Rksno = Nothing
        rkstr = Nothing
        rkCode = Nothing

    End Sub

    Private Sub txtvehiclename_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvehiclename.Enter

        On Error Resume Next
        ' Restores the tab stop that Load turned off, so the serial box can be reached with Tab
        ' from here on.
        If txtSno.TabStop = False Then
            txtSno.TabStop = True
        End If
    End Sub

    Private Sub txtvehiclename_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvehiclename.GotFocus

        On Error Resume Next
        txtvehiclename.SelectAll()
        BkColor = txtvehiclename.BackColor
        txtvehiclename.BackColor = Color.Lime

    End Sub

    Private Sub txtvehiclename_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvehiclename.KeyDown

        On Error Resume Next
        Keyb(e)

    End Sub

    Private Sub txtvehiclename_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvehiclename.KeyPress

        On Error Resume Next
        ' Letters are forced to upper case as they are typed, as in the other text boxes.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)

    End Sub
    Private Sub txtvehiclename_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvehiclename.LostFocus

        On Error Resume Next
        Me.txtvehiclename.BackColor = BkColor

    End Sub

    ''' <summary>
    ''' Runs the same checks as pressing Escape in the serial box, but cancels the focus change when
    ''' the number cannot be reserved for this machine or cannot be saved. Validation is skipped
    ''' when Reject is clicked.
    ''' </summary>
    Private Sub txtSno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSno.Validating

        On Error Resume Next

        Dim rkcomp As String = ""
        rkcomp = My.Computer.Name
        If Not Sk_MultiIntNoCreatable(txtSno, "SNO", "", "VehicleMaster", G_Con, rkcomp) Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & rkcomp & " ???", MsgBoxStyle.Information)
            e.Cancel = True
        Else
            If Not SK_SavemultiIntSno(txtSno, "SNO", "VehicleMaster", G_Con) Then
                e.Cancel = True
            Else
                If CheckBox1.Checked Then
                    Rk_GetVehiclemasterno()
                    CheckBox1.Checked = False
                End If
            End If
        End If
        rkcomp = Nothing

    End Sub

    Private Sub txtVehicleOwnername_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehicleOwnername.GotFocus

        On Error Resume Next
        txtVehicleOwnername.SelectAll()
        BkColor = txtVehicleOwnername.BackColor
        txtVehicleOwnername.BackColor = Color.Lime

    End Sub

    Private Sub txtVehicleOwnername_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVehicleOwnername.KeyDown

        On Error Resume Next
        Keyb(e)

    End Sub

    Private Sub txtVehicleOwnername_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVehicleOwnername.KeyPress

        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)

    End Sub
    Private Sub txtVehicleOwnername_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehicleOwnername.LostFocus

        On Error Resume Next
        Me.txtVehicleOwnername.BackColor = BkColor

    End Sub

    Private Sub txtAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.GotFocus

        On Error Resume Next
        txtAddress.SelectAll()
        BkColor = txtAddress.BackColor
        txtAddress.BackColor = Color.Lime

    End Sub

    Private Sub txtAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress.KeyDown

        On Error Resume Next
        Keyb(e)

    End Sub

    Private Sub txtAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress

        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)

    End Sub
    Private Sub txtAddress_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.LostFocus

        On Error Resume Next
        Me.txtAddress.BackColor = BkColor

    End Sub

    Private Sub txtegineno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtegineno.GotFocus

        On Error Resume Next
        txtegineno.SelectAll()
        BkColor = txtegineno.BackColor
        txtegineno.BackColor = Color.Lime

    End Sub

    Private Sub txtegineno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtegineno.KeyDown

        On Error Resume Next
        Keyb(e)

    End Sub

    Private Sub txtegineno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtegineno.KeyPress

        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)

    End Sub
    Private Sub txtegineno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtegineno.LostFocus

        On Error Resume Next
        Me.txtegineno.BackColor = BkColor

    End Sub

    Private Sub txtchachisno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtchachisno.GotFocus

        On Error Resume Next
        txtchachisno.SelectAll()
        BkColor = txtchachisno.BackColor
        txtchachisno.BackColor = Color.Lime

    End Sub

    Private Sub txtchachisno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtchachisno.KeyDown

        On Error Resume Next
        Keyb(e)

    End Sub

    Private Sub txtchachisno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtchachisno.KeyPress

        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)

    End Sub
    Private Sub txtchachisno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtchachisno.LostFocus

        On Error Resume Next
        Me.txtchachisno.BackColor = BkColor

    End Sub

    Private Sub txtVehicletype_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehicletype.GotFocus

        On Error Resume Next
        txtVehicletype.SelectAll()
        BkColor = txtVehicletype.BackColor
        txtVehicletype.BackColor = Color.Lime

    End Sub

    Private Sub txtVehicletype_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVehicletype.KeyDown

        On Error Resume Next
        Keyb(e)

    End Sub

    Private Sub txtVehicletype_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVehicletype.KeyPress

        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)

    End Sub
    Private Sub txtVehicletype_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehicletype.LostFocus

        On Error Resume Next
        Me.txtVehicletype.BackColor = BkColor

    End Sub

    Private Sub txtlorrycapicity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlorrycapicity.GotFocus

        On Error Resume Next
        txtlorrycapicity.SelectAll()
        BkColor = txtlorrycapicity.BackColor
        txtlorrycapicity.BackColor = Color.Lime

    End Sub

    Private Sub txtlorrycapicity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlorrycapicity.KeyDown

        On Error Resume Next
        Keyb(e)

    End Sub

    Private Sub txtlorrycapicity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlorrycapicity.KeyPress

        On Error Resume Next
        ' Capacity keys go through the same chain as the serial number, so the box accepts what
        ' those validators allow for a serial.
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidate(e)

    End Sub
    Private Sub txtlorrycapicity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlorrycapicity.LostFocus

        On Error Resume Next
        Me.txtlorrycapicity.BackColor = BkColor

    End Sub

    Private Sub txtlorrycapicity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlorrycapicity.TextChanged
    End Sub

    Private Sub BtnParty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnParty.Enter

        On Error Resume Next
        ' Buttons turn red while they have focus. The matching Leave handlers set a fixed OLE
        ' colour value instead of restoring a saved one.
        Me.BtnParty.BackColor = Color.Red

    End Sub

    Private Sub BtnAccept_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter

        On Error Resume Next
        Me.BtnAccept.BackColor = Color.Red

    End Sub

    Private Sub BtnDelete_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter

        On Error Resume Next
        Me.BtnDelete.BackColor = Color.Red

    End Sub

    Private Sub BtnReject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Enter

        On Error Resume Next
        Me.BtnReject.BackColor = Color.Red

    End Sub
    Private Sub BtnParty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnParty.Leave

        On Error Resume Next
        ' Same colour value as the other Leave handlers; it does not use BkColor.
        Me.BtnParty.BackColor = ColorTranslator.FromOle(&HFF00&)
    End Sub
    Private Sub BtnAccept_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave

        On Error Resume Next
        Me.BtnAccept.BackColor = ColorTranslator.FromOle(&HFF00&)

    End Sub
    Private Sub BtnDelete_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave

        On Error Resume Next
        Me.BtnDelete.BackColor = ColorTranslator.FromOle(&HFF00&)

    End Sub
    Private Sub BtnReject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Leave

        On Error Resume Next
        Me.BtnReject.BackColor = ColorTranslator.FromOle(&HFF00&)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error Resume Next
        ' Second close button; it also goes through the FormClosing confirmation.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps a party row matching the vehicle while Chkparty is ticked, and returns its code;
    ''' otherwise it returns 0 and does no database work. A zero or blank code gets a new pcode from
    ''' SK_NewMultiIntSNo. The party name always follows the vehicle registration, while the
    ''' creation date and account type 10 are set only on insert.
    ''' </summary>
    Function RkAutoImportInPartyFromVmaster(ByVal P_Sn) As Object

        On Error Resume Next
        Dim Rsedit1 As New ADODB.Recordset
        Dim Rkcode As Integer = 0
        Dim strsql As String
        Dim StrGotValue As String

        If Chkparty.Checked Then
            ' Val of a blank txtpcodeparty is 0, so a vehicle saved for the first time gets a new
            ' party code.
            If Val(P_Sn) = 0 Then
                P_Sn = SK_NewMultiIntSNo("pcode", "Party", G_Con, "", "")
            End If
            ' The key used below for table XXX is "Party" followed by the code; for example, code
            ' 25 gives "Party25".
            StrGotValue = "Party" & P_Sn
            strsql = "select * from party  where pcode=" & Val(P_Sn) & ""
            Rsedit1.Open(strsql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            Rkcode = Rsedit1.RecordCount
            If Rkcode = 0 Then
                Rsedit1.AddNew()
            End If
            If Rkcode = 0 Then
                Rsedit1.Fields("Pcode").Value = Val(P_Sn)
            End If
            Rsedit1.Fields("Pname").Value = Me.txtvehiclename.Text.Trim
            If Rkcode = 0 Then
                ' Removing spaces leaves "//" when only the separators are present, in which case
                ' no creation date is stored.
                If Replace(MaskEdBox2.Text.Trim, " ", "", 1, -1, CompareMethod.Text) <> "//" Then
                    Rsedit1.Fields("Cdate").Value = MaskEdBox2.Text
                End If
                ' Parties created here have account type 10, so the party lookup, which lists only
                ' accounttype 1, does not show them.
                Rsedit1.Fields("accounttype").Value = 10
            End If
            If Rkcode = 0 Then
                Rsedit1.Update()
            Else
                Rsedit1.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If Rkcode = 0 Then
                Rsedit1.Update()
            Else
                Rsedit1.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If

            If Not Rsedit1 Is Nothing Then Rsedit1.Close()
            ' Rows in XXX whose trimmed Sno equals the "Party" key are removed, using a parameter
            ' rather than text joined into the SQL.
            strsql = "Delete * From XXX Where ltrim(rtrim(Sno)) = ?"
            If StrGotValue.Trim <> "" Then
                Dim RkCmd As New ADODB.Command
                RkCmd.ActiveConnection = G_Con
                RkCmd.CommandText = strsql
                RkCmd.Parameters.Append(RkCmd.CreateParameter("Sno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, StrGotValue.Trim))
                RkCmd.Execute()
            End If
            ' Val gives the numeric code that Rk_AcceptVehiclemasterno writes to PCODE.
            RkAutoImportInPartyFromVmaster = Val(P_Sn)
        Else
            RkAutoImportInPartyFromVmaster = 0
        End If
        Rsedit1 = Nothing
        Rkcode = 0
        strsql = Nothing
        StrGotValue = Nothing
    End Function

    Private Sub Chkparty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Chkparty.KeyPress
        On Error Resume Next
        KeyF(e)
    End Sub

    ''' <summary>
    ''' Search by typing: each key is added in upper case to the text in lblMSHSearch, and
    ''' JKSearchInDataGrid searches the current column for it. For example "AB" plus c becomes
    ''' "ABC". Backspace removes the last character and becomes Chr(0), so it is not appended.
    ''' Unlike most handlers here, this one has no On Error statement.
    ''' </summary>
    Private Sub dgparty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgparty.KeyPress
        Dim lblMSHSearch1 As String = ""
        Dim Lo_LenStr As Integer
        If e.KeyChar = Chr(8) Then
            e.KeyChar = Chr(0)
            Lo_LenStr = Len(lblMSHSearch.Text)
            ' A backspace on an empty search text stops here, so no search runs.
            If Lo_LenStr > 0 Then
            Else
                Exit Sub
            End If
            Lo_LenStr = Len(lblMSHSearch.Text) - 1
            lblMSHSearch1 = Mid(Trim(lblMSHSearch.Text), 1, Lo_LenStr)
            lblMSHSearch.Text = Trim(lblMSHSearch1)
        End If
        If e.KeyChar <> Chr(0) Then
            lblMSHSearch.Text = lblMSHSearch.Text & UCase(e.KeyChar)
        End If
        JKSearchInDataGrid(dgparty, lblMSHSearch, dgparty.CurrentCell.ColumnIndex)


    End Sub

    Private Sub dgparty_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgparty.CellContentClick

    End Sub

    Private Sub JK_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs after the form has closed, once FormClosing has allowed it, and calls FlushMem on a
        ' new jkMemoryCleaner.
        Dim obj As New jkMemoryCleaner
        obj.FlushMem()
    End Sub
End Class
