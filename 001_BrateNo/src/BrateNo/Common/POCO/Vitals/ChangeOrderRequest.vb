' Holds a decimal amount and a string-keyed map of string request status values.
Imports System

Namespace BrateNo.Common.POCO.Vitals

    Public Class ChangeOrderRequest

        Public Property amount() As Decimal

        Public Property requestStatus() As System.Collections.Generic.Dictionary(Of String, String)

    End Class


End Namespace
