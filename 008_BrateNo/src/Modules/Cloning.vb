' The program's Utilities.Cloning: deep copies of serializable objects.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Utilities.Cloning

    Public NotInheritable Class Serializer

        ''' <summary>
        ''' A deep copy made by writing the object out and reading it back, so the copy carries
        ''' what its serialization keeps.
        ''' </summary>
        Public Shared Function Clone(Of T)(ByVal source As T) As T
            Dim formatter As New BinaryFormatter
            Using stream As New MemoryStream
                formatter.Serialize(stream, source)
                stream.Position = 0
                Return DirectCast(formatter.Deserialize(stream), T)
            End Using
        End Function

    End Class

End Namespace
