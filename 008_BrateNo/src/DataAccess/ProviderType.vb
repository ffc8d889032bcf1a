Namespace BrateNo.DataAccess
''' <summary>
''' Values start at 1, so an unset ProviderType (0) matches neither Sql nor OleDb.
''' </summary>
Public Enum ProviderType
  
  ''' <summary>
  ''' Represents a MS SQL Server
  ''' </summary>
	Sql = 1
  
  
  ''' <summary>
  ''' Generic connection to an OLE enabled database.
  ''' </summary>
	OleDb = 2
  
End Enum
End Namespace
