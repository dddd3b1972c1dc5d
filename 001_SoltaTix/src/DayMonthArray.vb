' Keeps DayOfMonth controls both in this list and on the host selector, so every add and remove
' touches both; construction adds one day.
Imports System.Windows.Forms

Public Class DayMonthArray : Inherits CollectionBase
    Private ReadOnly HostForm As UCDaysInMonthSelector

    Public Function AddNewDay() As DayOfMonth
        Dim NewDayMonth As DayOfMonth = New DayOfMonth
        Me.List.Add(NewDayMonth)
        HostForm.Controls.Add(NewDayMonth)
        ' Count already includes the new day, so the first gets Top 25, Tag 1 and "Label 1".
        NewDayMonth.Top = Me.Count * 25
        NewDayMonth.Left = 140
        NewDayMonth.Tag = Me.Count
        NewDayMonth.Text = "Label " & Me.Count.ToString
        Return NewDayMonth
    End Function

    Sub New(ByVal host As UCDaysInMonthSelector)
        MyBase.New()

        HostForm = host

        AddNewDay()

    End Sub
    Default ReadOnly Property Item(ByVal Index As Integer) As DayOfMonth
        Get
            Return CType(List.Item(Index), DayOfMonth)
        End Get
    End Property

    Sub Remove()
        If Me.Count > 0 Then
            ' Works on the last day only; it is read through Item before RemoveAt drops it.
            HostForm.Controls.Remove(Me.Item(Me.Count - 1))
            Me.Item(Me.Count - 1).Dispose()
            List.RemoveAt(Me.Count - 1)
        End If
    End Sub
    Sub Delete()
        Do While Me.Count > 0
            Me.Remove()
        Loop
    End Sub

End Class
