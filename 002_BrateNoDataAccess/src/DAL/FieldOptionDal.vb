' Reads and updates a form's field options through Entity Framework, and each method opens its own
' context. Reads return FieldOption objects in sort order, while saves write back only the
' tab-stop flag of existing rows.
Imports BrateNo.Common.Entities
Imports System.Data.Entity
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.POCO

Namespace DAL
	Public Class FieldOptionDal
		Private ReadOnly _connectionString As String

		<Common.Core.Attributes.ExcludeFromCodeCoverage>
		Public Sub New()
			_connectionString = My.Settings.PrimaryConnectionString
		End Sub

		<Common.Core.Attributes.ExcludeFromCodeCoverage>
		Public Sub New(connectionString As String)
			_connectionString = connectionString
		End Sub

		Public Function GetFieldOptions(formID As Integer) As List(Of Common.POCO.FieldOption)
			Using dbContext As New BrateNoDataContext(_connectionString)
				' Filter, ordering and projection run as one database query, and ToList runs it
				' before the context is disposed. The result is an empty list when the form has no
				' rows.
				Return dbContext.FieldOptionEntities.
				Where(Function(fieldOptionEntity) fieldOptionEntity.FormID = formID).OrderBy(Function(fieldOptionEntity) fieldOptionEntity.SortOrder).
				Select(Function(fieldOptionEntity) New Common.POCO.FieldOption() With {
					.FieldID = fieldOptionEntity.FieldID,
					.FormID = fieldOptionEntity.FormID,
					.FieldName = fieldOptionEntity.FieldName,
					.TabStop = fieldOptionEntity.TabStop}).ToList
			End Using
		End Function

		<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.NotSupported)>
		Public Sub SaveFieldOptions(options As List(Of Common.POCO.FieldOption))
			Using dbContext As New BrateNoDataContext(_connectionString)
				For Each opt In options
					' SingleOrDefault throws if two rows share the FieldID. If no row matches, it
					' yields Nothing and the option is skipped.
					Dim entity = (From fieldOptionEntity In dbContext.FieldOptionEntities
								  Where fieldOptionEntity.FieldID = opt.FieldID Select fieldOptionEntity).SingleOrDefault

					If Not entity Is Nothing Then
						entity.TabStop = opt.TabStop
						dbContext.SaveChanges()
					End If
				Next
			End Using
		End Sub
	End Class
End Namespace
