' Loads, saves, numbers, deletes and lists rows of the Dailymfgdmwater table for a form passed in
' as Object, so every control used (Text1, Text2, Text3, MaskEdBox1, Label7, Label8, Command1, dg)
' and the K_RejNo member must exist on that form, resolved by late binding at run time. Text1
' holds the sno key: the increment routines propose the next sno, K_Read fills the controls from a
' row, K_EditAdd updates or inserts it, and the delete routines remove rows. K_RejNo is shared
' state on the form: K_Read resets it to 0, and a nonzero value makes the insert path of K_EditAdd
' or K_DeleteReject delete that sno. Each routine opens its own connection from common.PmsConMfg.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ADODB
Imports VB = Microsoft.VisualBasic
Module kmdlwatermfg
	''' <summary>
	''' Resets the entry controls to a blank record, with the date set to today; K_RejNo and the
	''' Command1 caption are left as they are.
	''' </summary>
	Public Sub K_Clear_Dailymfgdmwater(ByVal frm As Object)
		frm.Text1.Text = ""
		frm.Text2.Text = ""
		frm.Text3.Text = ""
		frm.MaskEdBox1.Text = Today
		frm.Label7.Text = ""
		frm.Label8.Text = ""
	End Sub
	Public Sub K_EditAdd_Dailymfgdmwater(ByVal frm As Object)
		
		Dim conDataBase As New ADODB.Connection
		Dim rsDataBase As ADODB.Recordset
		Dim iReturn As Integer

        conDataBase.Open(common.PmsConMfg)

        Dim cndmg As New System.Data.OleDb.OleDbConnection
        Dim tblmfg As New System.Data.DataTable
        Dim cmdmfg As New System.Data.OleDb.OleDbCommand
        Dim damfg As New System.Data.OleDb.OleDbDataAdapter
        Dim kno As Integer
        cndmg.ConnectionString = common.PmsConMfg
        cndmg.Open()
        ' Val reads only the leading number of the key text, so "12a" gives 12 and an empty box
        ' gives 0, which then becomes the sno used for the lookup, update or insert.
        kno = Val(frm.Text1.Text)
        Dim strsql1 As String
        strsql1 = "select * from Dailymfgdmwater where sno=" & kno & ""
        damfg.SelectCommand = New System.Data.OleDb.OleDbCommand(strsql1, cndmg)
        damfg.Fill(tblmfg)
        iReturn = tblmfg.Rows.Count
        If Val(iReturn) > 0 Then
            ' OleDb binds ? placeholders by position, so the three AddWithValue calls must stay in
            ' the order date, quantity, batch number; the "?" names passed are not used for
            ' matching.
            strsql1 = "update  [Dailymfgdmwater] set dateofmfg = ?,quantityproduced =?,batchno= ? where sno=" & kno & ""
            cmdmfg = New System.Data.OleDb.OleDbCommand(strsql1, cndmg)
            cmdmfg.Parameters.AddWithValue("?", frm.MaskEdBox1.text)
            cmdmfg.Parameters.AddWithValue("?", frm.Text2.text)
            cmdmfg.Parameters.AddWithValue("?", frm.Text3.text)
            cmdmfg.ExecuteNonQuery()
            ' Clearing K_RejNo on the update path means the delete step below only runs after an
            ' insert.
            frm.K_RejNo = 0
        Else

            strsql1 = "insert into [Dailymfgdmwater] (sno,dateofmfg,quantityproduced,batchno) values(" & Val(kno) & ",?,?,?)"
            cmdmfg = New System.Data.OleDb.OleDbCommand(strsql1, cndmg)
            cmdmfg.Parameters.AddWithValue("?", frm.MaskEdBox1.text)
            cmdmfg.Parameters.AddWithValue("?", frm.Text2.text)
            cmdmfg.Parameters.AddWithValue("?", frm.Text3.text)
            cmdmfg.ExecuteNonQuery()
        End If
        ' Runs after the save, so with K_RejNo = 7 and a new sno of 12, row 12 is inserted first
        ' and row 7 is then deleted.
        If frm.K_RejNo <> 0 Then
            strsql1 = "delete from Dailymfgdmwater where sno=" & frm.K_RejNo
            cmdmfg = New System.Data.OleDb.OleDbCommand(strsql1, cndmg)
            cmdmfg.ExecuteNonQuery()
            frm.K_RejNo = 0
        End If
        cndmg.Close()
        conDataBase.Close()

	End Sub
	
	''' <summary>
	''' Proposes the next key by reading the largest sno in the table and writing one more than it
	''' into Text1.
	''' </summary>
	Public Sub K_Increament_Dailymfgdmwater(ByVal frm As Object)

		
        Dim oDBEngine As New System.Data.OleDb.OleDbConnection
        Dim tDBEngine As New System.Data.DataTable
        Dim cDBEngine As New System.Data.OleDb.OleDbCommand
        Dim aDBEngine As New System.Data.OleDb.OleDbDataAdapter
        Dim bldDBEngine As New System.Data.OleDb.OleDbCommandBuilder
        Dim stSQL As String

        oDBEngine.ConnectionString = common.PmsConMfg
        oDBEngine.Open()

        stSQL = "select max(Sno) as sno from [Dailymfgdmwater]"
        aDBEngine.SelectCommand = New System.Data.OleDb.OleDbCommand(stSQL, oDBEngine)
        aDBEngine.Fill(tDBEngine)

        ' On an empty table max is null; ToString of DBNull gives an empty string and Val of that
        ' is 0, so Text1 gets 1. With a max of 41, Text1 gets 42.
        If Val(tDBEngine.Rows(0).Item("sno").ToString) > 0 Then
            frm.Text1.Text = tDBEngine.Rows(0).Item("sno") + 1
        Else
            frm.Text1.Text = 1
        End If


        tDBEngine.Dispose()
        oDBEngine.Close()

	End Sub
	
	''' <summary>
	''' Same numbering as K_Increament_Dailymfgdmwater, but only when K_Keycode is 45; any other key
	''' just opens and closes the connection. K_Keycode is ByRef yet never changed here.
	''' </summary>
	Public Sub K_Increament_Dailymfgdmwater_Insert(ByVal frm As Object,ByRef K_Keycode As Short)
        ' With On Error Resume Next a failing query or missing control is skipped silently, so
        ' Text1 may be left unchanged without any message.
        On Error Resume Next

        Dim cndmg As New System.Data.OleDb.OleDbConnection
        Dim tblmfg As New System.Data.DataTable
        Dim cmdmfg As New System.Data.OleDb.OleDbCommand
        Dim damfg As New System.Data.OleDb.OleDbDataAdapter
        Dim stsql1 As String
        Dim itemp As Integer
        cndmg.ConnectionString = common.PmsConMfg
        cndmg.Open()

        If K_Keycode = 45 Then

            stsql1 = "select max(Sno) as sno from [Dailymfgdmwater] "
            damfg.SelectCommand = New System.Data.OleDb.OleDbCommand(stsql1, cndmg)
            damfg.Fill(tblmfg)
            itemp = tblmfg.Rows.Count

            ' An aggregate query always returns exactly one row; on an empty table its max is
            ' null, so numbering starts at 1.
            If itemp > 0 AndAlso Not IsDBNull(tblmfg.Rows(0).Item("sno")) Then
                frm.Text1.Text = tblmfg.Rows(0).Item("sno") + 1
            Else
                frm.Text1.Text = 1
            End If

            tblmfg.Dispose()

            
        End If

        cndmg.Close()

	End Sub
	Public Sub K_AddCombo_Dailymfgdmwater()
		On Error Resume Next
        
	End Sub
	''' <summary>
	''' Deletes the row whose sno equals the form's K_RejNo, then sets K_RejNo to 0 so a repeated
	''' call does nothing; with K_RejNo = 0 no statement runs.
	''' </summary>
	Public Sub K_DeleteReject_Dailymfgdmwater(ByVal frm As Object)

        Dim Cndmg As New System.Data.OleDb.OleDbConnection
        Dim tblmfg As New System.Data.DataTable
        Dim cmdmfg As New System.Data.OleDb.OleDbCommand
        Dim damfg As New System.Data.OleDb.OleDbDataAdapter
        Dim stsql1, stsql As String
        Dim itemp As Short
        Cndmg.ConnectionString = common.PmsConMfg
        Cndmg.Open()

        stsql1 = String.Empty
        If frm.K_RejNo <> 0 Then
            stsql1 = "delete from Dailymfgdmwater where sno=" & frm.K_RejNo
            cmdmfg = New System.Data.OleDb.OleDbCommand(stsql1, Cndmg)
            cmdmfg.ExecuteNonQuery()
            frm.K_RejNo = 0
        End If
        Cndmg.Dispose()
	End Sub
	
	
	''' <summary>
	''' Kno goes through Val, so a non-numeric key looks up sno 0.
	''' </summary>
	Public Sub K_Read_Dailymfgdmwater(ByVal frm As Object,ByRef Kno As Object)

       
        Dim Cndmg As New System.Data.OleDb.OleDbConnection
        Dim tblmfg As New System.Data.DataTable
        Dim cmdmfg As New System.Data.OleDb.OleDbCommand
        Dim damfg As New System.Data.OleDb.OleDbDataAdapter
        Dim itemno As Int32
        Dim icount As Integer
        Dim stsql1 As String

        Cndmg.ConnectionString = common.PmsConMfg
        Cndmg.Open()

        ' Controls are cleared first so that a null column or a missing row leaves the field blank
        ' instead of showing the previous record; Text1 is not cleared and keeps the typed key
        ' when no row is found.
        frm.Text2.Text = ""
        frm.Text3.Text = ""
        frm.MaskEdBox1.Text = Today
        frm.Label7.Text = ""
        frm.Label8.Text = ""
        frm.K_RejNo = 0
        stsql1 = "select Dailymfgdmwater.* from Dailymfgdmwater where sno=" & Val(Kno) & ""
        damfg.SelectCommand = New System.Data.OleDb.OleDbCommand(stsql1, Cndmg)
        damfg.Fill(tblmfg)
        icount = tblmfg.Rows.Count

        If Val(icount) > 0 Then

            If IsDBNull(tblmfg.Rows(0).Item("sno")) = False Then
                frm.Text1.Text = tblmfg.Rows(0).Item("sno")
            End If

            If IsDBNull(tblmfg.Rows(0).Item("dateofmfg")) = False Then
                frm.MaskEdBox1.Text = tblmfg.Rows(0).Item("dateofmfg")
            End If


            If IsDBNull(tblmfg.Rows(0).Item("quantityproduced")) = False Then
                frm.Text2.Text = tblmfg.Rows(0).Item("quantityproduced")
            End If


            If IsDBNull(tblmfg.Rows(0).Item("batchno")) = False Then
                frm.Text3.Text = tblmfg.Rows(0).Item("batchno").ToString
            End If

            If IsDBNull(tblmfg.Rows(0).Item("testreportno")) = False Then
                frm.Label7.Text = tblmfg.Rows(0).Item("testreportno").ToString
            End If


            If IsDBNull(tblmfg.Rows(0).Item("testreportdate")) = False Then
                frm.Label8.Text = tblmfg.Rows(0).Item("testreportdate").ToString
            End If


            ' The caption tells the user whether Command1 will modify an existing row or accept a
            ' new one; the & marks the access key letter.
            frm.Command1.Text = "&Modify"
        Else
            frm.Command1.Text = "&Accept"
            frm.Text2.Text = ""
            frm.Text2.Text = ""
            frm.Text3.Text = ""
            frm.MaskEdBox1.Text = Today
            frm.Label7.Text = ""
            frm.Label8.Text = ""

        End If
        tblmfg.Dispose()
        Cndmg.Close()

	End Sub
	
	''' <summary>
	''' Deletes the row keyed by Val(Text1.Text) without checking that it exists; a missing key
	''' affects no rows, and the form's controls keep their values.
	''' </summary>
	Public Sub K_Delete_Dailymfgdmwater(ByVal frm As Object)

		
        Dim itemno As Integer
        Dim stsql As String

        Dim Cndmg As New System.Data.OleDb.OleDbConnection
        Dim tblmfg As New System.Data.DataTable
        Dim cmdmfg As New System.Data.OleDb.OleDbCommand
        Dim damfg As New System.Data.OleDb.OleDbDataAdapter

        Cndmg.ConnectionString = common.PmsConMfg
        Cndmg.Open()

        itemno = Val(frm.Text1.Text)
        stsql = "delete from Dailymfgdmwater where sno=" & itemno & ""
        cmdmfg = New System.Data.OleDb.OleDbCommand(stsql, Cndmg)
        cmdmfg.ExecuteNonQuery()
        Cndmg.Dispose()
	End Sub
	
	''' <summary>
	''' KSort 0 lists rows by descending sno and 1 by ascending sno; any other value runs no query,
	''' so the table stays empty and the no-record message is shown.
	''' </summary>
	Public Sub K_Dailymfgdmwater_List(ByVal FRM As Object, Optional ByRef KSort As Object = 0)


        Dim Kcn As New System.Data.OleDb.OleDbConnection
        Dim KTbl As New System.Data.DataTable
        Dim Kcmd As New System.Data.OleDb.OleDbCommand
        Dim kda As New System.Data.OleDb.OleDbDataAdapter
        Dim kstr As String
        Dim kcount, kvar As Integer

        Kcn.ConnectionString = common.PmsConMfg
        Kcn.Open()

        ' DataSource is detached before Rows.Clear because rows of a data-bound grid cannot be
        ' cleared directly; the grid is then filled by hand.
        FRM.dg.DataSource = Nothing
        FRM.dg.Rows.Clear()

        If KSort = 0 Then
            kstr = "SELECT Dailymfgdmwater.sno as [S NO],Dailymfgdmwater.dateofmfg as[DATE OF MFG],Dailymfgdmwater.quantityproduced as[QTY PRODUCED],Dailymfgdmwater.batchno as[BATCH NO],Dailymfgdmwater.testreportno as[TEST REPORT NO],Dailymfgdmwater.testreportdate as[TEST REPORT DATE] from Dailymfgdmwater  order by Dailymfgdmwater.sno desc"
            kda.SelectCommand = New System.Data.OleDb.OleDbCommand(kstr, Kcn)
            kda.Fill(KTbl)

        ElseIf KSort = 1 Then
            kstr = "SELECT Dailymfgdmwater.sno as [S NO],Dailymfgdmwater.dateofmfg as[DATE OF MFG],Dailymfgdmwater.quantityproduced as[QTY PRODUCED],Dailymfgdmwater.batchno as[BATCH NO],Dailymfgdmwater.testreportno as[TEST REPORT NO],Dailymfgdmwater.testreportdate as[TEST REPORT DATE] from Dailymfgdmwater  order by Dailymfgdmwater.sno"
            kda.SelectCommand = New System.Data.OleDb.OleDbCommand(kstr, Kcn)
            kda.Fill(KTbl)

        End If

        If KTbl.Rows.Count > 0 Then

            For kvar = 0 To KTbl.Rows.Count - 1
                FRM.dg.Rows.Add()
                ' Values are placed by column position 0 to 5, so the grid needs at least six
                ' columns in this order; Item looks up each value by the column alias given in the
                ' query.
                FRM.dg.Item(0, kvar).Value = KTbl.Rows(kvar).Item("S NO")
                FRM.dg.Item(1, kvar).Value = KTbl.Rows(kvar).Item("DATE OF MFG")
                FRM.dg.Item(2, kvar).Value = KTbl.Rows(kvar).Item("QTY PRODUCED")
                FRM.dg.Item(3, kvar).Value = KTbl.Rows(kvar).Item("BATCH NO")
                FRM.dg.Item(4, kvar).Value = KTbl.Rows(kvar).Item("TEST REPORT NO")
                FRM.dg.Item(5, kvar).Value = KTbl.Rows(kvar).Item("TEST REPORT DATE")

            Next kvar
            FRM.dg.Visible = True
        Else
            MsgBox("No Esisting Record")
        End If

        Kcn.Close()

    End Sub
	
End Module
