' Keeps dosage master records in the database through ADODB on the shared connection G_Con,
' working on a late-bound form that supplies Text1 (number), Text2 (name), TxtPrintName, K_RejNo,
' a grid and buttons. A new number is reserved by inserting a bare row with the highest number
' plus one and holding it in frm.K_RejNo. Saving fills or adds the row. Rejecting, saving under
' another number or reading a record deletes a reserved row that was not used. Option Compare Text
' makes string comparisons in this module case-insensitive.
Option Compare Text
Module kmdldosage
    Public Sub K_Increament_dosage_Insert(ByVal frm As Object, ByRef K_Keycode As Short)
        Dim S As String = String.Empty
        Dim RsTemp As New ADODB.Recordset
        Dim I As Integer
        ' Only key code 45 acts; any other key leaves the form and table untouched.
        If K_Keycode <> 45 Then
            Exit Sub
        End If
        ' Drops a row reserved by an earlier press so repeated presses do not pile up blank rows.
        G_Con.Execute("delete from dosage where dosageno=" & frm.K_RejNo)
        S = "select max(dosageno) from dosage"
        RsTemp.Open(S, G_Con, 3, -1)
        ' An empty table gives a NULL maximum; for example a maximum of 7 gives 8, while NULL or 0
        ' gives 1.
        If IsDBNull(RsTemp.Fields(0).Value) OrElse RsTemp.Fields(0).Value = 0 Then
            frm.Text1.Text = 1
        Else
            frm.Text1.Text = RsTemp.Fields(0).Value + 1
        End If
        RsTemp.Close()

        'insert the Nos
        RsTemp.Open("dosage", G_Con, 3, 3)
        ' K_RejNo holds the reserved number so a later save, reject or read can remove the row if
        ' it stays unused.
        frm.K_RejNo = Val(frm.Text1.Text)
        RsTemp.AddNew()
        RsTemp.Fields("dosageno").Value = frm.K_RejNo
        RsTemp.Update()

        frm.Text2.Focus()
    End Sub

    '--Clear Fields ---
    Public Sub K_Clear_dosage(ByVal frm As Object)
        'Clear_Field
        frm.Text1.Text = ""
        frm.Text2.Text = ""
        frm.TxtPrintName.Text = ""
    End Sub

    '--Edit & Updt Record ---
    Public Sub K_EditAdd_dosage(ByVal frm As Object)
        Dim RsTemp As New ADODB.Recordset
        Dim Curno As Integer
        ' Val turns non-numeric text into 0.
        Curno = Val(frm.Text1.Text)

        Dim S As String = String.Empty
        S = "select * from dosage where dosageno=" & Val(Curno)
        RsTemp.Open(S, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' An existing row, including the reserved one, is updated in place, and K_RejNo is cleared
        ' so the delete step below cannot remove the row just saved.
        If RsTemp.RecordCount > 0 Then
            RsTemp.Fields("dosagename").Value = frm.Text2.Text
            RsTemp.Fields("dosagePrintname").Value = frm.TxtPrintName.Text
            RsTemp.Update()
            WriteUserlog(frm.Text, Curno, "", "", "", "", "", "", Nothing, 1, 0)

            frm.K_RejNo = 0
        Else
            ' When the typed number has no row, a new row is added and K_RejNo is kept; for
            ' example, with 8 reserved and 5 typed, row 5 is added and row 8 is deleted below.
            RsTemp.AddNew()
            RsTemp.Fields("dosageno").Value = Val(Curno)
            RsTemp.Fields("dosagename").Value = frm.Text2.Text
            RsTemp.Fields("dosagePrintname").Value = frm.TxtPrintName.Text
            RsTemp.Update()
            WriteUserlog(frm.Text, Curno, "", "", "", "", "", "", Nothing, 1, 0)
        End If

        If frm.K_RejNo <> 0 Then
            G_Con.Execute("delete from dosage where dosageno=" & frm.K_RejNo.ToString)
            frm.K_RejNo = 0
        End If
        '--------------------------
    End Sub
    Public Sub K_Increament_dosage(ByVal frm As Object)
        Dim RsTemp As New ADODB.Recordset
        Dim I As Integer
        ' Numbers the same way as the Insert-key routine but does not first delete an earlier
        ' reserved row, and it puts focus on the number box.
        RsTemp.Open("Select max(dosageno) from dosage", G_Con, 3, -1)
        If IsDBNull(RsTemp.Fields(0).Value) OrElse RsTemp.Fields(0).Value = 0 Then
            frm.Text1.Text = 1
        Else
            frm.Text1.Text = RsTemp.Fields(0).Value + 1
        End If
        frm.K_RejNo = Val(frm.Text1.Text)
        RsTemp.Close()
        RsTemp.Open("dosage", G_Con, 3, 3)
        RsTemp.AddNew()
        RsTemp.Fields("dosageno").Value = frm.K_RejNo
        RsTemp.Update()
        frm.Text1.Focus()
    End Sub
    Public Sub K_DeleteReject_dosage(ByVal frm As Object)
        Dim RsTemp As New ADODB.Recordset
        Dim I As Short
        ' Zero means no number is reserved.
        If frm.K_RejNo <> 0 Then
            G_Con.Execute("delete from dosage where dosageno=" & Val(frm.K_RejNo))
            frm.K_RejNo = 0
        End If
    End Sub

    '--------------------------
    '-Show list of Record(s) ---
    Public Sub K_dosage_List(ByVal frm As Object, Optional ByRef KSort As Object = 0)
        Dim CurNo As Integer
        Dim I As Integer
        Dim RsTemp As New ADODB.Recordset

        ' A KSort of 0 lists the newest numbers first; any other value lists them in ascending
        ' order.
        If KSort = 0 Then
            RsTemp.Open("Select dosage.dosageno As [DOSAGE NO],dosage.dosagename As [DOSAGE NAME] " _
                                & "from dosage order by dosageno desc", G_Con, 3, -1)
        Else
            RsTemp.Open("Select dosage.dosageno As [DOSAGE NO],dosage.dosagename As [DOSAGE NAME] " _
                            & "from dosage order by dosageno", G_Con, 3, -1)
        End If
        frm.MSHFlexGrid1.set_Cols(RsTemp.Fields.Count)
        frm.MSHFlexGrid1.Rows = 1
        For i = 0 To RsTemp.Fields.Count - 1
            frm.MSHFlexGrid1.set_TextMatrix(0, i, RsTemp.Fields(i).Name)
        Next
        frm.MSHFlexGrid1.set_ColWidth(0, 1000)
        frm.MSHFlexGrid1.set_ColAlignment(0, 1)
        frm.MSHFlexGrid1.set_ColWidth(1, 2200)

        If RsTemp.RecordCount > 0 Then
            RsTemp.MoveFirst()
            Do While Not RsTemp.EOF
                ' Skips the reserved blank row so it is not offered for selection.
                If frm.K_RejNo <> RsTemp.Fields(0).Value Then
                    frm.MSHFlexGrid1.Rows = frm.MSHFlexGrid1.Rows + 1
                    CurNo = frm.MSHFlexGrid1.Rows - 1
                    For i = 0 To RsTemp.Fields.Count - 1
                        frm.MSHFlexGrid1.set_TextMatrix(CurNo, i, RsTemp.Fields(i).Value)
                    Next i
                End If
                RsTemp.MoveNext()
            Loop
            ' The header row is fixed only after the data rows have been added.
            frm.MSHFlexGrid1.FixedRows = 1
            frm.MSHFlexGrid1.Visible = True
            frm.Frame15.Visible = True
            frm.MSHFlexGrid1.Focus()
        Else
            MsgBox("No Existing Record(s)")
        End If
    End Sub
    Public Sub K_Read_dosage(ByVal frm As Object, ByRef Kno As Object)
        Dim RsTemp As New ADODB.Recordset
        Dim strSQL As String

        ' Removes any reserved blank row before another record is shown.
        G_Con.Execute("delete from dosage where dosageno=" & Val(frm.K_RejNo))
        frm.K_RejNo = 0

        frm.Text2.Text = "" 'dosagename
        strSQL = "Select * from dosage where dosageno=" & Val(Kno)
        RsTemp.Open(strSQL, G_Con, 3, -1)
        ' A found record switches the button to Modify; otherwise the fields are blanked, Text1
        ' keeps the typed number and the button reads Accept.
        If RsTemp.RecordCount > 0 Then
            frm.Text1.Text = RsTemp.Fields("dosageno").Value
            frm.Text2.Text = RsTemp.Fields("dosagename").Value
            frm.TxtPrintName.Text = RsTemp.Fields("DosagePrintName").Value
            frm.Command1.Text = "&Modify"
        Else
            frm.Text2.Text = ""
            frm.TxtPrintName.Text = ""
            frm.Command1.Text = "&Accept"
        End If

    End Sub
    '--------------------------
    Public Sub K_Delete_dosage(ByVal frm As Object)
        Dim RsTemp As New ADODB.Recordset
        Dim CurNo As Integer
        CurNo = Val(frm.Text1.Text)
        ' Deletes by the number in Text1, not by K_RejNo.
        G_Con.Execute("delete from dosage where dosageno=" & Val(CurNo))
    End Sub
    '--------------------------
    '-------------------------
    Public Function K_Duplicate_dosage(ByVal frm As Object) As Boolean
        Dim S As String = String.Empty
        Dim K_Rid As String = String.Empty
        Dim K_SrchTxt As String = String.Empty, K_CurNo As Integer
        Dim RsTemp As New ADODB.Recordset
        K_CurNo = Val(frm.Text1.Text)
        K_SrchTxt = frm.Text2.Text

        ' Excludes the current number so a record does not match itself; single quotes in the name
        ' are doubled so the SQL text stays valid.
        S = "Select * from dosage where dosageno<>" _
                & K_CurNo _
                & " And dosagename Like '" & Replace(K_SrchTxt, "'", "''") & "'"

        RsTemp.Open(S, G_Con, 3, -1)
        ' Any matching row counts as a duplicate.
        If Not RsTemp.EOF Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub RkSetLanguageToObject(ByRef obj As Object)
        ' On any error the message is shown and Resume Next carries on with the next statement, so
        ' one failed step does not stop the rest.
        On Error GoTo RkSetLanguageToObject_Error

        ' Uses a separate connection built from G_Con's connection string, which is closed before
        ' the routine exits.
        Dim ConKeralaLanguage As New ADODB.Connection
        Dim RsKeralaLanguage As New ADODB.Recordset
        Dim S As String
        With ConKeralaLanguage
            .ConnectionString = G_Con.ConnectionString
            .Open("", "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)

        End With
        ' Reads only the parameter row marked as the current language with FieldValue1 equal to 1,
        ' and takes the font name from the aliased second column.
        S = "select FieldValue1, FiledValue2 as asFontName from parameter2 where FieldName1='CurrentLanguage' and FieldValue1=1"
        With RsKeralaLanguage
            .Open(S, ConKeralaLanguage, 3, -1)
            If .RecordCount > 0 Then
                ' The font is set at size 12 only when that row exists; otherwise the object keeps
                ' its current font.
                obj.Font = New Font(CStr(RsKeralaLanguage.Fields("asFontName").Value), 12)
            End If
            .Close()
        End With
        ConKeralaLanguage.Close()
        Exit Sub

RkSetLanguageToObject_Error:

        MsgBox(Err.Description)
        Resume Next

    End Sub

End Module
