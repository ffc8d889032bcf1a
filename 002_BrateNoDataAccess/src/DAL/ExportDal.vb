' Keeps a connection string for export data access, read from the primary setting by the
' parameterless constructor or passed to the other one; the class has no other members.
Imports System.Data.SqlClient
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
	Public Class ExportDal
		Private ReadOnly _connectionString As String

		<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.AutoProperty)>
		Public Sub New()
			_connectionString = My.Settings.PrimaryConnectionString
		End Sub

		<Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.AutoProperty)>
		Public Sub New(connectionString As String)
			_connectionString = connectionString
		End Sub

	End Class
End Namespace
