Imports System.Xml.Serialization

Namespace BrateNo.Controls.Widgets
    ' The forecast the weather widget reads: the weather service's query response (results, channel,
    ' the current condition, the atmosphere and the days of the forecast), as XmlSerializer reads it.

    <XmlRoot("query")>
    Public Class query
        ''' <summary>
        ''' Every level of the response is a nullable property, so an element missing from the XML
        ''' leaves Nothing here.
        ''' </summary>
        Public Property results As results
    End Class

    Public Class results
        Public Property channel As channel
    End Class

    Public Class channel
        ''' <summary>
        ''' Only the elements marked with this namespace are read from it (atmosphere, condition and
        ''' forecast). Description and item are read without a namespace.
        ''' </summary>
        Friend Const WeatherNamespace As String = "http://xml.weather.yahoo.com/ns/rss/1.0"

        Public Property description As String
        <XmlElement(Namespace:=WeatherNamespace)>
        Public Property atmosphere As atmosphere
        Public Property item As item
    End Class

    Public Class atmosphere
        ''' <summary>
        ''' Every value is read as a string and left unparsed, humidity and temperatures included.
        ''' </summary>
        <XmlAttribute> Public Property humidity As String
    End Class

    Public Class item
        <XmlElement(Namespace:=channel.WeatherNamespace)>
        Public Property condition As condition
        ''' <summary>
        ''' XmlElement on a list reads each repeated forecast element straight into the list, with
        ''' no wrapper element.
        ''' </summary>
        <XmlElement("forecast", Namespace:=channel.WeatherNamespace)>
        Public Property forecast As List(Of forecast)
    End Class

    Public Class condition
        <XmlAttribute> Public Property code As String
        ''' <summary>
        ''' The brackets only escape the keyword Date; the attribute name stays "date".
        ''' </summary>
        <XmlAttribute> Public Property [date] As String
        <XmlAttribute> Public Property temp As String
        <XmlAttribute> Public Property text As String
    End Class

    Public Class forecast
        <XmlAttribute> Public Property code As String
        <XmlAttribute> Public Property [date] As String
        <XmlAttribute> Public Property day As String
        <XmlAttribute> Public Property high As String
        <XmlAttribute> Public Property low As String
        <XmlAttribute> Public Property text As String
    End Class

End Namespace
