' Converts values to T through the TypeDescriptor converter for T, which can be replaced at
' runtime.
Imports System.ComponentModel

Namespace BrateNo.Common.Core
Public NotInheritable Class Converter(Of T)
    Public Shared Function ChangeType(value As Object) As T
        Dim tc = TypeDescriptor.GetConverter(GetType(T))
        Return CType(tc.ConvertFrom(value), T)
    End Function

    ''' <summary>
    ''' Call this before ChangeType: the added TypeConverterAttribute makes GetConverter return TC
    ''' for T from then on.
    ''' </summary>
    Public Shared Sub RegisterTypeConverter(Of TC As TypeConverter)()
        TypeDescriptor.AddAttributes(GetType(T), New Attribute() {New TypeConverterAttribute(GetType(TC))})
    End Sub
End Class
End Namespace
