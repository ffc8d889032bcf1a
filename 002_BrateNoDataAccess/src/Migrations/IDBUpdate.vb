' Lets a type expose a list of DBUpdate entries that describe database updates.
Imports System.Data.Entity.Migrations
Imports System.Collections.Generic
Imports BrateNo.Common.POCO

Namespace Migrations
	Public Interface IDBUpdate
		ReadOnly Property UpdateDescriptions As List(Of DBUpdate)
	End Interface
End Namespace
