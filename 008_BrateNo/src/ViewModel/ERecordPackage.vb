' Holds a flat snapshot of an eRecording request package. The constructor reads the package
' number, dates, status text, submitter, vendor name, document count and rejection flag once from
' an IRequestPackage into private fields, and the properties expose those fields for reading and
' overwriting. Later changes to the source package do not reach these fields, and the setters only
' store the value without raising any notification.
Imports ERecordingModule

Namespace BrateNo.ViewModel
    Public Class ERecordPackage
        Sub New(ByVal requestPackage As IRequestPackage)
            ' A Nothing package leaves every field at its default, so IsNothing stays True,
            ' HasPriorRejection stays False, ePackageId is 0 and the rest are Nothing.
            If requestPackage Is Nothing Then Exit Sub
            _ePackageId = requestPackage.ePackageId
            _packageNumber = requestPackage.PackageNumber
            _received = requestPackage.DateTimeOf
            ' Status is kept as its description text, not as the status object itself.
            _status = requestPackage.Status.Description.ToString
            _submitter = requestPackage.SubmitterName
            ' Vendor is the submitting party's unparsed name, which is separate from the submitter
            ' name read on the line above.
            _vendor = requestPackage.SubmittingParty.UnparsedName
            _documentCount = requestPackage.DocumentCount
            ' IsNothing also becomes True for a real package whose PackageNumber is Nothing, so
            ' callers that test it treat an unnumbered package like an absent one.
            _isNothing = _packageNumber Is Nothing
            _hasPriorRejection = requestPackage.HasPriorRejection
            _queueDateTime = requestPackage.QueueDateTime
        End Sub

        Private _vendor As String
        Private _submitter As String
        Private _status As String
        Private _packageNumber As String
        Private _received As DateTime?
        Private _ePackageId As Integer
        Private _documentCount As Integer?
        ''' <summary>
        ''' Starts as True so that an instance built from Nothing reports itself as empty.
        ''' </summary>
        Private _isNothing As Boolean = True
        Private _hasPriorRejection As Boolean = False

        Private _queueDateTime As DateTime?

        Public Property IsNothing As Boolean
            Get
                Return _isNothing
            End Get
            Set(ByVal value As Boolean)
                _isNothing = value
            End Set
        End Property

        Public Property Vendor As String
            Get
                Return _vendor
            End Get
            Set(ByVal value As String)
                _vendor = value
            End Set
        End Property

        Public Property QueueDateTime As DateTime?
            Get
                Return _queueDateTime
            End Get
            Set(ByVal value As DateTime?)
                _queueDateTime = value
            End Set
        End Property


        Public Property Submitter As String
            Get
                Return _submitter
            End Get
            Set(ByVal value As String)
                _submitter = value
            End Set
        End Property

        Public Property Status As String
            Get
                Return _status
            End Get
            Set(ByVal value As String)
                _status = value
            End Set
        End Property

        Public Property Received As DateTime?
            Get
                Return _received
            End Get
            Set(ByVal value As DateTime?)
                _received = value
            End Set
        End Property

        Public Property PackageNumber As String
            Get
                Return _packageNumber
            End Get
            Set(ByVal value As String)
                _packageNumber = value
            End Set
        End Property

        Public Property ePackageId As Integer
            Get
                Return _ePackageId
            End Get
            Set(ByVal value As Integer)
                _ePackageId = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here means the package supplied no count, which is kept apart from a count of 0.
        ''' </summary>
        Public Property DocumentCount As Nullable(Of Integer)
            Get
                Return _documentCount
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _documentCount = value
            End Set
        End Property

        Public Property HasPriorRejection As Boolean
            Get
                Return _hasPriorRejection
            End Get
            Set(value As Boolean)
                _hasPriorRejection = value
            End Set
        End Property
    End Class
End Namespace
