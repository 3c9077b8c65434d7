' Manages a regular-customer dose entry form, passed in late-bound as Object. It assigns a serial
' number and date, and builds a five-column grid of product, quantity, days, discount percent and
' product number. Rows are added from text boxes or taken back into them, saved to the RegularCust
' header and RegularCustdetail tables over the shared G_Con connection, reloaded by serial, or
' deleted. Every routine assumes grid row 0 is the fixed header and data rows start at 1, so
' Sk_ResizeRegularCustDetailGrid must run before rows are added. A preview function collects tax
' lines and binds several recordsets to the tables of a Crystal report.
Option Compare Text

Imports Microsoft.office.interop

Module Sk_ModRegularCust
    ''' <summary>
    ''' Puts today's date into the entry box as dd/MM/yyyy, then asks SK_NewMultiIntSNo for a serial
    ''' for RegularCust, passing the Sno column, the Sdate column and that date, and finally empties
    ''' the detail grid.
    ''' </summary>
    Public Sub SK_PrepareRegularCustForm(ByVal frm As Object)
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        ' The date is read back from the box with CDate, so the serial lookup uses exactly the
        ' date the user sees.
        frm.Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "RegularCust", G_Con, CDate(frm.MaskEdBox1.Text), "Sdate")
        SK_ResizeRegularCustDetailGrid(frm)
    End Sub

    ''' <summary>
    ''' Leaves the grid with only its header row. Column indices are fixed here and relied on by the
    ''' add, remove, save and reload routines: 0 product name, 1 quantity, 2 days, 3 discount
    ''' percent, 4 product number.
    ''' </summary>
    Public Sub Sk_ResizeRegularCustDetailGrid(ByVal FRM As Object)
        Dim i As Integer

        FRM.MSHFlexGrid1.Clear()
        ' Two rows are created so that one fixed header row can be declared; the spare row is
        ' dropped again further down.
        FRM.MSHFlexGrid1.Rows = 2
        FRM.MSHFlexGrid1.set_Cols(5)

        FRM.MSHFlexGrid1.FixedRows = 1
        FRM.MSHFlexGrid1.FixedCols = 0

        FRM.MSHFlexGrid1.set_TextMatrix(0, 0, "PRODUCT NAME")
        FRM.MSHFlexGrid1.set_ColWidth(0, 3900)
        ' Widths are in twips; alignment 1 is left-centre and 7 is right-centre, so the name is
        ' left-aligned and the numbers right-aligned.
        FRM.MSHFlexGrid1.set_ColAlignment(0, 1)
        FRM.MSHFlexGrid1.set_ColAlignmentFixed(0, 1)

        FRM.MSHFlexGrid1.set_TextMatrix(0, 1, "QTY")
        FRM.MSHFlexGrid1.set_ColWidth(1, 1000)
        FRM.MSHFlexGrid1.set_ColAlignment(1, 7)
        FRM.MSHFlexGrid1.set_ColAlignmentFixed(1, 1)

        FRM.MSHFlexGrid1.set_TextMatrix(0, 2, "For Days")
        FRM.MSHFlexGrid1.set_ColWidth(2, 1050)
        FRM.MSHFlexGrid1.set_ColAlignment(2, 7)
        FRM.MSHFlexGrid1.set_ColAlignmentFixed(2, 1)

        FRM.MSHFlexGrid1.set_TextMatrix(0, 3, "Dis%")
        ' A width of 1 hides the discount column from view while still holding its value for
        ' saving.
        FRM.MSHFlexGrid1.set_ColWidth(3, 1)
        FRM.MSHFlexGrid1.set_ColAlignment(3, 7)
        FRM.MSHFlexGrid1.set_ColAlignmentFixed(3, 1)

        FRM.MSHFlexGrid1.set_TextMatrix(0, 4, "PNO")
        ' The product number column is hidden the same way; it carries the Pno1 key written to the
        ' detail table.
        FRM.MSHFlexGrid1.set_ColWidth(4, 1)
        FRM.MSHFlexGrid1.set_ColAlignment(4, 7)
        FRM.MSHFlexGrid1.set_ColAlignmentFixed(4, 1)

        ' Drops the spare row, so Rows becomes 1 and holds only the header.
        FRM.MSHFlexGrid1.Rows = FRM.MSHFlexGrid1.Rows - 1
        ' Paints each header cell with the fixed colours. This leaves the current cell at row 0
        ' and the last column.
        For i = 0 To FRM.MSHFlexGrid1.get_Cols() - 1
            FRM.MSHFlexGrid1.Row = 0
            FRM.MSHFlexGrid1.Col = i
            FRM.MSHFlexGrid1.CellBackColor = FRM.MSHFlexGrid1.BackColorFixed
            FRM.MSHFlexGrid1.CellForeColor = FRM.MSHFlexGrid1.ForeColorFixed
        Next i
    End Sub

    ''' <summary>
    ''' Validates the entry boxes, then appends them as one grid row. Checks run in order: serial,
    ''' date, quantity, customer, product, duplicate product, quantity again, days. The first
    ''' failure shows a message, focuses that box and exits, so no row is added.
    ''' </summary>
    Public Sub SK_FillRegularCustdetail(ByVal FRM As Object)
        Dim TMPROW As Integer

        If FRM.Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            FRM.Text1.Focus()
            Exit Sub
        ElseIf FRM.MaskEdBox1.Text = "  /  /    " Then
            MsgBox("Please Enter Entry Date ???", MsgBoxStyle.Information)
            FRM.MaskEdBox1.Focus()
            Exit Sub
        ElseIf FRM.Text5.Text = "" Then
            MsgBox("Please Enter The Qty ???", MsgBoxStyle.OkOnly)
            FRM.Text5.Focus()
            Exit Sub
        ElseIf FRM.Text2.Text.Trim = "" Then
            MsgBox("Please Enter Customer Name ???", MsgBoxStyle.Information)
            FRM.Text2.Focus()
            Exit Sub
        ElseIf FRM.Text4.Text.Trim = "" Then
            MsgBox("Please Enter Product Name ???", MsgBoxStyle.Information)
            FRM.Text4.Focus()
            Exit Sub
        ElseIf SK_DuplicateRegCustProd(FRM) = True Then
            MsgBox("Duplicate Product Not Allowed ???", MsgBoxStyle.Information)
            FRM.Text4.Focus()
            Exit Sub
        ElseIf FRM.Text5.Text.Trim = "" Then
            MsgBox("Please Enter Dose Qty ???", MsgBoxStyle.Information)
            FRM.Text5.Focus()
            Exit Sub
        ElseIf FRM.Text7.Text.Trim = "" Then
            MsgBox("Please Enter Dose Qty For Days ???", MsgBoxStyle.Information)
            FRM.Text7.Focus()
            Exit Sub
        End If

        ' The new row's index equals the old row count. With a header and two items, Rows is 3, so
        ' the item goes into row 3 and Rows becomes 4.
        TMPROW = FRM.MSHFlexGrid1.Rows
        FRM.MSHFlexGrid1.Rows = TMPROW + 1
        FRM.MSHFlexGrid1.set_TextMatrix(TMPROW, 0, FRM.Text4.Text.Trim)
        ' Val reads leading digits only: "12abc" gives 12 and a blank box gives 0.
        FRM.MSHFlexGrid1.set_TextMatrix(TMPROW, 1, Val(FRM.Text5.Text))
        FRM.MSHFlexGrid1.set_TextMatrix(TMPROW, 2, Val(FRM.Text7.Text))
        ' The discount is stored with two decimals. For example, Text6 "5" becomes "5.00".
        FRM.MSHFlexGrid1.set_TextMatrix(TMPROW, 3, Format(Val(FRM.Text6.Text), "########0.00"))
        ' Text12 is not cleared with the four boxes below, so the product number stays for the
        ' next entry unless it is replaced.
        FRM.MSHFlexGrid1.set_TextMatrix(TMPROW, 4, Val(FRM.Text12.Text))
        If FRM.MSHFlexGrid1.Rows > 1 Then FRM.MSHFlexGrid1.FixedRows = 1
        FRM.Text4.Text = ""
        FRM.Text5.Text = ""
        FRM.Text6.Text = ""
        FRM.Text7.Text = ""

        FRM.Text4.Focus()
    End Sub

    ''' <summary>
    ''' Compares the trimmed product name with column 0 of each data row and returns True at the
    ''' first match. Option Compare Text makes the match case-insensitive, so "aspirin" equals
    ''' "ASPIRIN". With only the header row, the loop runs zero times and the result is False.
    ''' </summary>
    Public Function SK_DuplicateRegCustProd(ByVal frm As Object) As Boolean
        Dim r As Integer
        SK_DuplicateRegCustProd = False
        For r = 1 To frm.MSHFlexGrid1.Rows - 1
            If frm.Text4.Text.ToString.Trim = frm.MSHFlexGrid1.get_TextMatrix(r, 0) Then
                SK_DuplicateRegCustProd = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Copies the selected grid row back into the entry boxes and removes it, so the user can
    ''' change it and add it again. Row 0 is the header and is never taken.
    ''' </summary>
    Public Sub SK_RemoveRegularCustdetailItem(ByVal frm As Object)
        Dim STRRow As Integer
        STRRow = frm.MSHFlexGrid1.Row

        If STRRow > 0 Then
            frm.Text4.Text = frm.MSHFlexGrid1.get_TextMatrix(STRRow, 0)
            frm.Text5.Text = frm.MSHFlexGrid1.get_TextMatrix(STRRow, 1)
            frm.Text7.Text = frm.MSHFlexGrid1.get_TextMatrix(STRRow, 2)
            frm.Text6.Text = frm.MSHFlexGrid1.get_TextMatrix(STRRow, 3)
            frm.Text12.Text = frm.MSHFlexGrid1.get_TextMatrix(STRRow, 4)
            ' Moves the chosen row to the end, then shrinks Rows by one to drop it. With rows 0 to
            ' 3 and row 1 selected, the old rows 2 and 3 become rows 1 and 2.
            frm.MSHFlexGrid1.set_RowPosition(STRRow, frm.MSHFlexGrid1.Rows - 1)
            frm.MSHFlexGrid1.Rows = frm.MSHFlexGrid1.Rows - 1
            frm.Text4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves the form. All detail rows for the serial are deleted, then one row is inserted per
    ''' grid row, so the grid replaces the stored detail in full. After that, the header is inserted
    ''' or updated. On Error Resume Next lets every step run even when an earlier one fails.
    ''' </summary>
    Public Sub Sk_AcceptRegularCustno(ByVal FRM As Object, Optional ByRef P_Print As Object = Nothing)
        On Error Resume Next
        Dim CMD As Object
        Dim TmpNoofRecord As Double, ItmNo As Integer
        Dim Mytable1 As New ADODB.Recordset
        If FRM.Text1.Text.Trim = "" Then
            MsgBox("Please Enter Serial No ???", MsgBoxStyle.Information)
            FRM.Text1.Focus()
            Exit Sub
        ElseIf FRM.MaskEdBox1.Text = "  /  /    " Then
            MsgBox("Please Enter Entry Date ???", MsgBoxStyle.Information)
            FRM.MaskEdBox1.Focus()
            Exit Sub
        ElseIf FRM.Text2.Text.Trim = "" Then
            MsgBox("Please Enter Customer Name ???", MsgBoxStyle.Information)
            FRM.Text2.Focus()
            Exit Sub
        ElseIf FRM.MSHFlexGrid1.Rows = 1 Then
            MsgBox("Please Enter Dose Detail ???", MsgBoxStyle.Information)
            FRM.Text5.Focus()
            Exit Sub
        End If
        Dim CmdClick As String = String.Empty
        ' Opening a recordset on a Delete statement runs it. The arguments 3 and 2 are the ADO
        ' static cursor and pessimistic lock. Val makes the serial numeric, so "12a" is used as 12
        ' everywhere below.
        CmdClick = "Delete * From RegularCustdetail Where Sno = (" & Val(FRM.Text1.Text) & ")"
        Mytable1.Open(CmdClick, G_Con, 3, 2)

        ' Each pass reopens the recordset, adds one row and closes it again. Grid columns 4, 1, 2
        ' and 3 map to Pno1, Quantity, Fordays and Discountper.
        For ItmNo = 1 To FRM.MSHFlexGrid1.Rows - 1
            Dim CmdDetailclick As String = String.Empty
            CmdDetailclick = "Select * From RegularCustdetail Where Sno = (" & Val(FRM.Text1.Text) & ")"
            Mytable1.Open(CmdDetailclick, G_Con, 3, 2)
            Mytable1.AddNew()
            Mytable1.Fields("Sno").Value = Val(FRM.Text1.Text)
            Mytable1.Fields("Pno1").Value = Val(FRM.MSHFlexGrid1.get_TextMatrix(ItmNo, 4))
            Mytable1.Fields("Quantity").Value = Val(FRM.MSHFlexGrid1.get_TextMatrix(ItmNo, 1))
            Mytable1.Fields("Fordays").Value = Val(FRM.MSHFlexGrid1.get_TextMatrix(ItmNo, 2))
            Mytable1.Fields("Discountper").Value = Val(FRM.MSHFlexGrid1.get_TextMatrix(ItmNo, 3))
            Mytable1.Update()
            Mytable1.Close()
        Next
        ' Err keeps the latest error, so one message covers the delete and all inserts. It is
        ' cleared so that the header save starts clean.
        If Err.Number <> 0 Then
            MsgBox("Dose Detail Not Saved ???" & Chr(13) & Err.Description, MsgBoxStyle.Critical)
            Err.Clear()
        End If
        Dim CmdHeaderClick As String = String.Empty
        CmdHeaderClick = "Select * From RegularCust Where Sno = (" & Val(FRM.Text1.Text) & ")"
        Mytable1.Open(CmdHeaderClick, G_Con, 3, 2)
        ' The static cursor gives a real record count. A count of 0 means a new header, so AddNew
        ' runs and Sno is set only then; otherwise the fields of the existing row are overwritten.
        TmpNoofRecord = Mytable1.RecordCount
        If TmpNoofRecord = 0 Then Mytable1.AddNew()
        If TmpNoofRecord = 0 Then Mytable1.Fields("Sno").Value = Val(FRM.Text1.Text)
        ' Removing the spaces from a blank date mask leaves "//", so the date is stored only when
        ' one was typed.
        If Replace(FRM.MaskEdBox1.Text, " ", "") <> "//" Then Mytable1.Fields("Sdate").Value = Format(CDate(FRM.MaskEdBox1.Text), "dd/MM/yyyy")
        ' A blank From or To date is stored as DBNull rather than as the mask text.
        If FRM.MaskEdBox2.Text <> "  /  /    " Then
            Mytable1.Fields("Fromdate").Value = FRM.MaskEdBox2.Text
        Else
            Mytable1.Fields("Fromdate").Value = DBNull.Value
        End If
        If FRM.MaskEdBox3.Text <> "  /  /    " Then
            Mytable1.Fields("Todate").Value = FRM.MaskEdBox3.Text
        Else
            Mytable1.Fields("Todate").Value = DBNull.Value
        End If
        Mytable1.Fields("Pcode").Value = Val(FRM.Text10.Text)
        Mytable1.Fields("DoctorNo").Value = Val(FRM.Text11.Text)
        ' Noitem counts the data rows, excluding the header. Four grid rows give 3.
        Mytable1.Fields("Noitem").Value = FRM.MSHFlexGrid1.Rows - 1
        If LTrim(RTrim(FRM.Text8.Text)) <> "" Then
            Mytable1.Fields("Remarks").Value = LTrim(RTrim(FRM.Text8.Text))
        Else
            Mytable1.Fields("remarks").Value = DBNull.Value
        End If
        ' A new row is written with Update; an existing one with UpdateBatch(1), where 1 limits
        ' the write to the current record.
        If TmpNoofRecord = 0 Then
            Mytable1.Update()
        Else
            Mytable1.UpdateBatch(1)
        End If
        If TmpNoofRecord = 0 Then
            Mytable1.Update()
        Else
            Mytable1.UpdateBatch(1)
        End If
        Mytable1.Close()
        ' The print branch runs only when P_Print is positive and the invoiceformatselection field
        ' of Mytable328 is not False. It then sets CMD's fields to the REGULARCUSTOMER tag and the
        ' serial and shows CMD modally.
        If P_Print > 0 Then
            If Mytable328.Fields("invoiceformatselection").Value = False Then
            Else
                CMD.Frame8.Visible = True
                CMD.Combo1.Text = "REGULARCUSTOMER"
                CMD.Tag = "REGULARCUSTOMER"
                CMD.Text5.Text = FRM.Text1.Text
                CMD.Show(1)
            End If
        End If
        ' The button caption set by Sk_GetRegularCustno tells the mode. After an Accept, a fresh
        ' serial is fetched and focus moves to the customer; after a Modify, focus returns to the
        ' serial.
        If FRM.Command2.Text = "&Accept" Then
            FRM.Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "RegularCust", G_Con, CDate(FRM.MaskEdBox1.Text), "Sdate")
            FRM.Text2.Focus()
        Else
            FRM.Text1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes answer, deletes the detail rows and then the header for the numeric serial.
    ''' </summary>
    Public Sub Sk_DeleteRegularCustno(ByVal FRM As Object)
        On Error Resume Next
        Dim Akey As String
        Dim TMPSLNO As Integer
        Akey = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If Akey = vbYes Then

            Dim Mytable As New ADODB.Recordset

            Dim CmdClick As String = String.Empty
            CmdClick = "Delete * From RegularCustdetail Where Sno = (" & Val(FRM.Text1.Text) & ")"
            Mytable.Open(CmdClick, G_Con, 3, 2)

            Dim CmdDetailclick As String = String.Empty
            CmdDetailclick = "Delete * From RegularCust Where Sno = (" & Val(FRM.Text1.Text) & ")"
            Mytable.Open(CmdDetailclick, G_Con, 3, 2)

            ' Text1 is blanked and then set back to the same serial, so the box sees two text
            ' changes even though the value ends unchanged.
            TMPSLNO = FRM.Text1.Text
            FRM.Text1.Text = ""
            FRM.Text1.Text = (TMPSLNO)
            FRM.Text1.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Loads the record whose serial is in Text1. The entry boxes are cleared, the grid is reset,
    ''' the detail rows are filled in, then the header fields. The button caption becomes Modify
    ''' when a header is found and Accept when none is, which Sk_AcceptRegularCustno reads.
    ''' </summary>
    Public Sub Sk_GetRegularCustno(ByVal frm As Object)
        Dim NOROW As Object, Length As Object

        Dim Mytable As New ADODB.Recordset
        frm.Text2.Text = ""
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text5.Text = ""
        frm.Text6.Text = ""
        frm.Text7.Text = ""
        frm.Text10.Text = ""
        frm.Text11.Text = ""
        frm.Text12.Text = ""
        frm.Text8.Text = ""


        Sk_ResizeRegularCustDetailGrid(frm)

        ' Text must fit the mask, so the mask is removed while the box is blanked and then put
        ' back. Mono resets TextMaskFormat when Mask is set, so each box's format is put back too.
        Dim M_Fmt2 As System.Windows.Forms.MaskFormat = frm.MaskEdBox2.TextMaskFormat, M_Fmt3 As System.Windows.Forms.MaskFormat = frm.MaskEdBox3.TextMaskFormat
        frm.MaskEdBox2.Mask = ""
        frm.MaskEdBox2.Text = ""
        frm.MaskEdBox2.Mask = "##/##/####"
        frm.MaskEdBox2.TextMaskFormat = M_Fmt2

        frm.MaskEdBox3.Mask = ""
        frm.MaskEdBox3.Text = ""
        frm.MaskEdBox3.Mask = "##/##/####"
        frm.MaskEdBox3.TextMaskFormat = M_Fmt3

        Dim CmdDetailClick As String = String.Empty
        CmdDetailClick = "Select * From RegularCustdetail Where Sno = (" & Val(frm.Text1.Text) & ")"
        Mytable.Open(CmdDetailClick, G_Con, 3, 2)

        ' With no detail rows, the loop is skipped and the grid keeps only its header.
        Length = Mytable.RecordCount
        If Length > 0 Then
            Do While Not Mytable.EOF
                NOROW = frm.MSHFlexGrid1.Rows
                frm.MSHFlexGrid1.Rows = NOROW + 1
                ' Column 0 shows the product name looked up in Product by Pno1, while the raw Pno1
                ' goes into hidden column 4 for saving.
                frm.MSHFlexGrid1.set_TextMatrix(NOROW, 0, SK_ModGlobal.SK_CodeStr("PName", "Pno1", Mytable.Fields("Pno1").Value, "Product", G_Con))
                frm.MSHFlexGrid1.set_TextMatrix(NOROW, 1, Mytable.Fields("Quantity").Value)
                frm.MSHFlexGrid1.set_TextMatrix(NOROW, 2, Mytable.Fields("Fordays").Value)
                frm.MSHFlexGrid1.set_TextMatrix(NOROW, 3, Mytable.Fields("Discountper").Value)
                frm.MSHFlexGrid1.set_TextMatrix(NOROW, 4, Mytable.Fields("Pno1").Value)
                Mytable.MoveNext()
            Loop
        End If
        Mytable.Close()
        If frm.MSHFlexGrid1.Rows > 1 Then frm.MSHFlexGrid1.FixedRows = 1


        Dim CmdClick As String = String.Empty
        CmdClick = "Select * From RegularCust Where Sno = (" & Val(frm.Text1.Text) & ")"
        Mytable.Open(CmdClick, G_Con, 3, 2)

        Length = Mytable.RecordCount
        If Length > 0 Then
            ' Each stored date is shown as dd/MM/yyyy; an empty value leaves the box as it was.
            ' MaskEdBox1 is not blanked beforehand, so it keeps its previous date when Sdate is
            ' empty.
            If Mytable.Fields("Sdate").Value.ToString() <> "" Then
                frm.MaskEdBox1.Text = Format(CDate(Mytable.Fields("Sdate").Value.ToString()), "dd/MM/yyyy")
            End If

            If Mytable.Fields("Fromdate").Value.ToString() <> "" Then
                frm.MaskEdBox2.Text = Format(CDate(Mytable.Fields("Fromdate").Value.ToString()), "dd/MM/yyyy")
            End If
            If Mytable.Fields("Todate").Value.ToString() <> "" Then
                frm.MaskEdBox3.Text = Format(CDate(Mytable.Fields("Todate").Value.ToString()), "dd/MM/yyyy")
            End If
            If CStr(Mytable.Fields("Pcode").Value) <> "" Then
                frm.Text10.Text = Mytable.Fields("Pcode").Value
            End If
            ' Names are looked up only for positive codes: the customer in Party by Pcode into
            ' Text2, and the doctor in doctor by Sno into Text3.
            If Val(frm.Text10.Text) > 0 Then frm.Text2.Text = SK_ModGlobal.SK_CodeStr("Pname", "Pcode", Val(frm.Text10.Text), "Party", G_Con)
            If CStr(Mytable.Fields("DoctorNo").Value) <> "" Then frm.Text11.Text = Mytable.Fields("DoctorNo").Value
            If Val(frm.Text11.Text) > 0 Then frm.Text3.Text = SK_ModGlobal.SK_CodeStr("Pname", "Sno", Val(frm.Text11.Text), "doctor", G_Con)

            ' A null remark leaves the remarks box blank.
            If IsDBNull(Mytable.Fields("Remarks").Value) = False Then
                If CStr(Mytable.Fields("Remarks").Value) <> "" Then frm.Text8.Text = Mytable.Fields("Remarks").Value
            Else
                frm.Text8.Text = ""
            End If

            frm.Command2.Text = "&Modify"
        Else
            frm.Command2.Text = "&Accept"
        End If
        Mytable.Close()
    End Sub

    ''' <summary>
    ''' Prepares a report preview for one serial. It asks for a copy count, gathers tax lines, binds
    ''' eight report tables to fresh recordsets, then either shows the viewer or only builds a name,
    ''' and finally replaces the report file with a temporary copy.
    ''' </summary>
    Public Function HK_RegularCustPreview(ByRef P_RptName As Object, ByRef P_Invno As Object, ByRef P_MTable As Object, ByRef P_Dtable As Object, Optional ByRef P_Type As Integer = 0, Optional ByRef P_PrtSetup As Integer = 0, Optional ByRef P_Papersize As Integer = 0, Optional ByRef P_Height As Integer = 0, Optional ByRef P_Width As Integer = 0, Optional ByRef P_Orientation As Integer = 0, Optional ByRef P_Top As Integer = 0, Optional ByRef P_Bottom As Integer = 0, Optional ByRef P_Left As Integer = 0, Optional ByRef P_Right As Integer = 0)

        On Error GoTo Push
        Dim ViewerForm As Object
        Dim Form As Object = ViewerForm
        Dim CrApp As Object
        Dim OwnerForm As Object
        Dim PortraitMode As Object
        Dim LandscapeMode As Object
        Dim DmPath As Object
        Dim RptPath As Object
        Dim Ap As Object
        Dim SORTCODE As Object
        Dim APIST As Object
        Dim APIMAS As Object
        Dim AAREA As Object
        Dim ACOM As Object
        Dim Ars As Object
        Dim cd As Object
        Dim cmNcollection As Object
        Dim HK_RptPath As Object
        Dim Tstr As String
        Dim L_V As String
        Dim ATT As String
        Dim TAT As String
        Dim MYNT1 As String
        Dim Ley As String
        Dim AA As String
        Dim F1 As String
        Dim J As String
        Dim TTAX As Double
        Dim TAMT As Double
        Dim MMDCODE As String
        Dim IREC As Double
        Dim MMDCODE1 As Double
        Dim STAROUT As Double
        'TO PRINT DUPLICATE INVOICE
        Dim total_pageno As String
        Dim Noofcopy As String
        Dim I As Integer
        ' Turns the copy count into a quoted list for the PCopymaster filter. For example, 3 gives
        ' '1','2','3', while 0, a blank or non-numeric input gives '1'.
        Noofcopy = InputBox("Enter No. Duplicate Copy")
        total_pageno = ""
        If Val(Noofcopy) > 0 Then
            I = 1
            Do Until Val(I) > Val(Noofcopy)
                If total_pageno = "" Then
                    total_pageno = "'" & I & "'"
                Else
                    total_pageno = total_pageno & "," & "'" & I & "'"
                End If
                I = I + 1
            Loop
        Else
            total_pageno = "'1'"
        End If

        Dim Mytable As New ADODB.Connection, Mydst2 As New ADODB.Recordset, Mydst1 As New ADODB.Recordset
        Dim MytableP As New ADODB.Recordset, MytableD As New ADODB.Recordset, MytableC As New ADODB.Recordset, Mytableu As New ADODB.Recordset
        Dim Myset As New ADODB.Recordset, Mysln As New ADODB.Recordset
        Mytable.Open(ADOStrcnn)

        Form.Caption = "Print Preview"


        ' The Invtaxdetail rows are filtered on Val(Type) equal to this text value.
        F1 = "8"

        Dim CmdClick As String = String.Empty
        ' Single quotes in the invoice number are doubled so that it stays inside the SQL string
        ' literal.
        CmdClick = "Select * From Invtaxdetail Where Invno = '" & Replace(P_Invno, "'", "''") & "' And Val(Type) = '" & F1 & "'"
        Mydst1.Open(CmdClick, Mytable, 3, -1)

        IREC = Mydst1.RecordCount
        ' Builds carriage-return-joined lists of account names, taxable amounts and tax amounts,
        ' with a blank name shown as BLANK, and adds up both amounts. For example, rows of 100 and
        ' 5, then 200 and 10, give totals of 300 and 15.
        Do While Not Mydst1.EOF
            If ((Mydst1.Fields("Accountname").Value).ToString) <> "" Then
                MMDCODE = (Mydst1.Fields("Accountname").Value).ToString
            Else
                MMDCODE = "BLANK"
            End If

            If CStr(Mydst1.Fields("TaxOnAmt").Value) <> "" Then
                ' Format returns text that is then stored in a Double, so the effect is rounding
                ' to two decimals: 12.3456 becomes 12.35.
                TTAX = Format(Mydst1.Fields("TaxOnAmt").Value, "########0.00")
            Else
                TTAX = "0.00"
            End If

            If CStr(Mydst1.Fields("TaxAmt").Value) <> "" Then
                TAMT = Format(Mydst1.Fields("TaxAmt").Value, "########0.00")
            Else
                TAMT = "0.00"
            End If

            If Tstr = "" Then
                Tstr = MMDCODE
            Else
                Tstr = Tstr & Chr(13) & MMDCODE
            End If

            If ATT = "" Then
                ATT = CStr(TTAX)
            Else
                ATT = ATT & Chr(13) & CStr(TTAX)
            End If

            If TAT = "" Then
                TAT = CStr(TAMT)
            Else
                TAT = TAT & Chr(13) & CStr(TAMT)
            End If

            MMDCODE1 = Val(MMDCODE1) + Val(TTAX)
            STAROUT = Val(STAROUT) + Val(TAMT)
            Mydst1.MoveNext()
        Loop
        Mydst1.Close()

        MMDCODE1 = Format(Val(MMDCODE1), "########0.00")
        STAROUT = Format(Val(STAROUT), "########0.00")

        Ars = Nothing
        RptPath = DmPath & "\" & P_RptName


        ' The report's tables 1 to 8 are bound below, in order, to: header, detail, product,
        ' party, doctor, company, unit and the copy list.
        Ars = CrApp.OpenReport(RptPath, 1)

        AAREA = Ars.Database.Tables(1)
        ACOM = Ars.Database.Tables(2)
        APIMAS = Ars.Database.Tables(3)
        APIST = Ars.Database.Tables(4)
        SORTCODE = Ars.Database.Tables(5)
        Ap = Ars.Database.Tables(6)
        cd = Ars.Database.Tables(7)
        cmNcollection = Ars.Database.Tables(8)

        ' The first table's connection settings are replaced by the ADO connection string, read
        ' through the ADO database driver.
        With AAREA.ConnectionProperties
            AAREA.DllName = "crdb_ado.dll"
            .DeleteAll()
            .Add("Connectionstring", ADOStrcnn)
        End With

        ' Header and detail queries use the table names passed in and filter on the numeric
        ' serial. Str puts a leading space before a positive number, which LTrim removes, so "15"
        ' gives "Sno = 15".
        L_V = "SELECT " & P_MTable & ".* from " & P_MTable & " Where " & P_MTable & ".Sno = " & LTrim(Str(Val(P_Invno))) & ""
        Ley = "SELECT " & P_Dtable & ".* FROM " & P_Dtable & " Where " & P_Dtable & ".Sno = " & LTrim(Str(Val(P_Invno))) & ""

        J = "Select Count(" & P_Dtable & ".Pno1) From " & P_Dtable & " Where " & P_Dtable & ".Pno1 = Product.Pno1 And " & P_Dtable & ".Sno = " & LTrim(Str(Val(P_Invno))) & ""

        Mydst1.Open(L_V, Mytable, 3, -1)
        MytableP.Open(Ley, Mytable, 3, -1)


        HK_RptPath = ""
        HK_RptPath = "Select * From PCopymaster Where Val(Pcopyno) In (" & total_pageno & ")"
        Myset.Open(HK_RptPath, Mytable, 3, -1)


        Tstr = ""
        Tstr = "Select * From product"
        MytableD.Open(Tstr, Mytable, 3, -1)

        ATT = ""
        ATT = "Select * From party"
        MytableC.Open(ATT, Mytable, 3, -1)

        TAT = ""
        TAT = "Select * From doctor"
        Mytableu.Open(TAT, Mytable, 3, -1)

        AA = ""
        AA = "Select * From company"
        Mysln.Open(AA, Mytable, 3, -1)

        MYNT1 = ""
        MYNT1 = "Select * From unit"
        Mydst2.Open(MYNT1, Mytable, 3, -1)


        MYNT1 = ""
        MYNT1 = "Select * From PCopymaster Where Val(Pcopyno) In (" & total_pageno & ")"
        Myset.Close()
        Myset.Open(MYNT1, Mytable, 3, -1)

        AAREA.SetDataSource(Mydst1)
        AAREA.Location = Mytable.Properties(7).Value

        ACOM.SetDataSource(MytableP)
        ACOM.Location = Mytable.Properties(7).Value

        APIMAS.SetDataSource(MytableD)
        APIMAS.Location = Mytable.Properties(7).Value

        APIST.SetDataSource(MytableC)
        APIST.Location = Mytable.Properties(7).Value

        SORTCODE.SetDataSource(Mytableu)
        SORTCODE.Location = Mytable.Properties(7).Value

        Ap.SetDataSource(Mysln)
        Ap.Location = Mytable.Properties(7).Value

        cd.SetDataSource(Mydst2)
        cd.Location = Mytable.Properties(7).Value

        cmNcollection.SetDataSource(Myset)
        cmNcollection.Location = Mytable.Properties(7).Value

        ' Discarding saved data makes the report use the recordsets just bound rather than data
        ' stored in the report file.
        Ars.DiscardSavedData()

        ' Orientation 1 selects portrait and 2 selects landscape; any other value leaves the
        ' report's setting unchanged.
        If P_Orientation = 1 Then
            Ars.PaperOrientation = PortraitMode
        End If

        If P_Orientation = 2 Then
            Ars.PaperOrientation = LandscapeMode
        End If

        If P_PrtSetup > 0 Then
            Ars.PrinterSetup(OwnerForm.hwnd)
        End If

        ' Type 0 shows the report in the viewer form modally; any other type only builds a name
        ' from the invoice number.
        If P_Type = 0 Then
            Form.Sk_CViewer.EnableGroupTree = False
            Form.CRDesignerCtrl1.ReportObject = Ars
            Form.CRDesignerCtrl1.EnableHelp = False
            Form.Sk_CViewer.ReportSource = Ars
            Form.Sk_CViewer.ViewReport()
            Form.Sk_CViewer.Zoom(1)
            Form.Show(1)
        Else
            ATT = "SORDER-" & P_Invno
        End If

        Mydst1.Close()
        MytableP.Close()
        MytableD.Close()
        MytableC.Close()
        Mytableu.Close()
        Mysln.Close()
        Myset.Close()

        Mytable.Close()
        Dim Mm3 As Object
        Dim TmpRptPath As String
        Dim OrgRptPath As String
        ' FileSystemObject.CopyFile overwrites by default, so the temporary report replaces the
        ' named report file before the temporary one is deleted.
        Mm3 = CreateObject("Scripting.FilesystemObject")
        TmpRptPath = DmPath & "\Sk_TempReport.rpt"
        OrgRptPath = DmPath & "\" & P_RptName
        Call Mm3.CopyFile(TmpRptPath, OrgRptPath)
        Call Mm3.DeleteFile(TmpRptPath)


        Form = Nothing
        Call ViewerForm.close()

        Exit Function
' On any error, the message is shown and Resume Next continues at the statement after the failing
' one, so the function runs on to its end.
Push:
        MsgBox(Err.Description)
        Resume Next
    End Function


End Module
