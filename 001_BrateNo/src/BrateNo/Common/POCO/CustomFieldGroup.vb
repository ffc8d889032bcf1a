' Holds a named group of custom fields shown on a tab, along with the instruments the group
' applies to.
Imports System.Collections.Generic
Namespace BrateNo.Common.POCO
Public Class CustomFieldGroup


    Public Property AssociatedInstruments As New List(Of InstrumentLite)
    Public Property Fields As New List(Of CustomField)
    ''' <summary>
    ''' Computed from Fields on each read, so it always matches the list.
    ''' </summary>
    Public ReadOnly Property FieldCount As Integer
        Get
            Return Fields.Count
        End Get
    End Property
    Public Property FieldGroupId As Integer
    Public Property GroupName As String

    Public Property TabName As String


End Class
End Namespace
