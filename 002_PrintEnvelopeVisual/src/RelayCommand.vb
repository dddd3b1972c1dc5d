Imports System.Windows.Input

''' <summary>
''' An ICommand made from the action it runs and the test that enables it. WPF asks CanExecute
''' again whenever its CommandManager suggests a requery (focus, input).
''' </summary>
Public Class RelayCommand
    Implements ICommand

    Private ReadOnly mvarExecute As Action
    Private ReadOnly mvarCanExecute As Func(Of Boolean)

    Public Sub New(ByVal execute As Action, ByVal canExecute As Func(Of Boolean))
        mvarExecute = execute
        mvarCanExecute = canExecute
    End Sub

    Public Custom Event CanExecuteChanged As EventHandler Implements ICommand.CanExecuteChanged
        AddHandler(ByVal value As EventHandler)
            AddHandler CommandManager.RequerySuggested, value
        End AddHandler
        RemoveHandler(ByVal value As EventHandler)
            RemoveHandler CommandManager.RequerySuggested, value
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
        End RaiseEvent
    End Event

    Public Function CanExecute(ByVal parameter As Object) As Boolean Implements ICommand.CanExecute
        Return mvarCanExecute()
    End Function

    Public Sub Execute(ByVal parameter As Object) Implements ICommand.Execute
        mvarExecute()
    End Sub
End Class
