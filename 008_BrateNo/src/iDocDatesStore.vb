' Holds caption, value and type date entries and round-trips them through XML shaped as a dates
' element holding entry elements with caption, value and type attributes. FromXML reads every
' entry element at any depth, while ToXML writes only the entries whose caption is not blank.
Imports AlbeTec.Imports.BrateNoTypes

Imports System.Xml.Serialization
Imports System.Linq.Enumerable

Namespace BrateNo
Public Class iDocDatesStore
    Property Dates As List(Of iDocDateEntry)

    Public Shared Function FromXML(ByVal xml As String) As iDocDatesStore
        Dim entries As New iDocDatesStore
        Dim root = XElement.Parse(xml)

        For Each e In root.Descendants("entry")
            ' A missing attribute gives Nothing, so an entry without a caption is later dropped by
            ' ToXML.
            entries.AddEntry(e.@caption, e.@value,e.@type )
        Next

        Return entries
    End Function

    Public Sub New()
        ' Dates starts empty, so AddEntry and ToXML work on a new store without a null check.
        Dates = New List(Of iDocDateEntry)
    End Sub

    Public Sub AddEntry(ByVal caption As String, ByVal value As String, ByVal type As String)
        Dates.Add(New iDocDateEntry() With {.Caption = caption, .Value = value, .Type = type})
    End Sub

    Public Function ToXML() As String
        Dim root As XElement = <dates>
                                   <%= From item In Dates Where Not String.IsNullOrWhiteSpace(item.Caption) Select <entry caption=<%= item.Caption %> value=<%= item.Value %> type=<%= item.Type %>/>%>
                               </dates>
        Return root.ToString
    End Function
End Class

Public Class iDocDateEntry
    Property Caption As String
    Property Value As String
    Property Type As String
End Class
End Namespace
