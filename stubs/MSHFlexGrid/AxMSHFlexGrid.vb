' Stand-in for the MSHFlexGrid ActiveX control's wrapper (AxMSHierarchicalFlexGridLib): a WinForms grid control.
Option Strict Off

Imports MSHierarchicalFlexGridLib

Namespace AxMSHierarchicalFlexGridLib

    Public Class DMSHFlexGridEvents_KeyPressEvent
        Public keyAscii As Short

        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Class DMSHFlexGridEvents_KeyDownEvent
        Public keyCode As Short
        Public shift As Short

        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    Public Class DMSHFlexGridEvents_MouseMoveEvent
        Public button As Short
        Public shift As Short
        Public x As Single
        Public y As Single

        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    ''' <summary>
    ''' The grid as the forms use it. The parameterized properties written as TextMatrix(r, c) = v,
    ''' ColWidth(i) = w, ColAlignment = v, Cols = n ... stand here over the get_/set_ methods of the
    ''' base class; one class cannot hold both, as a property's accessors bear those names.
    ''' </summary>
    Public Class AxMSHFlexGrid
        Inherits AxMSHFlexGridBase

        Public Shadows Property TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Get
                Return MyBase.get_TextMatrix(row, col)
            End Get
            Set(ByVal value As String)
                MyBase.set_TextMatrix(row, col, value)
            End Set
        End Property

        Public Shadows Property ColWidth(ByVal index As Integer) As Integer
            Get
                Return MyBase.get_ColWidth(index)
            End Get
            Set(ByVal value As Integer)
                MyBase.set_ColWidth(index, value)
            End Set
        End Property

        ''' <summary>Without an index: the current column (Col).</summary>
        Public Shadows Property ColAlignment(Optional ByVal index As Integer = -1) As Integer
            Get
                Return MyBase.get_ColAlignment(If(index < 0, Col, index))
            End Get
            Set(ByVal value As Integer)
                MyBase.set_ColAlignment(If(index < 0, Col, index), value)
            End Set
        End Property

        ''' <summary>Without an index: the current column (Col).</summary>
        Public Shadows Property ColAlignmentFixed(Optional ByVal index As Integer = -1) As Integer
            Get
                Return MyBase.get_ColAlignmentFixed(If(index < 0, Col, index))
            End Get
            Set(ByVal value As Integer)
                MyBase.set_ColAlignmentFixed(If(index < 0, Col, index), value)
            End Set
        End Property

        Public Shadows WriteOnly Property RowPosition(ByVal index As Integer) As Integer
            Set(ByVal value As Integer)
                MyBase.set_RowPosition(index, value)
            End Set
        End Property

        Public Shadows Property Cols As Integer
            Get
                Return MyBase.get_Cols()
            End Get
            Set(ByVal value As Integer)
                MyBase.set_Cols(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The grid itself: cells in rows and columns, the first FixedRows rows and FixedCols columns
    ''' shaded and left in place when the rest scrolls; sizes in twips (15 to a pixel).
    ''' </summary>
    Public Class AxMSHFlexGridBase
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' This is fixed at 15, which is right only at 96 dpi. The control converts with the
        ''' screen's own twips per pixel (1440 / dpi), so at 120 dpi a 960-twip column is 80 pixels
        ''' wide in the control but 64 here.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15

        Private Class Cell
            Public Text As String = ""
            Public BackColor As Color = Color.Empty
            Public ForeColor As Color = Color.Empty
            Public Alignment As Integer = -1
            Public Picture As Image
            Public PictureAlignment As Integer = AlignmentSettings.flexAlignLeftCenter
        End Class

        Private Class GridRow
            Public ReadOnly Cells As New List(Of Cell)
            Public Height As Integer = -1
        End Class

        Private Class GridCol
            Public Width As Integer = 960
            Public Alignment As Integer = AlignmentSettings.flexAlignGeneral
            Public AlignmentFixed As Integer = -1
            Public Data As Integer
        End Class

        Private ReadOnly gridRows As New List(Of GridRow)
        Private ReadOnly gridCols As New List(Of GridCol)
        Private fieldNames As String() = {}
        Private mFixedRows As Integer = 1
        Private mFixedCols As Integer = 1
        Private mRow, mCol, mRowSel, mColSel As Integer
        Private mTopRow As Integer = 1
        Private mLeftCol As Integer = 1
        Private mMouseRow, mMouseCol As Integer
        Private mRedraw As Boolean = True
        Private ReadOnly vBar As New VScrollBar
        Private ReadOnly hBar As New HScrollBar
        Private showV, showH, settingBars, dragging As Boolean

        Public Event KeyPressEvent(ByVal sender As Object, ByVal e As DMSHFlexGridEvents_KeyPressEvent)
        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As DMSHFlexGridEvents_KeyDownEvent)
        Public Event MouseMoveEvent(ByVal sender As Object, ByVal e As DMSHFlexGridEvents_MouseMoveEvent)
        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event EnterCell As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event SelChange As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            ForeColor = SystemColors.WindowText
            vBar.Visible = False
            hBar.Visible = False
            AddHandler vBar.ValueChanged, AddressOf BarMoved
            AddHandler hBar.ValueChanged, AddressOf BarMoved
            Controls.Add(vBar)
            Controls.Add(hBar)
            SetSize(2, 2)
            mRow = 1 : mCol = 1 : mRowSel = 1 : mColSel = 1
        End Sub

        ' ---- what the designers set ----

        Public Property OcxState As AxHost.State

        ''' <summary>
        ''' The value is only stored, so setting it shows nothing. The control binds to the data
        ''' source and fills itself from it; here only Recordset fills the grid.
        ''' </summary>
        Public Property DataSource As Object

        ''' <summary>
        ''' This is empty, and OcxState is never read. The ActiveX wrapper applies the state the
        ''' designer saved when the control is created, so any property held only in that state
        ''' takes no effect here and the defaults set in New stand.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' ---- size and position ----

        Public Property Rows As Integer
            Get
                Return gridRows.Count
            End Get
            Set(ByVal value As Integer)
                SetSize(value, gridCols.Count)
            End Set
        End Property

        ''' <summary>
        ''' BandNumber is ignored and the count is the whole grid's, where the hierarchical control
        ''' counts the columns of the band it is given.
        ''' </summary>
        Public Function get_Cols(Optional ByVal BandNumber As Integer = 0) As Integer
            Return gridCols.Count
        End Function

        Public Sub set_Cols(ByVal value As Integer)
            SetSize(gridRows.Count, value)
        End Sub

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                mFixedRows = Math.Max(0, Math.Min(value, gridRows.Count))
                Changed()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal value As Integer)
                mFixedCols = Math.Max(0, Math.Min(value, gridCols.Count))
                Changed()
            End Set
        End Property

        ''' <summary>Setting Row or Col makes the selection the current cell.</summary>
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= gridRows.Count Then Throw New ArgumentException("Invalid Row value")
                SetCurrent(value, mCol)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= gridCols.Count Then Throw New ArgumentException("Invalid Col value")
                SetCurrent(mRow, value)
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= gridRows.Count Then Throw New ArgumentException("Invalid Row value")
                SetSel(value, mColSel)
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= gridCols.Count Then Throw New ArgumentException("Invalid Col value")
                SetSel(mRowSel, value)
            End Set
        End Property

        ''' <summary>The first scrolling row shown; kept between FixedRows and the last row that leaves no gap below.</summary>
        Public Property TopRow As Integer
            Get
                Return mTopRow
            End Get
            Set(ByVal value As Integer)
                mTopRow = value
                Changed()
            End Set
        End Property

        Public Property LeftCol As Integer
            Get
                Return mLeftCol
            End Get
            Set(ByVal value As Integer)
                mLeftCol = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return mMouseRow
            End Get
        End Property

        Public ReadOnly Property MouseCol As Integer
            Get
                Return mMouseCol
            End Get
        End Property

        ' ---- cells ----

        Public Function get_TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Return gridRows(row).Cells(col).Text
        End Function

        Public Sub set_TextMatrix(ByVal row As Integer, ByVal col As Integer, ByVal value As String)
            gridRows(row).Cells(col).Text = If(value, "")
            Invalidate()
        End Sub

        ''' <summary>The current cell's text; set with FillStyle flexFillRepeat, every selected cell's.</summary>
        Public Overrides Property Text As String
            Get
                If gridRows Is Nothing OrElse mRow >= gridRows.Count OrElse mCol >= gridCols.Count Then Return ""
                Return Current.Text
            End Get
            Set(ByVal value As String)
                If gridRows Is Nothing Then Return
                Apply(Sub(x) x.Text = If(value, ""))
            End Set
        End Property

        Public Property FillStyle As FillStyleSettings = FillStyleSettings.flexFillSingle

        Public Property CellBackColor As Color
            Get
                If Current.BackColor.IsEmpty Then Return If(IsFixed(mRow, mCol), BackColorFixed, BackColor)
                Return Current.BackColor
            End Get
            Set(ByVal value As Color)
                Apply(Sub(x) x.BackColor = value)
            End Set
        End Property

        Public Property CellForeColor As Color
            Get
                If Current.ForeColor.IsEmpty Then Return If(IsFixed(mRow, mCol), ForeColorFixed, ForeColor)
                Return Current.ForeColor
            End Get
            Set(ByVal value As Color)
                Apply(Sub(x) x.ForeColor = value)
            End Set
        End Property

        Public Property CellAlignment As Integer
            Get
                Return If(Current.Alignment < 0, gridCols(mCol).Alignment, Current.Alignment)
            End Get
            Set(ByVal value As Integer)
                Apply(Sub(x) x.Alignment = value)
            End Set
        End Property

        Public Property CellPicture As Image
            Get
                Return Current.Picture
            End Get
            Set(ByVal value As Image)
                Apply(Sub(x) x.Picture = value)
            End Set
        End Property

        Public Property CellPictureAlignment As Integer
            Get
                Return Current.PictureAlignment
            End Get
            Set(ByVal value As Integer)
                Apply(Sub(x) x.PictureAlignment = value)
            End Set
        End Property

        Public ReadOnly Property CellLeft As Integer
            Get
                Return CellX(mCol) * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellTop As Integer
            Get
                Return CellY(mRow) * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellWidth As Integer
            Get
                Return gridCols(mCol).Width
            End Get
        End Property

        Public ReadOnly Property CellHeight As Integer
            Get
                Return get_RowHeight(mRow)
            End Get
        End Property

        ''' <summary>Clears every cell's text, colours, alignment and picture; the size stays.</summary>
        Public Sub Clear()
            For Each gr In gridRows
                For i = 0 To gr.Cells.Count - 1
                    gr.Cells(i) = New Cell
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>Tab-separated cells in CR-separated rows, laid into the selection from its top-left cell.</summary>
        Public WriteOnly Property Clip As String
            Set(ByVal value As String)
                ' Clip is write-only here. The control's Clip can also be read, giving the
                ' selection's text in the same tab- and CR-separated form.
                Dim r1 = Math.Min(mRow, mRowSel), c1 = Math.Min(mCol, mColSel)
                Dim lines = Split(If(value, ""), vbCr)
                For i = 0 To Math.Min(lines.Length, Math.Max(mRow, mRowSel) - r1 + 1) - 1
                    Dim parts = Split(lines(i), vbTab)
                    For j = 0 To Math.Min(parts.Length, Math.Max(mCol, mColSel) - c1 + 1) - 1
                        gridRows(r1 + i).Cells(c1 + j).Text = parts(j)
                    Next
                Next
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Sorts the rows Row..RowSel (all scrolling rows when they are one) on the columns Col..ColSel,
        ''' left to right. 1/2 generic (numbers as numbers, else text), 3/4 numeric, 5/6 text ignoring
        ''' case, 7/8 text; odd ascending, even descending; 0 nothing.
        ''' </summary>
        Public WriteOnly Property Sort As Integer
            Set(ByVal value As Integer)
                ' A value of 9 (flexSortCustom) is ignored like any other value outside 1 to 8.
                ' The control sorts with 9 by raising a Compare event for each pair of rows.
                If value < 1 OrElse value > 8 Then Return
                Dim r1 = Math.Min(mRow, mRowSel), r2 = Math.Max(mRow, mRowSel)
                If r1 = r2 Then r1 = mFixedRows : r2 = gridRows.Count - 1
                If r2 <= r1 Then Return
                Dim c1 = Math.Min(mCol, mColSel), c2 = Math.Max(mCol, mColSel)
                Dim order = Comparer(Of GridRow).Create(Function(a, b) CompareRows(a, b, c1, c2, value))
                Dim sorted = gridRows.GetRange(r1, r2 - r1 + 1).OrderBy(Function(x) x, order).ToList()
                For i = 0 To sorted.Count - 1
                    gridRows(r1 + i) = sorted(i)
                Next
                Invalidate()
            End Set
        End Property

        Private Shared Function CompareRows(ByVal a As GridRow, ByVal b As GridRow, ByVal c1 As Integer, ByVal c2 As Integer, ByVal how As Integer) As Integer
            For c = c1 To c2
                Dim x = a.Cells(c).Text, y = b.Cells(c).Text, d As Integer
                Select Case how
                    Case 1, 2
                        d = If(IsNumeric(x) AndAlso IsNumeric(y), Val(x).CompareTo(Val(y)), String.Compare(x, y, StringComparison.CurrentCulture))
                    Case 3, 4
                        d = Val(x).CompareTo(Val(y))
                    Case 5, 6
                        d = String.Compare(x, y, StringComparison.CurrentCultureIgnoreCase)
                    Case Else
                        d = String.CompareOrdinal(x, y)
                End Select
                If d <> 0 Then Return If(how Mod 2 = 0, -d, d)
            Next
            Return 0
        End Function

        ' ---- columns and rows ----

        Public Function get_ColWidth(ByVal index As Integer) As Integer
            Return gridCols(index).Width
        End Function

        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            gridCols(index).Width = Math.Max(0, value)
            Changed()
        End Sub

        Public Function get_ColAlignment(ByVal index As Integer) As Integer
            Return gridCols(index).Alignment
        End Function

        Public Sub set_ColAlignment(ByVal index As Integer, ByVal value As Integer)
            gridCols(index).Alignment = value
            Invalidate()
        End Sub

        ''' <summary>The alignment in the fixed rows of a column; until set, the column's own.</summary>
        Public Function get_ColAlignmentFixed(ByVal index As Integer) As Integer
            Return If(gridCols(index).AlignmentFixed < 0, gridCols(index).Alignment, gridCols(index).AlignmentFixed)
        End Function

        Public Sub set_ColAlignmentFixed(ByVal index As Integer, ByVal value As Integer)
            gridCols(index).AlignmentFixed = value
            Invalidate()
        End Sub

        Public Function get_ColData(ByVal index As Integer) As Integer
            Return gridCols(index).Data
        End Function

        Public Sub set_ColData(ByVal index As Integer, ByVal value As Integer)
            gridCols(index).Data = value
        End Sub

        ''' <summary>Until set, a row is as high as the font needs.</summary>
        Public Function get_RowHeight(ByVal index As Integer) As Integer
            Return If(gridRows(index).Height < 0, (Font.Height + 4) * TwipsPerPixel, gridRows(index).Height)
        End Function

        Public Sub set_RowHeight(ByVal index As Integer, ByVal value As Integer)
            gridRows(index).Height = Math.Max(0, value)
            Changed()
        End Sub

        ''' <summary>Moves row index, with its cells' formatting, to position value.</summary>
        Public Sub set_RowPosition(ByVal index As Integer, ByVal value As Integer)
            Dim gr = gridRows(index)
            gridRows.RemoveAt(index)
            gridRows.Insert(value, gr)
            Invalidate()
        End Sub

        ''' <summary>The recordset field shown in a column since the grid was last bound.</summary>
        Public Function get_DataField(ByVal BandNumber As Integer, ByVal index As Integer) As String
            ' BandNumber is ignored here as well; every index looks up the one list of field names
            ' taken from the last bound recordset.
            Return If(index < fieldNames.Length, fieldNames(index), "")
        End Function

        ''' <summary>
        ''' Binding copies the recordset: row 0 the field names, then one row per record from the first,
        ''' one column per field after the fixed columns; the recordset is left on its first record.
        ''' </summary>
        Public WriteOnly Property Recordset As Object
            Set(ByVal value As Object)
                Dim rs As Object = value
                If TypeOf rs Is IRecordset Then rs = DirectCast(rs, IRecordset).Source
                Dim n As Integer = rs.Fields.Count
                Dim names(n - 1) As String
                For i = 0 To n - 1
                    names(i) = rs.Fields(i).Name
                Next
                Dim records As New List(Of String())
                If Not (rs.BOF AndAlso rs.EOF) Then
                    rs.MoveFirst()
                    Do Until rs.EOF
                        Dim values(n - 1) As String
                        For i = 0 To n - 1
                            Dim v As Object = rs.Fields(i).Value
                            values(i) = If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
                        Next
                        records.Add(values)
                        rs.MoveNext()
                    Loop
                    rs.MoveFirst()
                End If
                fieldNames = names
                gridRows.Clear()
                SetSize(Math.Max(records.Count + 1, 2), mFixedCols + n)
                For i = 0 To n - 1
                    gridRows(0).Cells(mFixedCols + i).Text = names(i)
                    For r = 0 To records.Count - 1
                        gridRows(r + 1).Cells(mFixedCols + i).Text = records(r)(i)
                    Next
                Next
                mRow = Math.Min(mFixedRows, gridRows.Count - 1) : mRowSel = mRow : mTopRow = mFixedRows
                mCol = Math.Min(mFixedCols, Math.Max(mFixedCols + n - 1, 0)) : mColSel = mCol : mLeftCol = mFixedCols
                Changed()
            End Set
        End Property

        ' ---- looks ----

        Public Property BackColorFixed As Color = SystemColors.Control

        Public Property ForeColorFixed As Color = SystemColors.ControlText

        ''' <summary>
        ''' GridLines is a Boolean here, drawing a one-pixel line when True. The control takes a
        ''' GridLineSettings value instead: none, flat, inset or raised.
        ''' </summary>
        Public Property GridLines As Boolean = True

        Public Property BorderStyle As BorderStyleSettings = BorderStyleSettings.flexBorderSingle

        ''' <summary>False holds back painting until it is True again.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(ByVal value As Boolean)
                mRedraw = value
                If value Then Invalidate()
            End Set
        End Property

        ' ---- inner workings ----

        Private ReadOnly Property Current As Cell
            Get
                Return gridRows(mRow).Cells(mCol)
            End Get
        End Property

        Private Function IsFixed(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r < mFixedRows OrElse c < mFixedCols
        End Function

        ''' <summary>With FillStyle flexFillRepeat a Cell* setting goes to the whole selection, else to the current cell.</summary>
        Private Sub Apply(ByVal change As Action(Of Cell))
            If FillStyle = FillStyleSettings.flexFillRepeat Then
                For r = Math.Min(mRow, mRowSel) To Math.Max(mRow, mRowSel)
                    For c = Math.Min(mCol, mColSel) To Math.Max(mCol, mColSel)
                        change(gridRows(r).Cells(c))
                    Next
                Next
            Else
                change(Current)
            End If
            Invalidate()
        End Sub

        ''' <summary>Rows and Cols: cells kept where they still fit; FixedRows/Cols and the current cell kept inside.</summary>
        Private Sub SetSize(ByVal nRows As Integer, ByVal nCols As Integer)
            If nRows < 0 OrElse nCols < 0 Then Throw New ArgumentException("Invalid value")
            Do While gridCols.Count < nCols
                gridCols.Add(New GridCol)
            Loop
            gridCols.RemoveRange(nCols, gridCols.Count - nCols)
            Do While gridRows.Count < nRows
                gridRows.Add(New GridRow)
            Loop
            gridRows.RemoveRange(nRows, gridRows.Count - nRows)
            For Each gr In gridRows
                Do While gr.Cells.Count < nCols
                    gr.Cells.Add(New Cell)
                Loop
                gr.Cells.RemoveRange(nCols, gr.Cells.Count - nCols)
            Next
            mFixedRows = Math.Min(mFixedRows, nRows) : mFixedCols = Math.Min(mFixedCols, nCols)
            mRow = Math.Max(0, Math.Min(mRow, nRows - 1)) : mRowSel = Math.Max(0, Math.Min(mRowSel, nRows - 1))
            mCol = Math.Max(0, Math.Min(mCol, nCols - 1)) : mColSel = Math.Max(0, Math.Min(mColSel, nCols - 1))
            Changed()
        End Sub

        ''' <summary>A new current cell: LeaveCell before, EnterCell after, SelChange when the selection moved.</summary>
        Private Sub SetCurrent(ByVal r As Integer, ByVal c As Integer)
            Dim moved = r <> mRow OrElse c <> mCol
            Dim selMoved = moved OrElse mRowSel <> r OrElse mColSel <> c
            If moved Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
            mRow = r : mCol = c : mRowSel = r : mColSel = c
            If moved Then RaiseEvent EnterCell(Me, EventArgs.Empty)
            If selMoved Then RaiseEvent SelChange(Me, EventArgs.Empty)
            Invalidate()
        End Sub

        Private Sub SetSel(ByVal r As Integer, ByVal c As Integer)
            If r = mRowSel AndAlso c = mColSel Then Return
            mRowSel = r : mColSel = c
            RaiseEvent SelChange(Me, EventArgs.Empty)
            Invalidate()
        End Sub

        Private ReadOnly Property Border As Integer
            Get
                Return If(BorderStyle = BorderStyleSettings.flexBorderSingle, 1, 0)
            End Get
        End Property

        ' Pixels a column or row takes, its grid line included.
        Private Function ColPx(ByVal c As Integer) As Integer
            Return gridCols(c).Width \ TwipsPerPixel + If(GridLines, 1, 0)
        End Function

        Private Function RowPx(ByVal r As Integer) As Integer
            Return get_RowHeight(r) \ TwipsPerPixel + If(GridLines, 1, 0)
        End Function

        ' Left pixel of column c as the grid shows now: fixed columns first, then from LeftCol.
        Private Function CellX(ByVal c As Integer) As Integer
            Return Place(c, mFixedCols, mLeftCol, AddressOf ColPx)
        End Function

        Private Function CellY(ByVal r As Integer) As Integer
            Return Place(r, mFixedRows, mTopRow, AddressOf RowPx)
        End Function

        Private Function Place(ByVal i As Integer, ByVal fixedCount As Integer, ByVal first As Integer, ByVal px As Func(Of Integer, Integer)) As Integer
            Dim pos = Border
            For k = 0 To Math.Min(i, fixedCount) - 1
                pos += px(k)
            Next
            If i < fixedCount Then Return pos
            For k = first To i - 1
                pos += px(k)
            Next
            For k = i To first - 1
                pos -= px(k)
            Next
            Return pos
        End Function

        ' The rows (or columns) on screen: the fixed ones, then from the first scrolled one until limit.
        Private Function Shown(ByVal count As Integer, ByVal fixedCount As Integer, ByVal first As Integer, ByVal px As Func(Of Integer, Integer), ByVal limit As Integer) As List(Of Integer)
            Dim list As New List(Of Integer), pos = Border
            For i = 0 To count - 1
                If i >= fixedCount AndAlso i < first Then Continue For
                If pos >= limit Then Exit For
                list.Add(i)
                pos += px(i)
            Next
            Return list
        End Function

        ' The highest first scrolled row (or column) that still leaves no gap after the last one.
        Private Function LastFirst(ByVal count As Integer, ByVal fixedCount As Integer, ByVal px As Func(Of Integer, Integer), ByVal limit As Integer) As Integer
            Dim room = limit - Border, first = count - 1
            For i = 0 To fixedCount - 1
                room -= px(i)
            Next
            For i = count - 1 To fixedCount Step -1
                room -= px(i)
                If room < 0 Then Exit For
                first = i
            Next
            Return Math.Max(fixedCount, first)
        End Function

        Private ReadOnly Property DataArea As Rectangle
            Get
                Return New Rectangle(0, 0, ClientSize.Width - If(showV, vBar.Width, 0), ClientSize.Height - If(showH, hBar.Height, 0))
            End Get
        End Property

        ''' <summary>After any change of size or scroll: TopRow/LeftCol kept in range, the scroll bars set, repainted.</summary>
        Private Sub Changed()
            If vBar Is Nothing OrElse gridRows Is Nothing Then Return
            Dim w = ClientSize.Width, h = ClientSize.Height
            showV = LastFirst(gridRows.Count, mFixedRows, AddressOf RowPx, h) > mFixedRows
            showH = LastFirst(gridCols.Count, mFixedCols, AddressOf ColPx, w - If(showV, vBar.Width, 0)) > mFixedCols
            showV = LastFirst(gridRows.Count, mFixedRows, AddressOf RowPx, h - If(showH, hBar.Height, 0)) > mFixedRows
            Dim maxTop = LastFirst(gridRows.Count, mFixedRows, AddressOf RowPx, DataArea.Height)
            Dim maxLeft = LastFirst(gridCols.Count, mFixedCols, AddressOf ColPx, DataArea.Width)
            mTopRow = Math.Max(mFixedRows, Math.Min(mTopRow, maxTop))
            mLeftCol = Math.Max(mFixedCols, Math.Min(mLeftCol, maxLeft))
            settingBars = True
            vBar.Visible = showV
            hBar.Visible = showH
            If showV Then
                Dim page = Math.Max(1, Shown(gridRows.Count, mFixedRows, mTopRow, AddressOf RowPx, DataArea.Height).Count - mFixedRows)
                vBar.SetBounds(w - vBar.Width, 0, vBar.Width, DataArea.Height)
                vBar.Minimum = mFixedRows : vBar.LargeChange = page : vBar.Maximum = maxTop + page - 1 : vBar.Value = mTopRow
            End If
            If showH Then
                Dim page = Math.Max(1, Shown(gridCols.Count, mFixedCols, mLeftCol, AddressOf ColPx, DataArea.Width).Count - mFixedCols)
                hBar.SetBounds(0, h - hBar.Height, DataArea.Width, hBar.Height)
                hBar.Minimum = mFixedCols : hBar.LargeChange = page : hBar.Maximum = maxLeft + page - 1 : hBar.Value = mLeftCol
            End If
            settingBars = False
            Invalidate()
        End Sub

        Private Sub BarMoved(ByVal sender As Object, ByVal e As EventArgs)
            If settingBars Then Return
            If sender Is vBar Then mTopRow = vBar.Value Else mLeftCol = hBar.Value
            Invalidate()
        End Sub

        ''' <summary>Scrolls so that cell (r, c) shows whole.</summary>
        Private Sub ShowCell(ByVal r As Integer, ByVal c As Integer)
            If r >= mFixedRows Then
                If r < mTopRow Then mTopRow = r
                Do While mTopRow < r AndAlso CellY(r) + RowPx(r) > DataArea.Height
                    mTopRow += 1
                Loop
            End If
            If c >= mFixedCols Then
                If c < mLeftCol Then mLeftCol = c
                Do While mLeftCol < c AndAlso CellX(c) + ColPx(c) > DataArea.Width
                    mLeftCol += 1
                Loop
            End If
            Changed()
        End Sub

        Private Function HitTest(ByVal x As Integer, ByVal y As Integer, ByRef r As Integer, ByRef c As Integer) As Boolean
            r = -1 : c = -1
            For Each i In Shown(gridRows.Count, mFixedRows, mTopRow, AddressOf RowPx, DataArea.Height)
                If y >= CellY(i) AndAlso y < CellY(i) + RowPx(i) Then r = i
            Next
            For Each i In Shown(gridCols.Count, mFixedCols, mLeftCol, AddressOf ColPx, DataArea.Width)
                If x >= CellX(i) AndAlso x < CellX(i) + ColPx(i) Then c = i
            Next
            Return r >= 0 AndAlso c >= 0
        End Function

        ''' <summary>A move by key or mouse: stays among the scrolling cells and brings the cell into view.</summary>
        Private Sub MoveTo(ByVal r As Integer, ByVal c As Integer, ByVal extend As Boolean)
            r = Math.Max(mFixedRows, Math.Min(r, gridRows.Count - 1))
            c = Math.Max(mFixedCols, Math.Min(c, gridCols.Count - 1))
            If r < mFixedRows OrElse c < mFixedCols Then Return
            If extend Then SetSel(r, c) Else SetCurrent(r, c)
            ShowCell(r, c)
        End Sub

        Private Shared Function ShiftMask(ByVal keys As Keys) As Short
            Return CShort(If((keys And Keys.Shift) = Keys.Shift, 1, 0) Or If((keys And Keys.Control) = Keys.Control, 2, 0) Or If((keys And Keys.Alt) = Keys.Alt, 4, 0))
        End Function

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter, Keys.Escape
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>KeyDownEvent first; a keyCode the handler leaves non-zero then moves the cell (Shift extends the selection).</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim args As New DMSHFlexGridEvents_KeyDownEvent(CShort(e.KeyCode), ShiftMask(e.Modifiers))
            RaiseEvent KeyDownEvent(Me, args)
            Dim r = If(e.Shift, mRowSel, mRow), c = If(e.Shift, mColSel, mCol)
            Dim page = Math.Max(1, Shown(gridRows.Count, mFixedRows, mTopRow, AddressOf RowPx, DataArea.Height).Count - mFixedRows - 1)
            Select Case args.keyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : c = mFixedCols : If e.Control Then r = mFixedRows
                Case Keys.End : c = gridCols.Count - 1 : If e.Control Then r = gridRows.Count - 1
                Case Else : Return
            End Select
            e.Handled = True
            MoveTo(r, c, e.Shift)
        End Sub

        ''' <summary>KeyPressEvent; the keyAscii the handler leaves is the key pressed, 0 drops it.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim args As New DMSHFlexGridEvents_KeyPressEvent(CShort(AscW(e.KeyChar)))
            RaiseEvent KeyPressEvent(Me, args)
            If args.keyAscii = 0 Then e.Handled = True Else e.KeyChar = ChrW(args.keyAscii)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If CanFocus Then Focus()
            Dim r, c As Integer
            If Not HitTest(e.X, e.Y, r, c) Then Return
            mMouseRow = r : mMouseCol = c
            ' Here a left click on a fixed cell only sets MouseRow and MouseCol. The control, with
            ' AllowBigSelection at its default, selects the whole column when a fixed row is
            ' clicked and the whole row when a fixed column is clicked.
            If e.Button = MouseButtons.Left AndAlso Not IsFixed(r, c) Then
                MoveTo(r, c, (ModifierKeys And Keys.Shift) = Keys.Shift)
                dragging = True
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim r, c As Integer
            If HitTest(e.X, e.Y, r, c) Then mMouseRow = r : mMouseCol = c
            Dim button = If(e.Button = MouseButtons.Left, 1, 0) Or If(e.Button = MouseButtons.Right, 2, 0) Or If(e.Button = MouseButtons.Middle, 4, 0)
            RaiseEvent MouseMoveEvent(Me, New DMSHFlexGridEvents_MouseMoveEvent(CShort(button), ShiftMask(ModifierKeys), e.X * TwipsPerPixel, e.Y * TwipsPerPixel))
            If dragging AndAlso r >= 0 AndAlso c >= 0 Then MoveTo(r, c, True)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            dragging = False
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            TopRow = mTopRow - Math.Sign(e.Delta) * 3
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Changed()
        End Sub

        ''' <summary>
        ''' Cells with their colours, pictures and text; the selection other than the current cell in the
        ''' highlight colours; the current cell framed; grey beyond the last row and column.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Not mRedraw Then Return
            Dim g = e.Graphics
            ' The area past the last row and column is always filled with this system colour. The
            ' control takes that colour from its BackColorBkg property.
            g.Clear(SystemColors.AppWorkspace)
            Dim area = DataArea
            Dim line = If(GridLines, 1, 0)
            Dim r1 = Math.Min(mRow, mRowSel), r2 = Math.Max(mRow, mRowSel)
            Dim c1 = Math.Min(mCol, mColSel), c2 = Math.Max(mCol, mColSel)
            Using gridPen As New Pen(SystemColors.ControlDark), focusPen As New Pen(SystemColors.WindowText)
                focusPen.DashStyle = Drawing2D.DashStyle.Dot
                For Each r In Shown(gridRows.Count, mFixedRows, mTopRow, AddressOf RowPx, area.Height)
                    For Each c In Shown(gridCols.Count, mFixedCols, mLeftCol, AddressOf ColPx, area.Width)
                        Dim cell = gridRows(r).Cells(c)
                        Dim fixedCell = IsFixed(r, c)
                        Dim rect As New Rectangle(CellX(c), CellY(r), ColPx(c) - line, RowPx(r) - line)
                        Dim selected = Not fixedCell AndAlso r >= r1 AndAlso r <= r2 AndAlso c >= c1 AndAlso c <= c2 AndAlso Not (r = mRow AndAlso c = mCol)
                        Dim back = If(selected, SystemColors.Highlight, If(Not cell.BackColor.IsEmpty, cell.BackColor, If(fixedCell, BackColorFixed, BackColor)))
                        Dim fore = If(selected, SystemColors.HighlightText, If(Not cell.ForeColor.IsEmpty, cell.ForeColor, If(fixedCell, ForeColorFixed, ForeColor)))
                        Using b As New SolidBrush(back)
                            g.FillRectangle(b, rect)
                        End Using
                        g.SetClip(rect)
                        If cell.Picture IsNot Nothing Then DrawPicture(g, cell.Picture, cell.PictureAlignment, rect)
                        DrawText(g, cell.Text, AlignmentAt(r, c), fore, rect)
                        g.ResetClip()
                        If line = 1 Then
                            g.DrawLine(gridPen, rect.Right, rect.Top, rect.Right, rect.Bottom)
                            g.DrawLine(gridPen, rect.Left, rect.Bottom, rect.Right, rect.Bottom)
                        End If
                        If r = mRow AndAlso c = mCol AndAlso Not fixedCell Then
                            ' The current cell is always framed with a dotted line here. The
                            ' control chooses this frame through its FocusRect property (none,
                            ' light or heavy).
                            g.DrawRectangle(focusPen, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                        End If
                    Next
                Next
            End Using
            If Border = 1 Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDarkDark, ButtonBorderStyle.Solid)
        End Sub

        ' The cell's own alignment, else the column's (the fixed one in fixed rows); general puts numbers right, text left.
        Private Function AlignmentAt(ByVal r As Integer, ByVal c As Integer) As Integer
            Dim a = gridRows(r).Cells(c).Alignment
            If a < 0 Then a = If(r < mFixedRows, get_ColAlignmentFixed(c), gridCols(c).Alignment)
            If a > AlignmentSettings.flexAlignRightBottom Then a = If(IsNumeric(gridRows(r).Cells(c).Text), AlignmentSettings.flexAlignRightCenter, AlignmentSettings.flexAlignLeftCenter)
            Return a
        End Function

        ' Alignment 0-8: horizontal = a \ 3 (left, centre, right), vertical = a Mod 3 (top, centre, bottom).
        Private Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal a As Integer, ByVal color As Color, ByVal rect As Rectangle)
            If text = "" Then Return
            Dim places = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
            Using format As New StringFormat(StringFormatFlags.NoWrap), b As New SolidBrush(color)
                format.Alignment = places(a \ 3)
                format.LineAlignment = places(a Mod 3)
                format.Trimming = StringTrimming.None
                g.DrawString(text, Font, b, New RectangleF(rect.X + 2, rect.Y, rect.Width - 4, rect.Height), format)
            End Using
        End Sub

        Private Shared Sub DrawPicture(ByVal g As Graphics, ByVal picture As Image, ByVal a As Integer, ByVal rect As Rectangle)
            If a < 0 OrElse a > AlignmentSettings.flexAlignRightBottom Then
                g.DrawImage(picture, rect)
            Else
                Dim x = rect.X + (rect.Width - picture.Width) * (a \ 3) \ 2
                Dim y = rect.Y + (rect.Height - picture.Height) * (a Mod 3) \ 2
                g.DrawImage(picture, New Rectangle(x, y, picture.Width, picture.Height))
            End If
        End Sub

    End Class

End Namespace
