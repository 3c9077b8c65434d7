' Stands in for CrystalDecisions.CrystalReports.Engine (the report document, its tables and subreports); it keeps what it is handed for the viewer.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument

        Private mFileName As String = ""
        Private ReadOnly mDatabase As New Database
        Friend ReadOnly Subreports As New List(Of KeyValuePair(Of String, ReportDocument))

        ' The report file; the stand-in has no layout to read from it.
        Public Property FileName() As String
            Get
                Return mFileName
            End Get
            Set(ByVal value As String)
                mFileName = value
            End Set
        End Property

        Public ReadOnly Property Database() As Database
            Get
                Return mDatabase
            End Get
        End Property

        ' The subreport of that name, the same one each time it is asked for.
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            For Each s As KeyValuePair(Of String, ReportDocument) In Subreports
                If String.Equals(s.Key, subreportName, StringComparison.OrdinalIgnoreCase) Then Return s.Value
            Next
            Dim subreport As New ReportDocument
            subreport.mFileName = subreportName
            Subreports.Add(New KeyValuePair(Of String, ReportDocument)(subreportName, subreport))
            Return subreport
        End Function

        ' Nothing is held open to let go of.
        Public Sub Close()
        End Sub

        Public Sub Dispose()
        End Sub

        ' There is no stored layout to check the tables against.
        Public Sub VerifyDatabase()
        End Sub

    End Class

    Public Class Database
        Private ReadOnly mTables As New Tables

        Public ReadOnly Property Tables() As Tables
            Get
                Return mTables
            End Get
        End Property
    End Class

    ' The report's tables by position; a table comes into being when the code first names it.
    Public Class Tables
        Friend ReadOnly List As New List(Of Table)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                While List.Count <= index
                    List.Add(New Table)
                End While
                Return List(index)
            End Get
        End Property
    End Class

    Public Class Table
        Friend DataSource As Object

        ' The data the table shows: an ADODB recordset, read late-bound by the viewer.
        Public Sub SetDataSource(ByVal val As Object)
            DataSource = val
        End Sub
    End Class

End Namespace
