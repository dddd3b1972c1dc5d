' An observable list of address groups offering ID lookups, a duplicate-ID check and a bulk save
' of the groups whose Dirty is set.
Imports System.Collections.ObjectModel
Public Class C_SeznamAddressGroup
    Inherits ObservableCollection(Of C_AddressGroup)

    Public Event RecordsCountChanged()
    ''' <summary>
    ''' The tested object itself is skipped by reference, so it counts as unique unless another
    ''' object holds the identical ID string.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_AddressGroup) As Boolean
        Dim tmpItem As C_AddressGroup
        For Each tmpItem In Me.Items
            If Not tmpItem Is tmpTested AndAlso tmpItem.AddressGroup_ID = tmpTested.AddressGroup_ID Then
                Return False
            End If
        Next
        Return True
    End Function
    Default ReadOnly Property ItemByGroupID(ByVal GROUP_ID As Integer) As C_AddressGroup
        Get
            Dim Item As C_AddressGroup = Nothing
            For Each tmpItem As C_AddressGroup In Me.Items
                ' A String compared with an Integer is compared as a number, so "0007" matches 7.
                ' An ID that is not numeric raises an InvalidCastException.
                If tmpItem.AddressGroup_ID.Trim = GROUP_ID Then
                    Item = tmpItem
                    Exit For
                End If
            Next
            Return Item
        End Get
    End Property
    ReadOnly Property ItemName(ByVal index As String) As C_AddressGroup
        Get
            Dim Item As C_AddressGroup = Nothing
            For Each tmpItem As C_AddressGroup In Me.Items
                ' Exact text match without trimming, unlike the default indexer, so "7" does not
                ' find "0007".
                If tmpItem.AddressGroup_ID = index Then
                    Item = tmpItem
                    Exit For
                End If
            Next
            Return Item
        End Get
    End Property
    Public Function Update() As Boolean

        Dim Item As C_AddressGroup
        For Each Item In Me.Items
            ' Each group's Update result is ignored; the method returns True once the loop ends.
            If Item.Dirty Then
                Item.Update()
            End If
        Next Item
        Return True
    End Function
End Class
