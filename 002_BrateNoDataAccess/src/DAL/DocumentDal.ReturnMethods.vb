' Reads return methods and sources through a BrateNoDataContext and returns them either as full
' DocumentReturnMethod records or as StandardComboBoxItem display/value pairs. Each method opens
' its own context from _connectionString and materializes results before the Using block disposes
' it. The calls share no state and can be made in any order.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class DocumentDal

#Region "Fields"

#End Region

#Region "Methods"

        ''' <summary>
        ''' Rows come back sorted by name. IsAssociatedWithSelectedSource is set to False for every
        ''' row, so any source association has to be applied by the caller.
        ''' </summary>
        Public Function GetReturnMethods() As List(Of DocumentReturnMethod)
            Dim returnMethods As List(Of DocumentReturnMethod) = New List(Of DocumentReturnMethod)
            Using context = New BrateNoDataContext(_connectionString)
                Dim query = From rme In context.ReturnMethodEntities
                            Order By rme.ReturnMethodName
                            Select New DocumentReturnMethod With {
                                .ReturnMethodID = rme.ReturnMethodID,
                                .IsAssociatedWithSelectedSource = False,
                                .PrintBatchReturnLabel = rme.PrintBatchReturnLabel,
                                .PrintReceiptReturnLabel = rme.PrintReceiptReturnLabel,
                                .ReturnMethodName = rme.ReturnMethodName
                            }

                ' The query is deferred, so ToList must run inside the Using block. Enumerating it
                ' after the context is disposed would fail.
                returnMethods = query.ToList()
            End Using

            Return returnMethods
        End Function

        ''' <summary>
        ''' When sourceFilter is Nothing, every return method is returned. Otherwise, only the
        ''' methods linked to that source ID are returned.
        ''' </summary>
        Public Function GetReturnMethodsForSelection(sourceFilter? As Integer) As List(Of StandardComboBoxItem)

            Dim returnMethods As List(Of StandardComboBoxItem) = New List(Of StandardComboBoxItem)

            Using context = New BrateNoDataContext(_connectionString)
                Dim query = From rme In context.ReturnMethodEntities
                            Order By rme.ReturnMethodName
                            Select New StandardComboBoxItem With {
                                .DisplayText = rme.ReturnMethodName,
                                .Value = rme.ReturnMethodID
                               }
                If sourceFilter IsNot Nothing Then
                    ' The join keeps only methods that have a link row for the source. A method
                    ' linked to the same source more than once produces one row per link.
                    query = From result In query
                            Join srme In context.SourceReturnMethodsEntities
                            On result.Value Equals srme.ReturnMethodID
                            Where srme.SourceID = sourceFilter.Value
                            Order By result.DisplayText
                            Select result
                End If

                ' Distinct collapses join duplicates. For example, method 3 linked twice to source
                ' 7 becomes one item. Sorting is applied again afterwards because Distinct does
                ' not guarantee order.
                returnMethods = query.Distinct().OrderBy(Function(item) item.DisplayText).ToList()
            End Using

            Return returnMethods
        End Function

        Public Function GetReturnMethodName(returnMethodID As Integer) As String
            Dim returnMethod As String = Nothing

            Using context = New BrateNoDataContext(_connectionString)
                Dim query = From rme In context.ReturnMethodEntities
                            Where rme.ReturnMethodID = returnMethodID
                            Select rme.ReturnMethodName

                ' Returns Nothing when no row has the ID, and throws if more than one row matches.
                returnMethod = query.SingleOrDefault()
            End Using

            Return returnMethod
        End Function

        Public Function GetSourceName(sourceID As Integer) As String
            Dim sourceName As String = Nothing

            Using context = New BrateNoDataContext(_connectionString)
                Dim query = From se In context.SourceEntities
                            Where se.SourceID = sourceID
                            Select name = se.SourceName

                ' As with return method names, this returns Nothing for an unknown ID and throws
                ' on duplicate IDs.
                sourceName = query.SingleOrDefault()
            End Using

            Return sourceName
        End Function

        Public Function GetSourcesForSelection() As List(Of StandardComboBoxItem)

            Using context = New BrateNoDataContext(_connectionString)
                Dim query = From se In context.SourceEntities
                            Order By se.SourceName
                            Select New StandardComboBoxItem With {
                                .DisplayText = se.SourceName,
                                .Value = se.SourceID
                               }
                ' The list is built before Return leaves the Using block, so it is fully read
                ' before the context is disposed.
                Return query.ToList()
            End Using

        End Function

#End Region

    End Class

End Namespace
