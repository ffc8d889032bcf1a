' Orders sequences lexicographically, element by element, using a supplied element comparer or the
' default one for T.
Imports System.Collections.Generic

Namespace BrateNo.Common.Core
Public Class EnumerableComparer(Of T)
    Implements IComparer(Of IEnumerable(Of T))

    Private comp As IComparer(Of T)

    Public Sub New()
        comp = Comparer(Of T).Default
    End Sub

    Public Sub New(ByVal comparer As IComparer(Of T))
        comp = comparer
    End Sub

    Public Function Compare(ByVal x As System.Collections.Generic.IEnumerable(Of T), ByVal y As System.Collections.Generic.IEnumerable(Of T)) As Integer Implements System.Collections.Generic.IComparer(Of System.Collections.Generic.IEnumerable(Of T)).Compare
        Dim e1 = x.GetEnumerator
        Dim e2 = y.GetEnumerator
        Dim bx As Boolean
        Dim by As Boolean

        ' Both enumerators advance together, and the first unequal pair decides the order. If one
        ' sequence runs out first, it sorts first. For example, {1,2} against {1,2,3} returns -1,
        ' {1,3} against {1,2,3} returns 1, and two empty sequences return 0.
        Do
            bx = e1.MoveNext
            by = e2.MoveNext

            If (Not bx) AndAlso (Not by) Then
                Return 0
            ElseIf Not bx Then
                Return -1
            ElseIf Not by Then
                Return 1
            Else
                Dim compVal = comp.Compare(e1.Current, e2.Current)
                If compVal = 0 Then
                    Continue Do
                Else
                    Return compVal
                End If
            End If
        Loop
    End Function
End Class
End Namespace
