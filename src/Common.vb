' Holds shared connection objects and strings, plus helpers for connection strings, window
' re-parenting through user32, and the error-log folder. ResolveUserLogConnectionString fills
' ADOStrcnn4 once from G_Con and reuses it afterwards, so G_Con must already have a connection
' string the first time ADOStrcnn4 is empty. WriteUserlog_Thread resolves that string on the
' calling thread, then passes its arguments, including UserLogModel rows, to
' SK_ModGlobal.WriteUserlog on a new thread. makeMainFile turns an OLE DB connection's data source
' and password into a PWD/File dictionary.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Module common
    Public G_Con As New ADODB.Connection
    Public G_OleCon As OleDbConnection

    Public ADOStrcnn4 As String = String.Empty
    Public scon As New OleDbConnection
    Public D_Pwd As String = "DB_PASSWORD"
    Public WArea As String = Application.StartupPath
    Public File As String = WArea & "\HMS1"
    Public JK_FrmProductionEntry As JK_FrmProductionEntryJK
    Public SK_FrmMulticolSelection As SK_FrmMulticolSelectionJK
    Public Sk_FrmNmaster As Sk_FrmNmasterJK
    Public Sk_FrmSelection As Sk_FrmSelectionJK
    Public Sk_Frmcreteria As Sk_FrmcreteriaJK
    Public SK_FrmMultiSelection As SK_FrmMultiSelectionjk
    Public SK_FrmMulticolMultiSelection As SK_FrmMulticolMultiSelectionjk
    Public Mytable328 As Microsoft.Office.Interop.Access.Dao.Recordset
    ''' <summary>
    ''' Built once at module start from the startup folder held in WArea.
    ''' </summary>
    Public PmsConMfg As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & WArea & "\pmsM1.Accdb;Persist Security Info=False;Jet OLEDB:Database Password=" & "DB_PASSWORD" & ""
    Private Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Private Declare Function putfocus Lib "user32" Alias "SetFocus" (ByVal hwnd As Integer) As Integer

    Public ADOStrcnn1 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=D:\WORK\PmsWork\PmsConversionNet4\bin\Debug\PMS1.Accdb;Persist Security Info=False;Jet OLEDB:Database Password=" & "DB_PASSWORD" & ""

    ''' <summary>
    ''' Returns the cached ADOStrcnn4 when it is non-blank. Otherwise it renames the .accdb file in
    ''' G_Con's string: a data source ending "\pmsM1.accdb" gives CdbName "pmsM1", lowered with
    ''' "pms" removed to "m1", so it becomes "\pmsurm1.accdb". A string without ".accdb" is cached
    ''' unchanged.
    ''' </summary>
    Function ResolveUserLogConnectionString() As String
        Dim Con As String = ADOStrcnn4.Trim
        If Con = "" Then
            Con = G_Con.ConnectionString
            If Con.ToLower.Contains(".accdb") = True Then
                ' ToLower keeps the length, so the index found in the lowered text is valid in the
                ' original.
                Dim ConstStr As String = Con.Substring(0, Con.ToLower.LastIndexOf(".accdb"))
                Dim CdbName As String = ConstStr.Substring(ConstStr.LastIndexOf("\") + 1)
                Dim UserLogMfg As String = "pmsur" & (CdbName.ToLower.Replace("pms", "")) & ".accdb"
                ' Text compare matches the file name whatever its case, and only the first
                ' occurrence is replaced.
                Con = Microsoft.VisualBasic.Strings.Replace(Con, "\" & CdbName & ".accdb", "\" & UserLogMfg, 1, -1, CompareMethod.Text)
            End If
            ADOStrcnn4 = Con
        End If
        Return Con
    End Function

    Public Sub WriteUserlog_Thread(ByVal StrRectype As Object, ByVal StrRecno As Object, Optional ByVal InvType As String = "",
                                   Optional ByVal gross As Object = "", Optional ByVal ProdWiseTax As Object = "", Optional ByVal ProdWiseDiscount As Object = "",
                                   Optional ByVal Freight As Object = "", Optional ByVal HSNCode As Object = "", Optional ByVal ProductsUserLog As List(Of UserLogModel) = Nothing, Optional EntryMode As Integer = 1, Optional RemarksStyle As Integer = 0)

        Dim UserThread As System.Threading.Thread
        UserThread = New System.Threading.Thread(Sub() SK_ModGlobal.WriteUserlog(StrRectype, StrRecno, InvType, gross, ProdWiseTax, ProdWiseDiscount, Freight, HSNCode, ProductsUserLog, EntryMode, RemarksStyle))
        ' Runs before Start, so the cached string is set on this thread before the worker begins.
        ResolveUserLogConnectionString()
        UserThread.Start()
    End Sub

    ''' <summary>
    ''' The password is everything after the last "=" and is empty when "Database Password=" is
    ''' absent. The file name loses "PMSM" in any case and gains "pms": "pmsM1.Accdb" becomes
    ''' "PMSM1.ACCDB", then "1.ACCDB", then "pms1.accdb", keeping the extension.
    ''' </summary>
    Public Function makeMainFile(ByVal scon As OleDbConnection) As Dictionary(Of String, String)
#Region "Header1"
        '----------------------------------------------------
        '---------Function for get Password of database-----
        '----------------------------------------------------

        Dim Pwd As String = ""
        If scon.ConnectionString.Contains("Database Password=") Then Pwd = scon.ConnectionString.Substring(scon.ConnectionString.LastIndexOf("=") + 1)
        '----------------------------------------------------
        '------Function for get only file Name from path----
        '----------------------------------------------------
        Dim FileName As String = scon.DataSource.Substring(scon.DataSource.LastIndexOf("\") + 1)
        Dim MainFileName As String = "pms" & FileName.ToUpper.Replace("PMSM", "").ToLower

        Dim DTo As New Dictionary(Of String, String)
        DTo.Add("PWD", Pwd)
        DTo.Add("File", MainFileName)
        Return DTo

#End Region
    End Function
    ''' <summary>
    ''' Makes the child window belong to the parent, then moves keyboard focus to the parent.
    ''' </summary>
    Public Sub ToChild(ByRef Hwnd_Parent As Integer, ByRef Hwnd_Child As Integer)
        SetParent(Hwnd_Child, Hwnd_Parent)
        putfocus(Hwnd_Parent)
    End Sub
    Public Sub NotChild(ByRef Hwnd_Child As Integer)
        ' A new parent of 0 makes the window top-level again.
        SetParent(Hwnd_Child, 0)
    End Sub

    ' An image made from a copy of the file's bytes in memory, so the file is not held open while the image lives.
    Public Function ImageFromFileCopy(ByVal path As String) As System.Drawing.Image
        Return System.Drawing.Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(path)))
    End Function
    Public Sub createErrorLogDir()
        ' CreateDirectory also creates the Operation folder if it is missing.
        If Not Directory.Exists(Application.StartupPath & "\Operation\ErrorLog") Then
            Directory.CreateDirectory(Application.StartupPath & "\Operation\ErrorLog")
        End If
    End Sub

    ''' <summary>
    ''' One product line passed to WriteUserlog_Thread in its ProductsUserLog list. The empty
    ''' constructor allows object-initializer syntax.
    ''' </summary>
    Public Class UserLogModel
        Public Property ProductCode As Int64
        Public Property BatchNo As String
        Public Property Rates As Double
        Public Property Discount As Double
        Public Property Action As String
        Public Property ProductPos As Integer
        Public Sub New()
        End Sub
        Public Sub New(_ProductCode As Int64, _BatchNo As String, _Rates As Double, _Discount As Double, _Action As String, _ProductPos As Integer)
            ProductCode = _ProductCode
            BatchNo = _BatchNo
            Rates = _Rates
            Discount = _Discount
            Action = _Action
            ProductPos = _ProductPos
        End Sub
    End Class

End Module
