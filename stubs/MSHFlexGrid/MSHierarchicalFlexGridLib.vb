' Stand-in for the MSHFlexGrid type library (MSHierarchicalFlexGridLib): the enums and types the code names.
Namespace MSHierarchicalFlexGridLib

    Public Enum AlignmentSettings
        flexAlignLeftTop = 0
        flexAlignLeftCenter = 1
        flexAlignLeftBottom = 2
        flexAlignCenterTop = 3
        flexAlignCenterCenter = 4
        flexAlignCenterBottom = 5
        flexAlignRightTop = 6
        flexAlignRightCenter = 7
        flexAlignRightBottom = 8
        flexAlignGeneral = 9
    End Enum

    Public Enum FillStyleSettings
        flexFillSingle = 0
        flexFillRepeat = 1
    End Enum

    Public Enum BorderStyleSettings
        flexBorderNone = 0
        flexBorderSingle = 1
    End Enum

    ''' <summary>
    ''' The grid object of the type library. The control on the forms wraps one and is not one, so a
    ''' TypeOf test of a form's control against this is False, as with the ActiveX wrapper.
    ''' </summary>
    Public Interface MSHFlexGrid
    End Interface

    ''' <summary>
    ''' The library's recordset type. CType(rs, IRecordset) wraps an ADODB.Recordset; the grid's
    ''' Recordset property takes the wrapper or the recordset itself.
    ''' </summary>
    Public Class IRecordset
        Friend ReadOnly Source As Object

        Private Sub New(ByVal source As Object)
            Me.Source = source
        End Sub

        Public Shared Narrowing Operator CType(ByVal rs As ADODB.Recordset) As IRecordset
            Return New IRecordset(rs)
        End Operator
    End Class

End Namespace
