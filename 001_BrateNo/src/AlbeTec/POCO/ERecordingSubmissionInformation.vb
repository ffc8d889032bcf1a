' Holds the settings for an e-recording submission: a WCF net.tcp binding and endpoint,
' credentials, vendor code and version.
Imports System.ServiceModel

Namespace AlbeTec.POCO
    Public Class ERecordingSubmissionInformation

        ''' <summary>
        ''' Starts False; only SetToDirty assigns it, and nothing in this class resets it to False.
        ''' </summary>
        Private _isChanged As Boolean = False

        Public Property ERecordingBinding As NetTcpBinding
        Public Property ERecordingEndpoint As EndpointAddress

        Public Property Username As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property VendorCode As String
        Public Property Version As Double = 0

        Public ReadOnly Property IsChanged As Boolean
            Get
                Return _isChanged
            End Get
        End Property

        Public Sub SetToDirty()
            _isChanged = True
        End Sub

    End Class

End Namespace
