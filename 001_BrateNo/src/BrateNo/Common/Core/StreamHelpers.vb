' Turns a string into an in-memory stream rewound to the start, so the caller can read it back at
' once.
Imports System.IO

Namespace BrateNo.Common.Core
Public NotInheritable Class StreamHelpers
    Private Sub New()
    End Sub

    Public Shared Function GenerateStreamFromString(s As String) As Stream
        Dim outStream = New MemoryStream()
        ' The writer is not disposed, because disposing it would also close the stream that is
        ' returned.
        Dim writer = New StreamWriter(outStream)
        writer.Write(s)
        writer.Flush()
        outStream.Position = 0
        Return outStream
    End Function
End Class
End Namespace
