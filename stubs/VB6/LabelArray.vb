' Stands in for Microsoft.VisualBasic.Compatibility.VB6.LabelArray (the VB6 control array of Labels the designers build).
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class LabelArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mLabels As New Dictionary(Of Short, Label)

        Public Sub New(ByVal container As IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        ' Puts the label into the array at the given index.
        Public Sub SetIndex(ByVal o As Label, ByVal Index As Short)
            mLabels(Index) = o
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
