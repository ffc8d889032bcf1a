Imports System.Runtime.CompilerServices

Namespace BrateNo.Common.Core
''' <summary>
''' Each guard throws ArgumentException, never ArgumentNullException, with the field name in the
''' message. The null and blank guards are extension methods too, so a value can check itself.
''' </summary>
Public Module Argument

    <Extension()>
    Public Sub IsNotNull(objectToCheck As Object, objectName As String)
        If IsNothing(objectToCheck) Then
            Throw New ArgumentException(String.Format("{0} cannot be empty.", objectName))
        End If
    End Sub

    <Extension()>
    Public Sub IsNotNullOrWhiteSpace(stringToCheck As String, fieldName As String)
        If String.IsNullOrWhiteSpace(stringToCheck) Then
            Throw New ArgumentException(String.Format("{0} cannot be empty.", fieldName))
        End If
    End Sub

    Public Sub IsNumericAndGreaterThanZero(numberToCheck As Integer?, fieldName As String)
        ' IsNumeric(Nothing) is False, so a null value throws here. OrElse skips the comparison
        ' that would otherwise yield Nothing.
        If Not IsNumeric(numberToCheck) OrElse numberToCheck <= 0 Then
            Throw New ArgumentException(String.Format("{0} must not be null and must be greater than zero.", fieldName))
        End If
    End Sub

    Public Sub IsNumericStringNotNullAndGreaterThanZero(numberToCheck As String, fieldName As String)
        ' CInt rounds to even, so "0.4" and "0.5" fail while "0.6" passes as 1. Text beyond the
        ' Integer range throws OverflowException instead of ArgumentException.
        If IsNothing(numberToCheck) OrElse Not IsNumeric(numberToCheck) OrElse CInt(numberToCheck) <= 0 Then
            Throw New ArgumentException(String.Format("{0} must not be null, must be a number and must be greater than zero.", fieldName))
        End If
    End Sub

End Module
End Namespace
