' Stands in for ADODB.Command, Parameter and Parameters: SQL with ? marks, values bound in order.
Namespace ADODB

    Public Class Command

        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty,
                                        Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                        Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ''' <summary>
        ''' This stub takes no arguments, unlike ADO's Command.Execute, which accepts optional
        ''' RecordsAffected, Parameters and Options.
        ''' </summary>
        Public Function Execute() As Recordset
            Dim rs As New Recordset
            rs.Open(Me)
            Return rs
        End Function

    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum
        Public Property Size As Integer
        Public Property Value As Object
    End Class

    Public Class Parameters

        Friend ReadOnly Items As New List(Of Parameter)

        Public Sub Append([Object] As Object)
            Items.Add(DirectCast([Object], Parameter))
        End Sub

    End Class

End Namespace
