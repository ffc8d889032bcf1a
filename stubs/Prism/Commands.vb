' Stands in for Prism 4's command (Microsoft.Practices.Prism.Commands.DelegateCommand(Of T)): an ICommand
' that hands Execute and CanExecute on to the methods it was made with.
Imports System.Windows.Input

Namespace Microsoft.Practices.Prism.Commands

    Public Class DelegateCommand(Of T)
        Implements ICommand

        Private ReadOnly _executeMethod As Action(Of T)
        Private ReadOnly _canExecuteMethod As Func(Of T, Boolean)

        Public Sub New(executeMethod As Action(Of T), canExecuteMethod As Func(Of T, Boolean))
            If executeMethod Is Nothing Then Throw New ArgumentNullException(NameOf(executeMethod))
            _executeMethod = executeMethod
            _canExecuteMethod = canExecuteMethod
        End Sub

        Public Event CanExecuteChanged As EventHandler Implements ICommand.CanExecuteChanged

        Public Function CanExecute(parameter As Object) As Boolean Implements ICommand.CanExecute
            Return _canExecuteMethod Is Nothing OrElse _canExecuteMethod(CType(parameter, T))
        End Function

        Public Sub Execute(parameter As Object) Implements ICommand.Execute
            _executeMethod(CType(parameter, T))
        End Sub

    End Class

End Namespace
