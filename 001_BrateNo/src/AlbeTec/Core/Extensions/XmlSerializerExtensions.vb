Imports System.IO
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace BrateNo.Common.Core.Extensions

Public Module XmlSerializerExtensions

    ''' <summary>
    ''' Static cache for serializers
    ''' </summary>
    Private ReadOnly MsSerializers As Dictionary(Of RuntimeTypeHandle, XmlSerializer) = New Dictionary(Of RuntimeTypeHandle, XmlSerializer)()

    ''' <summary>
    ''' Serializes current object into utf-8 encoded XML string
    ''' </summary>
    ''' <typeparam name="T">Source type</typeparam>
    ''' <param name="value">Object to serialize</param>
    ''' <returns>Utf-8 encoded xml</returns>
    <System.Runtime.CompilerServices.Extension>
    Public Function ToXml(Of T As New)(value As T) As String
        ' Serializers are cached per type because building an XmlSerializer generates
        ' serialization code for that type.
        Dim serializer As XmlSerializer = XmlSerializerExtensions._GetValue(GetType(T))

        Dim settings As XmlWriterSettings = New XmlWriterSettings()
        Dim xmlSerializerNamespces As XmlSerializerNamespaces = New XmlSerializerNamespaces()

        ' Mapping the empty prefix to the empty namespace stops the serializer from writing the
        ' xsi and xsd namespace declarations on the root element.
        xmlSerializerNamespces.Add(String.Empty, String.Empty)

        settings.Indent = True
        settings.NewLineOnAttributes = False
        ' A plain UTF8Encoding writes no byte order mark, so the decoded string starts with the
        ' XML declaration and not a U+FEFF character.
        settings.Encoding = New UTF8Encoding()
        ' The declaration is written and names the writer's encoding, utf-8.
        settings.OmitXmlDeclaration = False

        Using ms As MemoryStream = New MemoryStream()

            Using writer As XmlWriter = XmlWriter.Create(ms, settings)
                serializer.Serialize(writer, value, xmlSerializerNamespces)

                Return Encoding.UTF8.GetString(ms.ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Serializes current object into stream
    ''' </summary>
    ''' <typeparam name="T">Source type</typeparam>
    ''' <param name="value">Object to serialize</param>
    ''' <param name="stream">Stream in which serialized data will be saved</param>
    <System.Runtime.CompilerServices.Extension>
    Public Sub ToXml(Of T As New)(value As T, stream As Stream)
        Dim serializer As XmlSerializer = XmlSerializerExtensions._GetValue(GetType(T))
        serializer.Serialize(stream, value)
    End Sub

    ''' <summary>
    ''' Serializes current object into string
    ''' </summary>
    ''' <typeparam name="T">Source type</typeparam>
    ''' <param name="value">Object to serialize</param>
    ''' <returns>SOAP string</returns>
    <System.Runtime.CompilerServices.Extension>
    Public Function ToSoap(Of T As New)(value As T) As String
        Dim formatter As SoapFormatter = New SoapFormatter()
        Dim ms As MemoryStream = New MemoryStream()

        ' SoapFormatter only accepts types marked Serializable and throws SerializationException
        ' for any other type.
        formatter.Serialize(ms, value)
        ms.Position = 0

        ' StreamReader detects the encoding from the bytes written above.
        Return New StreamReader(ms).ReadToEnd()
    End Function

    ''' <summary>
    ''' Serializes an object to SOAP format.
    ''' </summary>
    ''' <typeparam name="T">The type of object to serialize</typeparam>
    ''' <param name="target">The stream to write to</param>
    ''' <param name="source">The object to serialize</param>
    ''' <remarks>Target stream must be open for writing.</remarks>
    <System.Runtime.CompilerServices.Extension>
    Public Sub SerializeToSoap(Of T)(target As Stream, source As T)
        ' Create an XmlTypeMapping for the specified type
        Dim mapping As XmlTypeMapping = New SoapReflectionImporter().ImportTypeMapping(GetType(T))

        ' Create the serializer based on the type mapping.
        Dim serializer As XmlSerializer = New XmlSerializer(mapping)

        ' Serialize the object
        Using xw As XmlTextWriter = New XmlTextWriter(target, New UTF8Encoding())
            xw.WriteStartDocument()
            ' SOAP-encoded serialization can write referenced objects as sibling elements, so this
            ' wrapper gives the document a single root.
            xw.WriteStartElement("root") ' write this element
            ' Disposing the XmlTextWriter at End Using also closes the target stream.
            serializer.Serialize(xw, source) ' serialize my data
            xw.WriteFullEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' Deserialize string with xml data to object of type T
    ''' </summary>
    ''' <typeparam name="T">Source type</typeparam>
    ''' <param name="srcString">String to deserialize</param>
    ''' <returns>Object of type T</returns>
    <System.Runtime.CompilerServices.Extension>
    Public Function FromXml(Of T As New)(srcString As String) As T
        Dim serializer As XmlSerializer = XmlSerializerExtensions._GetValue(GetType(T))

        Using textReader As StringReader = New StringReader(srcString)

            ' With no resolver, DTDs and external entities in the input are not fetched.
            Using reader As XmlReader = New XmlTextReader(textReader) With {.XmlResolver = Nothing}
                Return CType(serializer.Deserialize(reader), T)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Deserialize string with xml data to object of type T
    ''' </summary>
    ''' <typeparam name="T">Source type</typeparam>
    ''' <param name="source">Stream to deserialize</param>
    ''' <returns>Object of type T</returns>
    <System.Runtime.CompilerServices.Extension>
    Public Function FromXml(Of T As New)(source As Stream) As T
        Dim serializer As XmlSerializer = XmlSerializerExtensions._GetValue(GetType(T))
        Return CType(serializer.Deserialize(source), T)
    End Function

    ''' <summary>
    ''' Gets serializer for specified type.
    ''' </summary>
    ''' <param name="type">Type</param>
    ''' <returns>Serializer instance</returns>
    Private Function _GetValue(type As Type) As XmlSerializer
        ' The key is the type handle, so each runtime type gets one shared serializer.
        Dim serializer As XmlSerializer = Nothing

        ' The lookup and the add share one lock, so no thread reads the dictionary while another
        ' adds to it, and two threads that both miss cannot add the same key.
        SyncLock XmlSerializerExtensions.MsSerializers
            If Not XmlSerializerExtensions.MsSerializers.TryGetValue(type.TypeHandle, serializer) Then
                serializer = New XmlSerializer(type)
                XmlSerializerExtensions.MsSerializers.Add(type.TypeHandle, serializer)
            End If
        End SyncLock

        Return serializer
    End Function
End Module
End Namespace
