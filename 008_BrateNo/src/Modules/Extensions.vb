' The program's Utilities.Extensions: small conversions the automation classes read values with.
Imports System.Runtime.CompilerServices

Namespace Utilities.Extensions

    Public Module NullableExtensions

        ''' <summary>
        ''' The value, or the type's default (0 for numbers) when there is none.
        ''' </summary>
        <Extension()>
        Public Function ToValue(Of T As Structure)(ByVal value As Nullable(Of T)) As T
            Return value.GetValueOrDefault()
        End Function

    End Module

End Namespace
