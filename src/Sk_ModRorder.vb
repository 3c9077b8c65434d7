' Handles the release-order screen: it reads and writes Rorder rows over OLE DB using the
' PmsConMfg connection string, and each routine except the preview opens and closes its own
' connections. Accepting an order inserts or updates the Rorder row keyed by Sno, then marks the
' linked ISlip row through Sk_UpdateIslipRorder; deleting clears that mark with type 0. Loading an
' order fills the form and calls Sk_GetRorderTypedetail, which supplies the prefix and start
' number that SK_NewMultiSeriesNo uses to propose the next number. The grid functions only return
' UNION SQL text for a caller to run. Every routine except SK_RorderPrintPreview uses On Error
' Resume Next, so a failing statement is skipped and the routine carries on.
Option Compare Text
Imports PmsConversionNet4.common
Imports PmsConversionNet4.SK_ModGlobal
Imports PmsConversionNet4.SK_modBasic
Imports ADODB
Imports System.Data.OleDb
Imports Microsoft.Win32
''' <summary>
''' Option Compare Text makes every string = and &lt;&gt; in this module ignore letter case. So
''' checks against the "&amp;Accept" caption, "RAW MATERIAL" and the PrintForms names match in any
''' case.
''' </summary>
Module Sk_ModRorder
    ''' <summary>
    ''' Sets the date box to today and fills Text7 and Text8 with the Sno of the raw and finished
    ''' release-order print entries registered for this form's name. If either entry is missing,
    ''' that box keeps whatever it already held.
    ''' </summary>
    Public Sub Sk_PrepareRorderForm(ByVal frm As SK_FrmRorder)
        Dim scmd As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim ssql As String
        Dim dt As New DataTable
        Dim formname As String
        On Error Resume Next
        scon.ConnectionString = PmsConMfg
        scon.Open()
        Dim ans As String = String.Empty
        formname = frm.Name
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        ' Trimming the stored Formname lets entries saved with padding still match the form's
        ' Name.
        ssql = "Select * From PrintForms Where ltrim(rtrim(Formname)) = ?"
        sdad.SelectCommand = New OleDbCommand(ssql, scon)
        sdad.SelectCommand.Parameters.AddWithValue("?", formname)
        sdad.Fill(dt)
        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            If dt.Rows(i).Item("Sname").ToString = "RELEASE ORDER (RAW)" Then
                frm.Text7.Text = dt.Rows(i).Item("Sno").ToString
            End If
            If dt.Rows(i).Item("Sname").ToString = "RELEASE ORDER (FINISHED)" Then
                frm.Text8.Text = dt.Rows(i).Item("Sno").ToString
            End If
        Next
        dt.Dispose()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Validates four fields in a fixed order and stops at the first empty one, focusing it. When
    ''' all four are filled, it upserts the Rorder row for the number in Text1, marks the slip, and
    ''' for a new order offers a preview and proposes the next number.
    ''' </summary>
    Public Sub Sk_AcceptRorderRefno(ByVal frm As Object)
        Dim pcon As ADODB.Connection
        Dim ssql As String
        Dim pcot As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim dt As New DataTable
        Dim Msg As String
        On Error Resume Next
        pcon = New ADODB.Connection
        pcon.Open(PmsConMfg)
        scon.ConnectionString = PmsConMfg
        scon.Open()
        If frm.Text20.Text = "" Then
            MsgBox("Please Enter/Select Rorder Type ???", MsgBoxStyle.Information)
            frm.Text20.Focus()
        ElseIf frm.Text1.text.Trim = "" Then
            MsgBox("Please Enter Ref No ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
        ElseIf frm.MaskEdBox1.text = "  /  /    " Then
            MsgBox("Please Enter Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
        ElseIf frm.Text6.text.Trim = "" Then
            MsgBox("Please Enter/Select Product ???", MsgBoxStyle.Information)
            frm.Text6.Focus()
        Else
            ssql = "Select * from [Rorder] where ltrim(rtrim(Sno)) = ?"
            sdad.SelectCommand = New OleDbCommand(ssql, scon)
            sdad.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
            sdad.Fill(dt)
            ' The row count decides the branch below: 0 rows means insert, any other count means
            ' update by Sno.
            Dim i1 As Integer = dt.Rows.Count
            If i1 = 0 Then
                dt.Rows.Add()
            End If

            Dim Stxt2, Stxt10, Stxt14, stxt6 As String
            Dim Stxt12, Stxt13 As Integer
            If frm.MaskEdBox1.Text <> "" Then
                Stxt2 = frm.MaskEdBox1.Text
            Else
                Stxt2 = ""
            End If
            ' The Val check keeps CInt away from blank or non-numeric text. "3" gives type 3,
            ' while "" or "abc" give 0.
            If Val(frm.Text12.Text.Trim) > 0 Then
                Stxt12 = CInt(frm.Text12.Text.Trim)
            Else
                Stxt12 = 0
            End If
            If frm.Text10.Text.Trim <> "" Then
                Stxt10 = frm.Text10.Text.Trim
            Else
                Stxt10 = ""
            End If
            If frm.Text6.Text.Trim <> "" Then
                stxt6 = frm.Text6.Text.Trim
            Else
                stxt6 = ""
            End If
            If frm.Text4.Text.Trim <> "" Then
                Stxt14 = frm.Text4.Text.Trim
            Else
                Stxt14 = ""
            End If

            ' Val turns blank or non-numeric text into 0, and CInt then rounds to the nearest
            ' integer with halves going to even. "12.6" stores 13 and "12.5" stores 12.
            If Not IsDBNull(frm.Text9.Text.Trim) Then
                Stxt13 = CInt(Val(frm.Text9.Text.Trim))
            Else
                Stxt13 = 0
            End If
            If i1 = 0 Then
                ' Type and ReleaseQty are built into the SQL text as integers, and the other
                ' values are positional ? parameters. OLE DB binds those by order of appearance,
                ' so the AddWithValue calls must follow the placeholder order exactly.
                ssql = "insert into Rorder (Sno,Sdate,Type,Refno,ISlip,RStandard,ReleaseQty) " + _
                "values (?,?," & Stxt12 & ",?,?,?," & Stxt13 & ")"
                pcot = New OleDbCommand(ssql, scon)
                pcot.Parameters.AddWithValue("?", frm.Text1.Text)
                pcot.Parameters.AddWithValue("?", Stxt2)
                pcot.Parameters.AddWithValue("?", Stxt10)
                pcot.Parameters.AddWithValue("?", stxt6)
                pcot.Parameters.AddWithValue("?", Stxt14)
                pcot.ExecuteNonQuery()
            Else
                ' The WHERE placeholder comes last in this statement, so the Sno value is added
                ' after the four SET values.
                ssql = "update  Rorder " & _
               "set Sdate = ? ,Type =" & CStr(Stxt12) & ",  Refno = ? , ISlip = ?, RStandard = ?, ReleaseQty = " & CStr(Stxt13) & " " & _
               "where ltrim(rtrim(Sno)) = ?"
                pcot = New OleDbCommand(ssql, scon)
                pcot.Parameters.AddWithValue("?", Stxt2)
                pcot.Parameters.AddWithValue("?", Stxt10)
                pcot.Parameters.AddWithValue("?", stxt6)
                pcot.Parameters.AddWithValue("?", Stxt14)
                pcot.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
                pcot.ExecuteNonQuery()
            End If
            dt.Dispose()
            ' Marks the slip named in Text6 as released under this order number (type 1 sets the
            ' flag).
            Call Sk_UpdateIslipRorder(frm.Text6.Text, frm.Text1.Text, 1)
            ' GetPrev sets the caption to "&Accept" when no order was found and "&Modify" when one
            ' was. Only a newly accepted order gets the preview prompt and a fresh number; a
            ' modified one just returns focus to Text1.
            If frm.Command2.Text = "&Accept" Then
                Msg = MsgBox("Print Preview ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                ' MsgBox returns a MsgBoxResult that is stored in the String Msg as its numeric
                ' text, so both sides are compared as numbers.
                If CDbl(Msg) = CDbl(MsgBoxResult.Yes) Then
                    SK_RorderPrintPreview(frm.Text1.Text.Trim)
                End If
                ' Text14 (prefix) and Text13 (start number) come from Sk_GetRorderTypedetail, so
                ' the type must be loaded before a new number can be generated.
                frm.Text1.Text = SK_NewMultiSeriesNo(frm.Text14.Text, "Sno", "Rorder", pcon, frm.MaskEdBox1.Text, "Sdate", frm.Text13.Text)
                frm.Text6.Focus()
            Else
                frm.Text1.Focus()
            End If
        End If
        ' Both connections are closed on every path, including when validation failed and no SQL
        ' ran.
        pcon.Close()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Shows the order with its type name, and the slip it releases with its product name.
    ''' </summary>
    Public Sub SK_RorderPrintPreview(ByVal P_Sno As String)
        ' Both queries are keyed by the same P_Sno. The left join keeps the order visible even
        ' when its type row is missing. The product table sits in the database referenced by
        ' Sk_RqReturnMainDbRef. With no error trap here, failures reach the caller.
        Sk_ReportPreview(PmsConMfg, "Rorder", P_Sno, "Select Rorder.*, Rordertype.Sname As Typename From Rorder Left Join Rordertype On Rorder.[Type] = Rordertype.Sno Where Rorder.Sno = ?", _
            "Select ISlip.*, a.Pname As Pname From (Rorder Inner Join ISlip On Rorder.ISlip = ISlip.Sno) Left Join " & Sk_RqReturnMainDbRef(New OleDbConnection(PmsConMfg)) & ".[Product] a On ISlip.Pno1 = a.Pno1 Where Rorder.Sno = ?")
    End Sub
    ''' <summary>
    ''' Deletes the Rorder row for Text1 without asking first, then clears the release mark on the
    ''' slip in Text6 by calling with type 0.
    ''' </summary>
    Public Sub SK_DeleteRorderRefno(ByVal frm As Object)
        Dim pcon As ADODB.Connection
        Dim ssql, formname As String
        Dim pcot As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim dt As New DataTable
        On Error Resume Next
        scon.ConnectionString = PmsConMfg
        scon.Open()
        pcon = New ADODB.Connection
        pcon.Open(PmsConMfg)
        ssql = "delete * from [Rorder] where ltrim(rtrim(Sno)) = ?"
        pcot = New OleDbCommand(ssql, scon)
        pcot.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        pcot.ExecuteNonQuery()
        Call Sk_UpdateIslipRorder(frm.Text6.Text.Trim, "", 0)
        ' The current number is saved and written back after SK_NewMultiSeriesNo runs, so Text1
        ' ends up still holding the deleted order's number.
        formname = frm.Text1.Text
        frm.Text1.Text = ""
        frm.Text1.Text = SK_NewMultiSeriesNo(frm.Text14.Text, "Sno", "Rorder", pcon, frm.MaskEdBox1.Text, "Sdate", frm.Text13.Text)
        frm.Text1.Text = formname
        frm.Text1.Focus()
        pcon.Close()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Loads the order whose number is in Text1. The dependent fields are blanked first so that an
    ''' unknown number leaves no stale values; the button states then switch between modify and
    ''' accept mode.
    ''' </summary>
    Public Sub SK_GetPrevRorderRefno(ByVal frm As SK_FrmRorder)
        Dim i As Integer
        Dim pcot As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim dt As New DataTable
        Dim ssql As String
        On Error Resume Next
        scon.ConnectionString = PmsConMfg
        scon.Open()
        frm.Text6.Text = ""
        frm.Text10.Text = ""
        frm.Text4.Text = ""
        frm.Check1.Checked = False
        frm.Text9.Text = ""
        ssql = "Select Rorder.*,RorderType.sname from [Rorder] left join RorderType on Rorder.type = RorderType.sno where ltrim(rtrim(Rorder.Sno)) = ?"
        sdad.SelectCommand = New OleDbCommand(ssql, scon)
        sdad.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text.Trim)
        sdad.Fill(dt)
        i = dt.Rows.Count
        If i > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("Sdate")) Then
                frm.MaskEdBox1.Text = Format(CDate(dt.Rows(0).Item("Sdate")), "dd/MM/yyyy").ToString
            Else
                frm.MaskEdBox1.Text = ""
            End If
            ' Type details are reloaded only when the stored type differs from Text12, which
            ' avoids overwriting the prefix fields needlessly. Text20 gets the type name only for
            ' a positive type.
            If dt.Rows(0).Item("Type") <> frm.Text12.Text Then
                frm.Text12.Text = dt.Rows(0).Item("Type").ToString
                If Val(frm.Text12.Text) > 0 Then
                    frm.Text20.Text = dt.Rows(0).Item("Sname").ToString
                End If
                Call Sk_GetRorderTypedetail(frm)
            End If
            If Not IsDBNull(dt.Rows(0).Item("Refno")) Then
                frm.Text10.Text = dt.Rows(0).Item("Refno").ToString
            Else
                frm.Text10.Text = ""
            End If
            If Not IsDBNull(dt.Rows(0).Item("ISlip")) Then
                frm.Text6.Text = dt.Rows(0).Item("ISlip").ToString
            Else
                frm.Text6.Text = ""
            End If
            If Not IsDBNull(dt.Rows(0).Item("RStandard")) Then
                frm.Text4.Text = dt.Rows(0).Item("RStandard").ToString
            Else
                frm.Text4.Text = ""
            End If
            If Not IsDBNull(dt.Rows(0).Item("ReleaseQty")) Then
                ' The format shows at least one and at most four decimals, so 12 displays as
                ' "12.0" and 12.34567 as "12.3457".
                frm.Text9.Text = Format(Val(dt.Rows(0).Item("ReleaseQty").ToString), "########0.0###")
            Else
                frm.Text9.Text = ""
            End If
            ' Command4 and Command1 are usable only while an existing order is loaded, and the
            ' Command2 caption is the mode that Sk_AcceptRorderRefno checks.
            frm.Command4.Enabled = True
            frm.Command1.Enabled = True
            frm.Command2.Text = "&Modify"

        Else
            frm.Command4.Enabled = False
            frm.Command1.Enabled = False
            frm.Command2.Text = "&Accept"
        End If
        dt.Dispose()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Returns SQL text for a grid of release orders whose type is Text12; it does not run that
    ''' query itself. It first gathers the product numbers of slips linked to such orders, then
    ''' looks up their names to label one SELECT branch per product.
    ''' </summary>
    Public Function Sk_RorderRefnoGridSQL(ByVal frm As Object) As Object
        Dim SSQL1 As String
        Dim SSQL2 As String
        Dim Ptrno, pno, i As Integer
        Dim PNAME As String
        Dim pcot As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim dt As New DataTable
        Dim dt1 As New DataTable
        On Error Resume Next
        scon.ConnectionString = PmsConMfg
        scon.Open()
        Dim Txt6 As String = String.Empty
        Dim Ptxt6 As String = String.Empty
        Dim Ans As String = String.Empty
        ' Seeding the list with "0" keeps the IN list below from ever being empty. Products 5 and
        ' 9 give "0,5,9".
        Ans = "0"
        SSQL1 = "Select Distinct ISlip.Pno1 As Pno1 From ISlip " & _
      "INNER JOIN Rorder On ISlip.Sno = Rorder.ISlip Where Rorder.Type = (" & Val(frm.Text12.Text) & ")"
        sdad.SelectCommand = New OleDbCommand(SSQL1, scon)
        sdad.Fill(dt)
        For i = 0 To dt.Rows.Count - 1 Step 1
            If dt.Rows(i).Item("Pno1").ToString <> "" Then
                Ptrno = CInt(dt.Rows(i).Item("Pno1"))
            Else
                Ptrno = 0
            End If
            If Ans = "" Then
                Ans = Val(Ptrno)
            Else
                Ans = Ans & "," & Val(Ptrno)
            End If
        Next i
        dt.Dispose()
        ' Reads the product table from another Access database file, named by File and opened with
        ' D_Pwd, using the bracketed external-database syntax.
        SSQL1 = "Select * From [; PWD=" & D_Pwd & ";DATABASE=" & File & ".accdb].[product] Where Val(Pno1) In (" & Ans & ")"

        sdad.SelectCommand = New OleDbCommand(SSQL1, scon)
        sdad.Fill(dt1)
        ' The base branch selects orders whose slip has product 0 and gives them a blank P column;
        ' per-product branches are meant to be joined to it.
        sSql1 = "SELECT Rorder.Sno As Sno1,Format(Rorder.Sdate,'dd/MM/yyyy') As Sdate,'' As P, "

        sSql1 = sSql1 & "ISlip.Batchno,ISlip.SampleQty,ISlip.ARno,ISlip.Sno FROM ISlip " & _
          "INNER JOIN (Rorder " & _
          "INNER JOIN Rordertype ON Rorder.Type = Rordertype.Sno) " & _
          "On ISlip.Sno = Rorder.ISlip Where Islip.Pno1 = (0)"
        For i = 0 To dt.Rows.Count - 1 Step 1

            If dt1.Rows(i).Item("Pname").ToString <> "" Then
                PNAME = dt1.Rows(i).Item("Pname").ToString
            Else
                PNAME = ""
            End If
            If dt1.Rows(i).Item("Pno1").ToString <> "" Then
                pno = dt1.Rows(i).Item("Pno1").ToString
            Else
                pno = 0
            End If
            ' The product name is embedded as a string literal in column P, with single quotes
            ' doubled so that O'Neil becomes 'O''Neil'.
            SSQL2 = "SELECT Rorder.Sno As Sno1,Format(Rorder.Sdate,'dd/MM/yyyy') As Sdate,'" & Replace(PNAME, "'", "''") & "' As P, "

            SSQL2 = SSQL2 & "ISlip.Batchno,ISlip.SampleQty, ISlip.ARno,ISlip.Sno FROM ISlip " & _
             "INNER JOIN (Rorder " & _
             "INNER JOIN Rordertype ON Rorder.Type Rordertype.Sno) " & _
             "On ISlip.Sno = Rorder.ISlip Where Islip.Pno1 = (" & pno & ") And Rorder.Type = (" & Val(frm.Text12.Text.Trim) & ")"
            If sSql1 = "" Then
                sSql1 = sSql1 & " UNION " & SSQL2 & ""
            End If

        Next i
        dt1.Dispose()
        ' Sorts the combined result by order date, then by order number.
        Sk_RorderRefnoGridSQL = sSql1 & " Order By Rorder.Sdate,Sno1"
        scon.Close()
    End Function
    ''' <summary>
    ''' Same construction as Sk_RorderRefnoGridSQL but across every order type, and it reads the
    ''' product table through the current connection instead of an external file.
    ''' </summary>
    Public Function Sk_RorderRefnoGridSQLAll(ByVal frm As Object) As Object
        Dim SSQL1 As String
        Dim SSQL2 As String
        Dim Ptrno, i As Integer
        Dim PNAME As String
        Dim pno As Integer
        Dim pcot As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim dt As New DataTable
        Dim dt1 As New DataTable
        On Error Resume Next
        scon.ConnectionString = PmsConMfg
        scon.Open()
        Dim Txt6 As String = String.Empty
        Dim Ptxt6 As String = String.Empty
        Dim Ans As String = String.Empty
        Ans = "0"
        SSQL1 = "Select Distinct ISlip.Pno1 As Pno1 From ISlip " & _
          "INNER JOIN Rorder On ISlip.Sno = Rorder.ISlip"

        sdad.SelectCommand = New OleDbCommand(SSQL1, scon)
        sdad.Fill(dt)
        For i = 0 To dt.Rows.Count - 1 Step 1

            If dt.Rows(i).Item("Pno1") <> 0 Then
                Ptrno = CInt(dt.Rows(i).Item("Pno1").ToString)
            Else
                Ptrno = 0
            End If
            If Ans = "" Then
                Ans = Val(Ptrno).ToString
            Else
                Ans = Ans & "," & Val(Ptrno).ToString
            End If

        Next i
        dt.Dispose()
        ' The "0" seed from above keeps this IN list valid even when no slips are linked to
        ' orders.
        SSQL1 = "Select * From product Where Val(Pno1) In (" & Ans & ")"
        sdad.SelectCommand = New OleDbCommand(SSQL1, scon)
        sdad.Fill(dt1)
        sSql1 = "SELECT Rorder.Sno As Sno1,Format(Rorder.Sdate,'dd/mm/yyyy') As Sdate,'' As P, "

        sSql1 = sSql1 & "ISlip.Batchno,ISlip.SampleQty, ISlip.ARno,ISlip.Sno FROM ISlip " & _
          "INNER JOIN (Rorder " & _
          "INNER JOIN Rordertype ON Rorder.Type = Rordertype.Sno) " & _
          "On ISlip.Sno = Rorder.ISlip Where Islip.Pno1 = (0)"
        ' Each product row adds a SELECT labelled with its name. Because sSql1 already holds the
        ' base branch, each one is appended after " UNION ", which also drops duplicate rows.
        ' Products 5 and 9 produce the base plus two branches.
        For i = 0 To dt.Rows.Count - 1 Step 1


            If dt1.Rows(i).Item("Pname").ToString <> "" Then
                PNAME = dt1.Rows(i).Item("Pname").ToString
            Else
                PNAME = ""
            End If
            If dt1.Rows(i).Item("Pno1").ToString <> 0 Then
                pno = CInt(dt1.Rows(i).Item("Pno1").ToString)
            Else
                pno = 0
            End If
            SSQL2 = "SELECT Rorder.Sno As Sno1,Format(Rorder.Sdate,'dd/mm/yyyy') As Sdate,'" & Replace(PNAME, "'", "''") & "' As P, "
            SSQL2 = SSQL2 & "ISlip.Batchno,ISlip.SampleQty, ISlip.ARno,ISlip.Sno FROM ISlip " & _
             "INNER JOIN (Rorder " & _
             "INNER JOIN Rordertype ON Rorder.Type = Rordertype.Sno) " & _
             "On ISlip.Sno = Rorder.ISlip Where Islip.Pno1 = (" & Val(pno) & ")"
            If sSql1 = "" Then
                sSql1 = SSQL2
            Else
                sSql1 = sSql1 & " UNION " & SSQL2 & ""
            End If

        Next i
        dt1.Dispose()
        Sk_RorderRefnoGridSQLAll = sSql1 & " Order By Sdate,Sno1"
        scon.Close()
    End Function
    ''' <summary>
    ''' Looks up the order type whose Sno matches Text12 numerically, so a stored Sno with leading
    ''' zeros or padding still matches. If several rows match, the last one's values remain in the
    ''' form.
    ''' </summary>
    Public Sub Sk_GetRorderTypedetail(ByVal frm As Object)
        Dim sSQL As String = String.Empty
        Dim i As Integer
        Dim scmd As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim dt As New DataTable
        On Error Resume Next
        scon.ConnectionString = PmsConMfg
        scon.Open()
        Dim str As String = "Select * From Rordertype Where Val(Sno) = ?"
        sdad.SelectCommand = New OleDbCommand(str, scon)
        sdad.SelectCommand.Parameters.AddWithValue("?", frm.Text12.Text)
        sdad.Fill(dt)
        i = dt.Rows.Count
        If i > 0 Then
            For Each row As DataRow In dt.Rows
                ' Text2 holds the type's category, which SK_GetRorderProductdetail checks to
                ' choose between the purchase path and the processing path.
                frm.Text2.Text = row.Item("Type")
                frm.Text14.Text = row.Item("Prefix")
                If Not IsDBNull(row.Item("Reportfilename")) Then
                    frm.Text18.Text = row.Item("Reportfilename")
                Else
                    frm.Text18.Text = ""
                End If
                ' Text14 (prefix) and Text13 (start number) feed SK_NewMultiSeriesNo when a new
                ' order number is generated.
                frm.Text13.Text = row.Item("Startno")
            Next

        End If
        scon.Close()
    End Sub
    ''' <summary>
    ''' Fills the product labels for the slip in Text6. It clears nine labels first, reads the slip,
    ''' then takes quantity and dates either from the purchase line (raw material) or from the
    ''' processing output (finished) for the same product and batch. A manufacturer lookup runs
    ''' last.
    ''' </summary>
    Public Sub SK_GetRorderProductdetail(ByVal frm As Object)
        Dim ServeName As String = String.Empty
        Dim P_Pno As Integer
        Dim FileNo As Integer
        Dim SSQL0 As String = String.Empty
        Dim rs As New Recordset
        Dim rsPD As New Recordset
        Dim dt As New DataTable
        Dim sdad As New OleDbDataAdapter
        Dim Ptxt6 As String = String.Empty
        Dim rsPD6 As New DataTable
        Dim sdad6 As New OleDbDataAdapter
        Dim pcon As ADODB.Connection
        On Error Resume Next
        pcon = New ADODB.Connection
        pcon.Open(PmsConMfg)
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        frm.Label22.Text = ""
        frm.Label8.Text = ""
        frm.Label5.Text = ""
        frm.Label12.Text = ""
        frm.Label15.Text = ""
        frm.Label17.Text = ""
        frm.Label18.Text = ""
        frm.Label23.Text = ""
        frm.Label24.Text = ""
        SSQL0 = "Select * from [Islip] where ltrim(rtrim(Sno)) = ?"
        dt = New DataTable
        sdad = New OleDbDataAdapter(SSQL0, scon)
        sdad.SelectCommand.Parameters.AddWithValue("?", frm.Text6.Text.Trim)
        sdad.Fill(dt)
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("Sdate")) Then
                frm.Label24.Text = Format(CDate(dt.Rows(0).Item("Sdate")), "dd/MM/yyyy").ToString
            Else
                frm.Label24.Text = ""
            End If
            If dt.Rows(0).Item("Pno1") <> "" Then
                P_Pno = CInt(dt.Rows(0).Item("Pno1"))
            End If
            If dt.Rows(0).Item("Pno1").ToString <> "" Then
                P_Pno = CInt(dt.Rows(0).Item("Pno1"))
            End If
            If dt.Rows(0).Item("batchno") <> "" Then
                frm.Label8.Text = dt.Rows(0).Item("batchno")
            End If
            ' SK_CodeStr returns the Pname of the Product row whose Pno1 equals the slip's
            ' product.
            frm.Label22.Text = SK_CodeStr("Pname", "Pno1", CStr(dt.Rows(0).Item("Pno1")), "Product", pcon)
            If dt.Rows(0).Item("ARno") <> "" Then
                frm.Label23.Text = dt.Rows(0).Item("ARno")
            End If
            If frm.Text2.Text = "RAW MATERIAL" Then
                If dt.Rows(0).Item("Psno") <> "" Then
                    ServeName = CStr(dt.Rows(0).Item("Psno"))
                End If
                ' The purchase line is matched on the purchase number from the slip's Psno, the
                ' product, and the batch now shown in Label8. The two parameters are added in the
                ' order their placeholders appear.
                Ptxt6 = "Select * From Purchasedetail Where Sno = ? And Val(Pno1) = '" & P_Pno & "' And Batchno = ?"

                rsPD6 = New DataTable
                sdad6 = New OleDbDataAdapter(Ptxt6, scon)
                sdad6.SelectCommand.Parameters.AddWithValue("?", ServeName)
                sdad6.SelectCommand.Parameters.AddWithValue("?", frm.Label8.Text)
                sdad6.Fill(rsPD6)

                If rsPD6.Rows.Count > 0 Then
                    If rsPD6.Rows(0).Item("Qtybilled") <> "" Then
                        frm.Label5.Text = rsPD6.Rows(0).Item("Qtybilled")
                    End If
                    If rsPD6.Rows(0).Item("Mfgdate") <> "" Then
                        ' Manufacture and expiry dates are shown as month and year only.
                        frm.Label12.Text = Format(rsPD6.Rows(0).Item("Mfgdate"), "MM/yyyy")
                    End If
                    If rsPD6.Rows(0).Item("Expdate") <> "" Then
                        frm.Label15.Text = Format(rsPD6.Rows(0).Item("Expdate"), "MM/yyyy")
                    End If
                    ' A static cursor is used because ADO reports a real RecordCount with it; a
                    ' forward-only cursor reports -1.
                    rsPD.Open("Select * From Purchase Where Sno = '" & Replace(ServeName, "'", "''") & "'", pcon, CursorTypeEnum.adOpenStatic)
                    FileNo = rsPD.RecordCount
                    If FileNo > 0 Then
                        ' The supplier's name is found through the purchase header's Pcode in
                        ' Party and shown in Label18.
                        frm.Label18.Text = SK_CodeStr("Pname", "Pcode", CStr(rsPD.Fields("Pcode").Value), "Party", pcon)
                    End If
                End If
                rsPD.Close()
            ElseIf frm.Text2.Text = "FINISHED" Then
                If dt.Rows(0).Item("Processingname") <> "" Then
                    ServeName = CStr(dt.Rows(0).Item("Processingname"))
                End If
                Dim Ptxt7 As String = String.Empty
                Dim rsPD7 As New DataTable
                Dim sdad7 As New OleDbDataAdapter
                ' For finished goods, the batch comes from the processing run named in the slip's
                ' Processingname, joined to its output lines. Batch size fills the quantity label.
                Ptxt7 = "Select processing.processingname As Sno,processing.dateofprocessing As Sdate,processing.mfgdate As Mfgdate,processing.expdate As Expdate,processing.BatchSizeUnit As Batchsize,processing.WorkMan As Pcode," & _
                "processingoutdetail.outpno1 As Pno1,processingoutdetail.Batchno As Batchno From processing " & _
                  "INNER JOIN processingoutdetail On processing.processingname = processingoutdetail.processingname  " & _
                  "Where processing.processingname = ? And Val(processingoutdetail.OutPno1) = '" & P_Pno & "' And processingoutdetail.Batchno = ?"
                rsPD7 = New DataTable
                sdad7 = New OleDbDataAdapter(Ptxt7, scon)
                sdad7.SelectCommand.Parameters.AddWithValue("?", ServeName)
                sdad7.SelectCommand.Parameters.AddWithValue("?", frm.Label8.Text)
                sdad7.Fill(rsPD7)
                If rsPD7.Rows.Count > 0 Then
                    If rsPD7.Rows(0).Item("batchsize") <> "" Then
                        frm.Label5.Text = rsPD7.Rows(0).Item("batchsize")
                    End If
                    If rsPD7.Rows(0).Item("Mfgdate") <> "" Then
                        frm.Label12.Text = Format(rsPD7.Rows(0).Item("Mfgdate"), "MM/yyyy")
                    End If
                    If rsPD7.Rows(0).Item("Expdate") <> "" Then
                        frm.Label15.Text = Format(rsPD7.Rows(0).Item("Expdate"), "MM/yyyy")
                    End If
                End If
            End If
            Dim MFGSQL As New DataTable
            Dim MFGDr As New OleDbDataAdapter
            Dim sSQL As String = String.Empty
            ' Label17 was cleared at the top and nothing sets it before this point, so this lookup
            ' runs for every slip found. A non-blank MFG replaces Label18 as well, including a
            ' party name set by the raw-material path.
            If frm.Label17.Text.Trim = "" Then
                sSQL = "Select Product.MFG From Product Where Val(Pno1) = '" & P_Pno & "'"
                MFGSQL = New DataTable
                MFGDr = New OleDbDataAdapter(sSQL, scon)
                MFGDr.Fill(MFGSQL)
                If MFGSQL.Rows.Count > 0 Then
                    If MFGSQL.Rows(0).Item("MFG").ToString <> "" Then
                        frm.Label17.Text = MFGSQL.Rows(0).Item("MFG").ToString
                        frm.Label18.Text = MFGSQL.Rows(0).Item("MFG").ToString
                    End If
                End If
                MFGSQL.Dispose()
            End If
        End If
        scon.Close()
        pcon.Close()
    End Sub
    ''' <summary>
    ''' Sets or clears the release mark on one ISlip row. Type 0 clears the flag and the number,
    ''' while a positive type sets the flag and stores P_Arno as Rorderno. A negative type leaves
    ''' both at their defaults (false and blank). Nothing is written if the slip does not exist.
    ''' </summary>
    Public Function Sk_UpdateIslipRorder(ByRef P_Refno As Object, Optional ByRef P_Arno As String = "", Optional ByRef P_Type As Integer = 0) As Object
        On Error Resume Next
        Dim M_Pwd As String = String.Empty
        Dim ssql, pArno As String
        Dim pcot As New OleDbCommand
        Dim sdad As New OleDbDataAdapter
        Dim scon As New OleDbConnection
        Dim dt As New DataTable
        Dim i As Integer
        ' The CheckBox serves only as a boolean holder for the flag value.
        Dim Rorder As New CheckBox
        scon.ConnectionString = PmsConMfg
        scon.Open()
        pArno = ""
        ssql = "Select * From ISlip Where Sno = ?"
        sdad.SelectCommand = New OleDbCommand(ssql, scon)
        ' Appending "" turns a Nothing reference into an empty string before binding.
        sdad.SelectCommand.Parameters.AddWithValue("?", P_Refno & "")
        sdad.Fill(dt)
        i = dt.Rows.Count
        If i > 0 Then
            If P_Type = 0 Then
                Rorder.Checked = False
                pArno = ""
            ElseIf P_Type > 0 Then
                Rorder.Checked = True
                pArno = P_Arno
            End If
            ' CInt(True) is -1 in VB, which matches Access's stored value for a true Yes/No field;
            ' False gives 0.
            ssql = "update  ISlip " & _
                    "set Rorder = " & CInt(Rorder.Checked) & " ,Rorderno = ?" & _
                    "   Where Sno = ?"
            pcot = New OleDbCommand(ssql, scon)
            pcot.Parameters.AddWithValue("?", pArno)
            pcot.Parameters.AddWithValue("?", P_Refno & "")
            pcot.ExecuteNonQuery()
        End If
        dt.Dispose()
        scon.Close()
    End Function
    ''' <summary>
    ''' Returns SQL text listing slips that are tested, not yet released, and whose slip type's Type
    ''' equals P_Type. There is one UNION branch per product, each labelled with the product's name,
    ''' for choosing the slip a release order covers.
    ''' </summary>
    Public Function SK_ISlipRSourceForRorder(ByVal frm As Object, ByRef P_Type As Object) As Object
        Dim sSQL1 As String
        Dim sSQL2 As String
        Dim pno As Integer
        Dim Pcode, PNAME As String
        Dim sdad As New OleDbDataAdapter
        Dim scon As OleDbConnection
        Dim dt As New DataTable
        Dim dt1 As New DataTable
        On Error Resume Next
        Dim Ptxt6 As String = String.Empty
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        Ptxt6 = "Select Distinct Islip.Pno1 As Pno1 From ISlip"
        sdad.SelectCommand = New OleDbCommand(Ptxt6, scon)
        sdad.Fill(dt1)
        For i As Integer = 0 To dt1.Rows.Count - 1 Step 1
            ' Pcode starts as Nothing, and Nothing = "" is True in VB, so the first value gets no
            ' leading comma. Products 5 and 9 give '5','9'.
            If Pcode = "" Then
                Pcode = "'" & dt1.Rows(i).Item("Pno1").ToString & "'"
            Else
                Pcode = Pcode & "," & "'" & dt1.Rows(i).Item("Pno1").ToString & "'"
            End If
        Next
        dt1.Dispose()
        Ptxt6 = "Select * From Product Where Val(Pno1) In (" & Pcode & ")"
        sdad.SelectCommand = New OleDbCommand(Ptxt6, scon)
        sdad.Fill(dt)
        ' The base branch covers slips with product 0 and a blank product name. Doubling quotes in
        ' P_Type keeps a value with an apostrophe from breaking the literal.
        sSQL1 = "SELECT ISlip.Sno As Refno, Format(ISlip.Sdate,'dd/mm/yyyy') As Refdate, " & _
                "'' As P, ISlip.Batchno,ISlip.SampleQty, ISlip.Testrequired,Isliptype.Sname FROM " & _
                "ISlip LEFT JOIN ISliptype ON ISlip.Type = ISliptype.Sno Where Val(Islip.Pno1) = '0' " & _
                "And ISliptype.Type = '" & Replace("" & P_Type, "'", "''") & "' And Islip.Tested = True And ISlip.Rorder = False"

        For i As Integer = 0 To dt.Rows.Count - 1
            PNAME = dt.Rows(i).Item("Pname")
            pno = dt.Rows(i).Item("Pno1")
            sSQL2 = "SELECT ISlip.Sno As Refno, Format(ISlip.Sdate,'dd/mm/yyyy') As Refdate, " & _
               "'" & Replace(PNAME, "'", "''") & "' As P, ISlip.Batchno,ISlip.SampleQty, ISlip.Testrequired,Isliptype.Sname FROM " & _
               "ISlip LEFT JOIN ISliptype ON ISlip.Type = ISliptype.Sno Where Val(Islip.Pno1) = '" & pno & "' " & _
               "And ISliptype.Type = '" & Replace("" & P_Type, "'", "''") & "' And Islip.Tested = True And ISlip.Rorder = False"
            ' sSQL1 already holds the base branch, so each product's branch is appended with
            ' UNION.
            If sSQL1 = "" Then
                sSQL1 = sSQL2
            Else
                sSQL1 = sSQL1 & " UNION " & sSQL2 & ""
            End If
        Next
        dt.Dispose()
        ' The output is sorted by the formatted slip date, then by slip number.
        SK_ISlipRSourceForRorder = sSQL1 & " Order By Refdate,Refno"
        scon.Close()
    End Function
End Module
