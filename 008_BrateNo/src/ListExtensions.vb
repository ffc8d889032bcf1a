' Turns lists into DataTables and adds items before or after sequences. ToDataTable builds one
' column per public property of the list's item type and one row per item. The Append and Prepend
' overloads are deferred LINQ concatenations, so nothing is enumerated until the result is.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Linq

Namespace BrateNo

    Friend Module ListExtensions

        '''' <summary>
        '''' Converts an IList to a data table 
        '''' </summary>
        '''' <param name="source">The following takes an IList and creates a datatable with all of the original items.
        '''' </param>
        '''' <returns></returns>
        '''' <remarks></remarks>
        Public Function ToDataTable(source As IList) As DataTable
            ' The item type comes from an implemented IList(Of T) when there is one, so a List(Of
            ' ExportDetails) yields ExportDetails. source must not be Nothing, since GetType is
            ' called on it.
            Dim itemType As Type = source.GetType().GetInterfaces().
                Where(Function(i) i.IsGenericType AndAlso i.GetGenericTypeDefinition() Is GetType(IList(Of ))).
                Select(Function(i) i.GetGenericArguments()(0)).FirstOrDefault()
            If itemType Is Nothing Then
                ' For a non-generic list, the runtime type of the first non-null element is used.
                ' An empty or all-null list falls back to Object, which has no properties, so the
                ' table gets no columns.
                itemType = If(source.OfType(Of Object)().FirstOrDefault()?.GetType(), GetType(Object))
            End If
            Dim properties = TypeDescriptor.GetProperties(itemType)

            Dim result As New DataTable

            For Each prop As PropertyDescriptor In properties
                ' DataColumn cannot hold Nullable(Of T), so a Nullable(Of DateTime) property
                ' becomes a DateTime column, and missing values are stored as DBNull below.
                result.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
            Next

            For Each item As Object In source
                Dim row As DataRow = result.NewRow()

                For Each prop As PropertyDescriptor In properties
                    Dim value As Object = prop.GetValue(item)
                    row(prop.Name) = If(value, DBNull.Value)
                Next

                result.Rows.Add(row)
            Next

            Return result
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function Append(first As IEnumerable,
                               ParamArray second() As Object) As IEnumerable
            ' OfType(Of Object) drops Nothing elements from first, while Nothing entries in second
            ' are kept.
            Return first.OfType(Of Object).Concat(second)
        End Function
        <System.Runtime.CompilerServices.Extension()>
        Public Function Append(Of T)(first As IEnumerable(Of T),
                               ParamArray second() As T) As IEnumerable(Of T)
            Return first.Concat(second)
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function Prepend(first As IEnumerable,
                               ParamArray second() As Object) As IEnumerable
            Return second.Concat(first.OfType(Of Object))
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function Prepend(Of T)(first As IEnumerable(Of T),
                               ParamArray second() As T) As IEnumerable(Of T)
            Return second.Concat(first)
        End Function

    End Module

End Namespace
