' A bindable list of C_Envelope that checks Page_ID uniqueness, looks items up by Page_ID and
' saves changed items.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System
Imports System.Drawing.Printing

Public Class C_SeznamEnvelopes
    Inherits ObservableCollection(Of C_Envelope)

    Public Event RecordsCountChanged()

    Private mvarEnvelope As C_Envelope

    ''' <summary>
    ''' A plain slot for one envelope. No other member shown reads or sets it.
    ''' </summary>
    Public Property Envelope() As C_Envelope
        Get
            Return mvarEnvelope
        End Get
        Set(value As C_Envelope)
            mvarEnvelope = value
        End Set
    End Property

    ''' <summary>
    ''' Items are compared by reference so the tested envelope does not count as its own duplicate.
    ''' Any other item with an equal Page_ID makes the result False.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_Envelope) As Boolean
        Dim oEnvelope As C_Envelope
        For Each oEnvelope In Items
            If Not oEnvelope Is tmpTested Then
                If oEnvelope.Page_ID = tmpTested.Page_ID Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    Default Public ReadOnly Property ItemName(index As String) As C_Envelope
        Get
            ' The loop variable is a local of its own, so a lookup does not change
            ' Envelope. Returns the first item with that Page_ID, or Nothing.
            For Each oEnvelope As C_Envelope In Me.Items
                If oEnvelope.Page_ID = index Then
                    Return oEnvelope
                End If
            Next
            Return Nothing
        End Get
    End Property


    ''' <summary>
    ''' Calls Update on each Dirty envelope and returns True regardless of what each item's Update
    ''' reports.
    ''' </summary>
    Public Function Update() As Boolean
        Dim oEnvelope As C_Envelope
        For Each oEnvelope In Me.Items
            If oEnvelope.Dirty Then
                oEnvelope.Update()
            End If
        Next
        Return True
    End Function


End Class
