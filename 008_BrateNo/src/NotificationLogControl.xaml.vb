' Displays the given notification log entries by binding them directly as the list's items source.
Imports System.Collections.Generic

Namespace BrateNo
Public Class NotificationLogControl
    Public Sub New(logEntries As IEnumerable(Of NotificationLogEntry))
        InitializeComponent()
        Me.LogList.ItemsSource = logEntries
    End Sub
End Class
End Namespace
