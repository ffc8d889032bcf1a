Namespace BrateNo
''' <summary>
''' A customer group (Groups), as the group pickers and the customer's group list show it.
''' </summary>
Public Class Group
    ''' <summary>
    ''' Nothing for the "All Customers" entry, which filters nothing.
    ''' </summary>
    Public Property GroupID As Integer?
    Public Property Name As String
    Public Property Description As String

    ''' <summary>
    ''' The groups by name; with includeAll an "All Customers" entry comes first.
    ''' </summary>
    Public Shared Function GetGroups(ByVal includeAll As Boolean) As List(Of Group)
        Dim groups As New List(Of Group)
        If includeAll Then groups.Add(New Group With {.Name = "All Customers"})
        Using cn As New OleDb.OleDbConnection(DBConStr), cmd As New OleDb.OleDbCommand("SELECT GroupID, Name, Description FROM Groups ORDER BY Name", cn)
            cn.Open()
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    groups.Add(New Group With {.GroupID = CInt(rdr("GroupID")), .Name = rdr("Name") & "", .Description = rdr("Description") & ""})
                End While
            End Using
        End Using
        Return groups
    End Function

    ''' <summary>
    ''' The ids of the groups the customer belongs to.
    ''' </summary>
    Public Shared Function GetCustomersGroups(ByVal customerId As Integer) As List(Of Integer)
        Dim ids As New List(Of Integer)
        Using cn As New OleDb.OleDbConnection(DBConStr), cmd As New OleDb.OleDbCommand("SELECT GroupID FROM CustomerGroups WHERE CustomerID = ?", cn)
            cmd.Parameters.AddWithValue("?", customerId)
            cn.Open()
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    ids.Add(CInt(rdr("GroupID")))
                End While
            End Using
        End Using
        Return ids
    End Function
End Class
End Namespace
