' Compares strings the way Windows Explorer sorts names, by calling StrCmpLogicalW from
' shlwapi.dll. Runs of digits compare by numeric value, so "file2" sorts before "file10". This
' works only where that Windows library is present.
Imports System.Security
Imports System.Collections.Generic

Namespace BrateNo.Common.Core
Public Class NaturalStringComparer
    Implements IComparer(Of String)

    Public Declare Unicode Function StrCmpLogicalW Lib "shlwapi.dll" (ByVal s1 As String, ByVal s2 As String) As Integer

    Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare
        Return StrCmpLogicalW(x, y)
    End Function
End Class

<SuppressUnmanagedCodeSecurity()>
Friend Class SafeNativeMethods
    Public Declare Unicode Function StrCmpLogicalW Lib "shlwapi.dll" (ByVal psz1 As String, ByVal psz2 As String) As Integer
End Class

End Namespace
