' Reports how many instruments were imported and the validation items raised.
Imports System.ComponentModel.DataAnnotations
Imports BrateNo.Common.Core

Namespace BrateNo.Common.POCO.Results
    Public Class InstrumentImportResult
        Public Sub New()
        End Sub

        Public Property ImportedInstrumentCount As Integer
        ''' <summary>
        ''' Starts empty, never Nothing on a new instance.
        ''' </summary>
        Public Property ValidationResults As List(Of ValidationItem) = New List(Of ValidationItem)
    End Class
End Namespace
