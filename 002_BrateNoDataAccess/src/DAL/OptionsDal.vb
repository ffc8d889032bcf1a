' Reads and writes option rows found by OptionKey and narrowed by an optional user, workstation
' and department. Each public call opens its own BrateNoDataContext from the stored connection
' string. Add and update both go through _StoredOptionValue, so a value is encrypted whenever the
' criteria carry an encryption key. GetOptionValue returns the stored text unchanged.
' DoesOptionExist also trims duplicate matches down to the newest row, and the update path relies
' on at most one match for key, user and workstation.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

Namespace DAL
    Public Class OptionsDal
        ''' <summary>
        ''' Set once by a constructor; every method builds a fresh context from it, except SetOption
        ''' when the caller passes in a context.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' Falls back to the application's PrimaryConnectionString setting.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub AddOption(criteria As OptionCriteria)
            Using DbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim entity As OptionEntity = New OptionEntity()
                ' A criteria field that is absent (a null id, or a blank or whitespace
                ' workstation) leaves the matching entity property at its default.
                If criteria.UserId.HasValue Then
                    entity.UserId = criteria.UserId.Value
                End If

                If Not String.IsNullOrWhiteSpace(criteria.WorkstationName) Then
                    entity.Workstation = criteria.WorkstationName
                End If

                If criteria.DepartmentId.HasValue Then
                    entity.DepartmentId = criteria.DepartmentId.Value
                End If

                ' This method does not look for an existing row with the same key, so calling it
                ' twice inserts two rows.
                entity.OptionValue = _StoredOptionValue(criteria)

                entity.OptionKey = criteria.OptionKey
                DbContext.OptionEntities.Add(entity)
                DbContext.SaveChanges()
            End Using
        End Sub

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub DeleteOptionsForDepartment(departmentId As Integer)
            Using DbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' ToList loads the matching rows so RemoveRange can mark each one, and one
                ' SaveChanges then deletes them all; with no matches nothing is deleted.
                Dim foundItems =
                    (From optionEntity In DbContext.OptionEntities
                     Where optionEntity.DepartmentId = departmentId
                     Select optionEntity).ToList()
                DbContext.OptionEntities.RemoveRange(foundItems)
                DbContext.SaveChanges()
            End Using
        End Sub

        Public Function GetOptionValue(criteria As OptionCriteria) As String
            Dim optionValue As String
            Using DbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim foundOptions As IQueryable(Of OptionEntity) =
                    (From foundOption In DbContext.OptionEntities
                     Where foundOption.OptionKey = criteria.OptionKey
                     Select foundOption)

                If criteria.UserId.HasValue Then
                    foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.UserId = criteria.UserId.Value)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.WorkstationName) Then
                    foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.Workstation = criteria.WorkstationName)
                End If

                If criteria.DepartmentId.HasValue Then
                    foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.DepartmentId = criteria.DepartmentId.Value)
                End If

                ' No ordering is applied, so when several rows match, the result is whichever row
                ' the database returns first.
                Dim firstOption As OptionEntity = foundOptions.FirstOrDefault()
                optionValue = If(firstOption IsNot Nothing, firstOption.OptionValue, String.Empty)
            End Using

            ' Blank or whitespace values become String.Empty, so callers can't tell a missing
            ' option from an empty one; values stored encrypted come back still encrypted.
            Return If(String.IsNullOrWhiteSpace(optionValue), String.Empty, optionValue)
        End Function

        Public Function DoesOptionExist(criteria As OptionCriteria) As Boolean
            Dim doesExist As Boolean
            Using DbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' Matches on key, plus user, workstation and department when given.
                Dim foundOptions As IQueryable(Of OptionEntity) =
                    (From optionEntity In DbContext.OptionEntities
                     Where optionEntity.OptionKey = criteria.OptionKey
                     Select optionEntity)

                If criteria.UserId.HasValue Then
                    foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.UserId = criteria.UserId.Value)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.WorkstationName) Then
                    foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.Workstation = criteria.WorkstationName)
                End If

                If criteria.DepartmentId.HasValue Then
                    foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.DepartmentId = criteria.DepartmentId.Value)
                End If

                ' doesExist is set before pruning, so it is True for any number of matches above
                ' zero.
                Dim foundOptionsList = foundOptions.ToList()
                doesExist = foundOptionsList IsNot Nothing AndAlso foundOptionsList.Any()
                If foundOptionsList.Count > 1 Then
                    Dim timesOptionsFound As Integer = 0
                    ' The row with the highest OptionId is kept and the others are deleted one by
                    ' one, each with its own SaveChanges; for example, ids 3, 7 and 9 keep 9 and
                    ' remove 7, then 3.
                    For Each foundOptionEntity In foundOptionsList.OrderByDescending(Function(fo) fo.OptionId)
                        If timesOptionsFound > 0 Then
                            DbContext.OptionEntities.Remove(foundOptionEntity)
                            DbContext.SaveChanges()
                        End If
                        timesOptionsFound += 1
                    Next
                End If
            End Using

            Return doesExist
        End Function

        Public Sub SetOption(criteria As OptionCriteria, Optional outsideContext As BrateNoDataContext = Nothing)
            ' A context supplied by the caller stays owned by the caller and is not disposed here;
            ' its SaveChanges also commits anything else pending in that context.
            If outsideContext Is Nothing Then
                Using DbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    _SetOption(DbContext, criteria)
                End Using
            Else
                _SetOption(outsideContext, criteria)
            End If
        End Sub

        Private Shared Function _StoredOptionValue(criteria As OptionCriteria) As String
            If Not String.IsNullOrWhiteSpace(criteria.EncryptionKey) Then
                ' The value is turned into UTF-8 bytes and then Base64 before encrypting; for
                ' example, "ab" becomes bytes 61 62 and then "YWI=". A null OptionValue makes
                ' GetBytes throw.
                Dim tempStream() As Byte = System.Text.Encoding.UTF8.GetBytes(criteria.OptionValue)
                Dim tempString As String = Convert.ToBase64String(tempStream)
                Dim security As New BrateNoSecUtil.Security()
                Return security.Encrypt(tempString, criteria.EncryptionKey)
            End If
            ' Without a key, the value is stored exactly as given, including Nothing.
            Return criteria.OptionValue
        End Function

        Private Sub _SetOption(dbContext As BrateNoDataContext, criteria As OptionCriteria)
            ' Unlike the other lookups, this filter does not include the department.
            Dim foundOptions As IQueryable(Of OptionEntity) = (From optionEntity In dbContext.OptionEntities
                                                               Where optionEntity.OptionKey = criteria.OptionKey
                                                               Select optionEntity)

            If criteria.UserId.HasValue Then
                foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.UserId = criteria.UserId.Value)
            End If

            If Not String.IsNullOrWhiteSpace(criteria.WorkstationName) Then
                foundOptions = foundOptions.Where(Function(optionEntity) optionEntity.Workstation = criteria.WorkstationName)
            End If

            ' SingleOrDefault throws when more than one row matches, and no match means nothing is
            ' written, so this path never inserts.
            Dim foundOption = foundOptions.SingleOrDefault()
            If foundOption IsNot Nothing Then
                ' The value is encrypted as in AddOption when a key is given, else stored as given.
                foundOption.OptionValue = _StoredOptionValue(criteria)
                dbContext.SaveChanges()
            End If
        End Sub
    End Class
End Namespace
