' Stands in for Microsoft.VisualBasic.Compatibility.VB6.Support (twips, font size and list item data helpers of VB6 compatibility).
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        Private mTwipsPerPixelX As Single
        Private mTwipsPerPixelY As Single

        ' 1440 twips to the inch, so 15 twips a pixel at 96 dpi; the screen's dpi is read once.
        Private Sub ReadDpi()
            If mTwipsPerPixelX = 0 Then
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    mTwipsPerPixelX = 1440 / g.DpiX
                    mTwipsPerPixelY = 1440 / g.DpiY
                End Using
            End If
        End Sub

        Public Function TwipsPerPixelX() As Single
            ReadDpi()
            Return mTwipsPerPixelX
        End Function

        Public Function TwipsPerPixelY() As Single
            ReadDpi()
            Return mTwipsPerPixelY
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        ' A font of the same family, style and unit in the new size.
        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        ' The text the list shows for its item.
        Public Function GetItemString(ByVal LB As ListBox, ByVal Index As Integer) As String
            Return LB.GetItemText(LB.Items(Index))
        End Function

        Public Function GetItemString(ByVal CB As ComboBox, ByVal Index As Integer) As String
            Return CB.GetItemText(CB.Items(Index))
        End Function

        ' The number kept with the item; 0 when none was set.
        Public Function GetItemData(ByVal LB As ListBox, ByVal Index As Integer) As Integer
            Return ItemDataOf(LB.Items(Index))
        End Function

        Public Function GetItemData(ByVal CB As ComboBox, ByVal Index As Integer) As Integer
            Return ItemDataOf(CB.Items(Index))
        End Function

        ' The item is kept as a ListBoxItem holding its text and the number, so the number moves with it.
        Public Sub SetItemData(ByVal LB As ListBox, ByVal Index As Integer, ByVal ItemData As Integer)
            LB.Items(Index) = New ListBoxItem(LB.GetItemText(LB.Items(Index)), ItemData)
        End Sub

        Public Sub SetItemData(ByVal CB As ComboBox, ByVal Index As Integer, ByVal ItemData As Integer)
            CB.Items(Index) = New ListBoxItem(CB.GetItemText(CB.Items(Index)), ItemData)
        End Sub

        Private Function ItemDataOf(ByVal Item As Object) As Integer
            If TypeOf Item Is ListBoxItem Then Return CType(Item, ListBoxItem).ItemData
            Return 0
        End Function

    End Module

    ' A list item with its text and its number (VB6 ItemData).
    Friend Class ListBoxItem
        Public ItemString As String
        Public ItemData As Integer

        Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
            Me.ItemString = ItemString
            Me.ItemData = ItemData
        End Sub

        Public Overrides Function ToString() As String
            Return ItemString
        End Function
    End Class

End Namespace
