Imports Mono.Data.Sqlite

' A fresh database set for each test: the three files made from src/Database/*.sql in a new temp folder,
' and the program's globals pointed at them as MDIParent1.Dbopen does, but for File.
Public Module TestDb

    ' In a new temp folder, or anew in the folder given (the program's own, for its main window).
    Public Function NewDatabases(Optional dir As String = Nothing) As String
        Messages.Clear()
        ' The windows a test before left open go first, so none outlives the run.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        If dir Is Nothing Then dir = IO.Path.Combine(IO.Path.GetTempPath(), "pms" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        For Each f As String In {"PMS10.accdb", "pmsM1.Accdb", "pmsur10.accdb"}
            IO.File.Delete(IO.Path.Combine(dir, f))
        Next
        Make(dir, "PMS10.sql", "PMS10.accdb")
        Make(dir, "pmsM1.sql", "pmsM1.Accdb")
        Make(dir, "pmsur10.sql", "pmsur10.accdb")
        PmsConversionNet4.common.WArea = dir
        ' File as the program starts it, not the main file: only MDIParent1's start sets that, and a test before may have.
        PmsConversionNet4.common.File = dir & "\HMS1"
        PmsConversionNet4.common.ADOStrcnn4 = ""
        ' Several screens leave the program's shared OleDb connection open on the set of the test before.
        PmsConversionNet4.common.scon.Close()
        PmsConversionNet4.JK_RModFunctions.ADOStrcnn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & dir & "\PMS10.accdb;Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        PmsConversionNet4.common.PmsConMfg = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & dir & "\pmsM1.Accdb;Persist Security Info=False;Jet OLEDB:Database Password=DB_PASSWORD"
        PmsConversionNet4.common.G_Con = New ADODB.Connection
        PmsConversionNet4.common.G_Con.Open(PmsConversionNet4.JK_RModFunctions.ADOStrcnn)
        Return dir
    End Function

    ' The main file's tables linked into the manufacturing file as MDIParent1's Update Link does, with File set as its
    ' start sets it only for the while: a screen opened through its launcher has File as the program starts it.
    Public Sub LinkMainTables()
        Dim started As String = PmsConversionNet4.common.File
        PmsConversionNet4.common.File = PmsConversionNet4.common.WArea & "\PMS10"
        Call New MDIParent1().JK_CreateLinkTableForMFG()
        PmsConversionNet4.common.File = started
    End Sub

    ' The program's run folder (the test runner's): an empty Operation\ErrorLog and the blank img\NOIMAGE.JPG.
    Public Sub NewRunFolder()
        IO.Directory.CreateDirectory(ErrorLog)
        For Each f As String In IO.Directory.GetFiles(ErrorLog)
            IO.File.Delete(f)
        Next
        IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "img"))
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "img", "NOIMAGE.JPG"), IO.Path.Combine(Application.StartupPath, "img", "NOIMAGE.JPG"), True)
    End Sub

    Public ReadOnly Property ErrorLog As String
        Get
            Return IO.Path.Combine(Application.StartupPath, "Operation", "ErrorLog")
        End Get
    End Property

    Private Sub Make(dir As String, script As String, file As String)
        Dim sql As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", script))
        Using cn As New SqliteConnection("Data Source=" & IO.Path.Combine(dir, file))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' The rows a statement returns on a database file of the set, read past the program's code.
    Public Function Rows(dir As String, file As String, sql As String) As DataTable
        Using cn As New SqliteConnection("Data Source=" & IO.Path.Combine(dir, file))
            cn.Open()
            Dim dt As New DataTable
            Using da As New SqliteDataAdapter(sql, cn)
                da.Fill(dt)
            End Using
            Return dt
        End Using
    End Function

    ' The user log's rows once it holds n of them (or after five seconds): it is written on its own thread.
    Public Function UserLogRows(dir As String, sql As String, n As Integer) As DataTable
        Dim log As DataTable = Nothing
        For i As Integer = 1 To 100
            log = Rows(dir, "pmsur10.accdb", sql)
            If log.Rows.Count = n Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return log
    End Function

End Module

' A job test fails when its screen logged an error under Operation\ErrorLog during the test, but for the lines it allows.
Public MustInherit Class JobTest
    Implements IDisposable

    Private ReadOnly Allowed As New List(Of String())

    Protected Sub New()
        NewRunFolder()
    End Sub

    ' Lines the screen logs that the test lets pass: the start of their message and the routines that log it.
    Protected Sub Allow(message As String, ParamArray routines As String())
        Allowed.AddRange(routines.Select(Function(r) {"(" & message, ") Fun:" & r}))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim logged As String() = IO.Directory.GetFiles(ErrorLog).SelectMany(Function(f) IO.File.ReadAllLines(f)).Where(Function(l) l.Trim() <> "" AndAlso
            Not Allowed.Any(Function(a) l.Contains(a(0)) AndAlso l.TrimEnd().EndsWith(a(1)))).ToArray()
        Assert.True(logged.Length = 0, "Logged under Operation\ErrorLog:" & vbLf & String.Join(vbLf, logged))
    End Sub

End Class
