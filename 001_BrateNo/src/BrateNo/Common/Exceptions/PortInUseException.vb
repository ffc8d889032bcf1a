Namespace BrateNo.Common.Exceptions
    ''' <summary>
    ''' Represents an exception that is thrown when a program attempts to use a port that is already in use.
    ''' </summary>
    Public Class PortInUseException
        Inherits Exception

        ''' <summary>
        ''' Only a message constructor exists, so no inner exception can be attached.
        ''' </summary>
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class
End Namespace
