' A bindable list of C_PageLabels with Page_ID uniqueness checks, lookup by Page_ID and a save
' pass over changed items.
Imports System.Collections.ObjectModel

Public Class C_SeznamPagesLabels
    Inherits ObservableCollection(Of C_PageLabels)

    Public Function IsUnique(ByRef tmpTested As C_PageLabels) As Boolean
        Dim oPage As C_PageLabels
        For Each oPage In Items
            If Not oPage Is tmpTested Then
                If oPage.Page_ID = tmpTested.Page_ID Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Adds the page and links it to this list only if it has no Parent yet, because Parent can be
    ''' set only once. It does not set IsNew, so the caller must call the page's AddNew for Update
    ''' to insert it.
    ''' </summary>
    Public Overloads Sub AddNew(oPage As C_PageLabels)
        Me.Add(oPage)
        If oPage.Parent Is Nothing Then oPage.Parent = Me

    End Sub

    ''' <summary>
    ''' Provides access to an item in the collection by index value.
    ''' </summary>
    ''' <value>index entry to retrieve
    ''' </value>
    ''' <returns>Solution object
    ''' </returns>
    Default Public ReadOnly Property ItemName(index As String) As C_PageLabels
        Get
            For Each oPage As C_PageLabels In Me.Items
                If oPage.Page_ID = index Then
                    Return oPage
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Saves every Dirty page through its own Update. The return value ignores the results of those
    ''' updates.
    ''' </summary>
    Public Function Update() As Boolean
        Dim oPrinterPage As C_PageLabels
        For Each oPrinterPage In Me.Items
            If oPrinterPage.Dirty Then
                oPrinterPage.Update()
            End If
        Next
        Return True
    End Function
End Class
