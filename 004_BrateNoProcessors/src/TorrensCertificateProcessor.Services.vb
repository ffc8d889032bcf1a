Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

''' <summary>
''' The consideration types of a Torrens certificate, for its drop-down.
''' </summary>
Partial Public Class TorrensCertificateProcessor

    ''' <summary>
    ''' The active consideration types by name, after a blank first item.
    ''' </summary>
    Public Function GetTorrensConsiderationTypesForDropDown() As List(Of StandardComboBoxItem)
        Dim items As List(Of StandardComboBoxItem)
        Using context = _NewDataContext()
            items = context.TorrensConsiderationTypeEntities.Where(Function(t) t.Active).OrderBy(Function(t) t.Name) _
                .Select(Function(t) New StandardComboBoxItem With {.Value = t.ConsiderationId, .DisplayText = t.Name}).ToList
        End Using
        items.Insert(0, New StandardComboBoxItem(0, String.Empty))
        Return items
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
