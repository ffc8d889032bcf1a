' Converts between enum values and display text. GetEnumDescription returns the Description
' attribute on a value's field, or the member name when there is none. GetValueFromDescription
' scans the enum's fields for that same text, so the first function's output maps back through the
' second when descriptions are unique.
Imports System.Reflection
Imports System.ComponentModel

Namespace BrateNo.Common.Core
Public Module EnumHelpers
    Public Function GetEnumDescription(ByVal enumConstant As System.Enum) As String
        ' The value must be a single named member, because its field is looked up by its ToString
        ' text.
        Dim fi As FieldInfo = enumConstant.GetType().GetField(enumConstant.ToString())

        Dim st As String = String.Empty
        Dim attributes() As DescriptionAttribute = CType(fi.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())

        If (attributes.Length > 0) Then
            st = attributes(0).Description
        Else
            st = enumConstant.ToString()
        End If

        Return st
    End Function

    Public Function GetValueFromDescription(Of T)(ByVal description As String) As T
        Dim type = GetType(T)
        If Not type.IsEnum Then
            Throw New InvalidOperationException("Type is not an Enum")
        End If

        For Each fieldInfo In type.GetFields()
            Dim attribute = TryCast(System.Attribute.GetCustomAttribute(fieldInfo, GetType(DescriptionAttribute)), DescriptionAttribute)
            If attribute IsNot Nothing Then
                If attribute.Description = description Then
                    Return CType(fieldInfo.GetValue(Nothing), T)
                End If
            Else
                ' A field that has a Description matches only that text, never its own name.
                If fieldInfo.Name = description Then
                    Return CType(fieldInfo.GetValue(Nothing), T)
                End If
            End If
        Next

        ' Reached when no field matches; if descriptions are duplicated, the first matching field
        ' that GetFields returns wins.
        Throw New ArgumentException("Description not found for given Enum.")
    End Function

End Module
End Namespace
