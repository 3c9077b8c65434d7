' Stands in for CrystalDecisions.Windows.Forms.CrystalReportViewer; shows the report file's name and the rows of each table's data, plainly.
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' A read-only monospaced text box that lists the data, unlike the Crystal viewer, which draws
    ''' the report's own layout.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox

        Private mReportSource As Object
        Private ReadOnly mBaseSize As Single

        Public Sub New()
            MyBase.New()
            Me.Multiline = True
            Me.ReadOnly = True
            Me.WordWrap = False
            Me.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.BackColor = SystemColors.Window
            Me.Font = New Font(FontFamily.GenericMonospace, 9.0!)
            mBaseSize = Me.Font.Size
        End Sub

        Public Property ReportSource() As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                RefreshReport()
            End Set
        End Property

        ' Reads the report's data again and shows it.
        Public Sub RefreshReport()
            Dim sb As New StringBuilder
            ' A report file path set as ReportSource shows nothing in this stub, unlike the
            ' Crystal viewer, which loads the report from that path.
            If TypeOf mReportSource Is ReportDocument Then
                WriteReport(sb, CType(mReportSource, ReportDocument), "Report")
            End If
            Me.Text = sb.ToString
            Me.Select(0, 0)
        End Sub

        ' Percent of the normal size; 1 (whole page) and 2 (page width) keep it.
        Public Sub Zoom(ByVal zoomLevel As Integer)
            Dim size As Single = mBaseSize
            If zoomLevel > 2 Then size = mBaseSize * zoomLevel / 100
            Me.Font = New Font(Me.Font.FontFamily, size)
        End Sub

        Private Sub WriteReport(ByVal sb As StringBuilder, ByVal rpt As ReportDocument, ByVal title As String)
            sb.Append(title).Append(": ").Append(rpt.FileName).Append(vbCrLf)
            For i As Integer = 0 To rpt.Database.Tables.List.Count - 1
                sb.Append(vbCrLf).Append("Table ").Append(i).Append(vbCrLf)
                WriteRows(sb, rpt.Database.Tables.List(i).DataSource)
            Next
            For Each s As KeyValuePair(Of String, ReportDocument) In rpt.Subreports
                sb.Append(vbCrLf)
                WriteReport(sb, s.Value, "Subreport")
            Next
        End Sub

        ' A recordset's field names, then one line a row, tab between values.
        Private Sub WriteRows(ByVal sb As StringBuilder, ByVal rs As Object)
            If rs Is Nothing Then Return
            Dim n As Integer = rs.Fields.Count
            For c As Integer = 0 To n - 1
                If c > 0 Then sb.Append(vbTab)
                sb.Append(rs.Fields(c).Name)
            Next
            sb.Append(vbCrLf)
            If rs.EOF And rs.BOF Then Return
            rs.MoveFirst()
            While Not rs.EOF
                For c As Integer = 0 To n - 1
                    If c > 0 Then sb.Append(vbTab)
                    Dim v As Object = rs.Fields(c).Value
                    If v IsNot Nothing AndAlso Not IsDBNull(v) Then sb.Append(v.ToString)
                Next
                sb.Append(vbCrLf)
                rs.MoveNext()
            End While
        End Sub

    End Class

End Namespace
