Imports System.Diagnostics

Namespace BrateNo.Common.POCO.Results
    ''' <summary>
    ''' This is basically the base ErrorLog object as used in the Public Access APIs.
    ''' </summary>
    ''' <remarks>We created this POCO as a cast target for Results of Queries that only select a subset of the fields in the base ErrorLog object.
    ''' This is important to ensure that Queries are only selecting the data that's needed.</remarks>
    Public Class ErrorLogResult
        ''' <summary>
        ''' A public parameterless constructor lets a query projection build this type and fill only
        ''' the fields it selects.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Property UserName As String
        Public Property StackTrace As String
        ''' <summary>
        ''' DateStamp is not nullable, so if it is never set it reads as the default Date, not
        ''' Nothing.
        ''' </summary>
        Public Property DateStamp As Date
        Public Property Workstation As String
        Public Property EmailSent As Boolean
        Public Property ExceptionType As String
        Public Property ExceptionMessage As String

    End Class
End Namespace
