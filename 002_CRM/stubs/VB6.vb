' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' to be had here: only the ListBox item data that frmMain calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ' Keyed by the entry itself, not by its position: a sorted ListBox may insert before it, and
        ' Items.RemoveAt drops the entry together with its data.
        Private ReadOnly mItemData As New ConditionalWeakTable(Of Object, Object)

        Public Function GetItemData(ByVal List As ListBox, ByVal Index As Integer) As Integer
            Dim Data As Object = Nothing
            mItemData.TryGetValue(List.Items(Index), Data)
            Return CInt(Data)
        End Function

        Public Sub SetItemData(ByVal List As ListBox, ByVal Index As Integer, ByVal ItemData As Integer)
            mItemData.Remove(List.Items(Index))
            mItemData.Add(List.Items(Index), ItemData)
        End Sub
    End Module
End Namespace
