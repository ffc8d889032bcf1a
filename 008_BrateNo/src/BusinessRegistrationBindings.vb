' Shows a list of BusinessRegistration records as master rows for a DevExpress master-detail view
' through IRelationList, with a single relation whose detail rows are each registration's
' BindingOwners. The view reads RelationCount. For each master row it asks IsMasterRowEmpty and
' GetRelationName, and it calls GetDetailList to fill the expanded detail.
Imports DevExpress.Data

Namespace BrateNo
Public Class BusinessRegistrationBindings
    Inherits List(Of BusinessRegistration)
    Implements IRelationList

    ''' <summary>
    ''' A Nothing argument leaves the binding list empty instead of failing.
    ''' </summary>
    Public Sub New(registrations As List(Of BusinessRegistration))
        If (registrations IsNot Nothing) Then
            Me.AddRange(registrations)
        End If
    End Sub

    Public Function GetRelationName(index As Integer, relationIndex As Integer) As String Implements IRelationList.GetRelationName
        ' Integer.MinValue gets an empty relation name rather than the "Owners" caption.
        If index = Integer.MinValue Then
            Return String.Empty
        End If

        If relationIndex = 0 Then
            Return "Owners"
        Else
            Return "Wrong Relation Indices"
        End If
    End Function
    Public Function IsMasterRowEmpty(index As Integer, relationIndex As Integer) As Boolean Implements IRelationList.IsMasterRowEmpty
        Dim empty As Boolean
        Dim master As BusinessRegistration = Me(index)
        If relationIndex = 0 Then
            ' For any relation index other than 0, empty stays at its default of False.
            empty = master.BindingOwners.Count = 0
        Else

        End If
        Return empty
    End Function
    Public Function GetDetailList(index As Integer, relationIndex As Integer) As System.Collections.IList Implements IRelationList.GetDetailList
        Dim master As BusinessRegistration = Me(index)

        If relationIndex = 0 Then
            If (master.BindingOwners IsNot Nothing) AndAlso (master.BindingOwners.Count > 0) Then
                Return master.BindingOwners
            End If
        Else
        End If
        ' Reached for any relation other than 0, or when the owners list is missing or has no
        ' items.
        Return Nothing
    End Function

    ReadOnly Property RelationCount As Integer Implements IRelationList.RelationCount
        Get
            Return 1
        End Get
    End Property
End Class
End Namespace
