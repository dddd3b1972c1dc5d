' An observable list of addresses that keeps a reference to its owning group, saves its changed
' addresses in bulk and finds an address by its ID.
Imports System.Collections.ObjectModel
Public Class C_SeznamAddress
    Inherits ObservableCollection(Of C_Address)

    Dim _ParentGroup As C_AddressGroup
    Property ParentGroup() As C_AddressGroup
        Get
            Return _ParentGroup
        End Get
        Set(ByVal Value As C_AddressGroup)
            _ParentGroup = Value
        End Set
    End Property

    ''' <summary>
    ''' Calls Update on each dirty address and ignores the result, so True only means the loop
    ''' finished.
    ''' </summary>
    Function UpdateItems() As Boolean
        Dim Item As C_Address
        For Each Item In Me.Items
            If Item.Dirty Then
                Item.Update()
            End If
        Next Item
        Return True

    End Function
    ''' <summary>
    ''' Default indexer: a linear scan for the first exact Address_ID match, returning Nothing if
    ''' none matches.
    ''' </summary>
    Default ReadOnly Property ItemName(ByVal index As String) As C_Address
        Get
            Dim Item As C_Address = Nothing
            For Each tmpItem As C_Address In Me.Items
                If tmpItem.Address_ID = index Then
                    Item = tmpItem
                    Exit For
                End If
            Next
            Return Item
        End Get
    End Property
End Class
