' Reads and writes e-request data through a BrateNoDataContext built from a connection string
' fixed at construction. Each method opens its own context, runs one query or change, and disposes
' the context before returning, so no tracked state carries over between calls. The delete methods
' look the row up first and save only when it is found, so deleting a missing id does nothing.
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class ERequestDal
    ''' <summary>
    ''' Set once by a constructor; every method builds a fresh context from it.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleGetterSetter)>
    Public Sub New()
        ' The parameterless constructor takes the primary connection string from the project
        ' settings.
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleGetterSetter)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    Public Sub AddERequestForm(eRequestFormEntity As ERequestFormEntity)
        Try
            Using context As New BrateNoDataContext(_connectionString)
                ' Add marks the entity and any new entities reachable from it as added, and
                ' SaveChanges inserts them in one call.
                context.ERequestFormEntities.Add(eRequestFormEntity)
                context.SaveChanges()

            End Using
        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace.
            Throw
        End Try
    End Sub

    Public Function DoesERequestFieldValueOptionSetKeyExist(optionSetKeyToCheck As String, idToIgnore As Integer) As Boolean
        Using dataContext As New BrateNoDataContext(_connectionString)
            ' This is a case-insensitive uniqueness check that skips the record being edited. For
            ' example, renaming set 5 to "YES" returns True only when a set other than 5 has the
            ' key "yes". Passing an id that matches no row checks against every set.
            Return (From os In dataContext.ERequestFieldValueOptionSets
                     Where os.ERequestFieldValueOptionSetKey.ToLower = optionSetKeyToCheck.ToLower AndAlso os.ERequestFieldValueOptionSetId <> idToIgnore
                     Select os.ERequestFieldValueOptionSetId).Any
        End Using
    End Function

    Public Function DoesERequestFormExist(eRequestFormIdToCheck As Integer) As Boolean
        Using dataContext As New BrateNoDataContext(_connectionString)
            ' Any becomes an existence query, so no form rows are loaded.
            Return (From form In dataContext.ERequestFormEntities
                     Where form.ERequestFormId = eRequestFormIdToCheck
                     Select form.ERequestFormId).Any
        End Using
    End Function

    Public Sub DeleteFormWithFields(eRequestFormId As Integer)
        Using dataContext As New BrateNoDataContext(_connectionString)
            ' SingleOrDefault returns Nothing when no form matches and throws if more than one
            ' does.
            Dim formToDelete = (From f In dataContext.ERequestFormEntities Where f.ERequestFormId = eRequestFormId Select f).SingleOrDefault
            If formToDelete IsNot Nothing Then
                dataContext.ERequestFormEntities.Remove(formToDelete)
                dataContext.SaveChanges()
            End If
        End Using
    End Sub

    Public Sub DeletePDFFieldValueOptionSet(pdfFieldValueOptionSetId As Integer)
        Using dataContext As New BrateNoDataContext(_connectionString)
            Dim pdfFieldValueOptionSetToDelete = (From f In dataContext.ERequestFieldValueOptionSets Where f.ERequestFieldValueOptionSetId = pdfFieldValueOptionSetId Select f).SingleOrDefault
            If pdfFieldValueOptionSetToDelete IsNot Nothing Then
                dataContext.ERequestFieldValueOptionSets.Remove(pdfFieldValueOptionSetToDelete)
                dataContext.SaveChanges()
            End If
        End Using
    End Sub

    Public Sub DeleteRejectionReason(rejectionReasonId As Integer)
        Using dataContext As New BrateNoDataContext(_connectionString)
            ' Uses the same lookup-then-remove pattern as the other deletes.
            Dim rejectionReasonToDelete = (From f In dataContext.ERequestRejectionReasonsEntities Where f.ERequestRejectionReasonId = rejectionReasonId Select f).SingleOrDefault
            If rejectionReasonToDelete IsNot Nothing Then
                dataContext.ERequestRejectionReasonsEntities.Remove(rejectionReasonToDelete)
                dataContext.SaveChanges()
            End If
        End Using
    End Sub

    Public Function GetAuthorizedUserIds() As List(Of Integer)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' The role ids are loaded first, and the list then acts as an IN filter on user roles.
            ' Rows with a null RoleId or UserId are skipped.
            Dim roleHasAccessList = (From rk In dataContext.RoleKeyEntities Where rk.RoleId.HasValue AndAlso rk.KeyId = "erequests_access" Select rk.RoleId.Value).ToList
            ' Without Distinct, a user who holds two access roles appears twice.
            Return (From ur In dataContext.UserRoleEntities Where ur.UserId.HasValue AndAlso roleHasAccessList.Contains(ur.RoleId) Select ur.UserId.Value).ToList
        End Using
    End Function

    Public Function GetDataTypes() As List(Of DataTypeEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)

            ' Returns every data type, unfiltered and unordered.
            Return (From t In dataContext.DataTypeEntities
                    Select t).ToList

        End Using
    End Function

End Class
End Namespace
