' Stands in for Prism 4's command (Microsoft.Practices.Prism.Commands.DelegateCommand(Of T)): an ICommand
' that hands Execute and CanExecute on to the methods it was made with, and its base, which tells the command's users
' to ask CanExecute again.
Imports System.Windows.Input

Namespace Microsoft.Practices.Prism.Commands

    Public MustInherit Class DelegateCommandBase
        Implements ICommand

        Public Event CanExecuteChanged As EventHandler Implements ICommand.CanExecuteChanged

        Public Sub RaiseCanExecuteChanged()
            RaiseEvent CanExecuteChanged(Me, EventArgs.Empty)
        End Sub

        Public MustOverride Function CanExecute(parameter As Object) As Boolean Implements ICommand.CanExecute
        Public MustOverride Sub Execute(parameter As Object) Implements ICommand.Execute
    End Class

    Public Class DelegateCommand(Of T)
        Inherits DelegateCommandBase

        Private ReadOnly _executeMethod As Action(Of T)
        Private ReadOnly _canExecuteMethod As Func(Of T, Boolean)

        Public Sub New(executeMethod As Action(Of T), canExecuteMethod As Func(Of T, Boolean))
            If executeMethod Is Nothing Then Throw New ArgumentNullException(NameOf(executeMethod))
            _executeMethod = executeMethod
            _canExecuteMethod = canExecuteMethod
        End Sub

        Public Overrides Function CanExecute(parameter As Object) As Boolean
            Return _canExecuteMethod Is Nothing OrElse _canExecuteMethod(CType(parameter, T))
        End Function

        Public Overrides Sub Execute(parameter As Object)
            _executeMethod(CType(parameter, T))
        End Sub

    End Class

End Namespace
