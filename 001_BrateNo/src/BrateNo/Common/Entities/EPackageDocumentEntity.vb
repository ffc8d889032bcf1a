' Links one document to an e-package, with DocumentSequence giving its place. The constructor only
' sets the helper-image flag to False, its Boolean default.
Namespace BrateNo.Common.Entities
    Public Class EPackageDocumentEntity

        Sub New()
            _WasCreatedFromHelperImage = False
        End Sub

        Public Property EPackageDocumentID As Integer
        Public Property EPackageID As Integer
        Public Property DocumentID As Integer
        Public Property DocumentSequence As Integer
        Public Property WasCreatedFromHelperImage As Boolean
    End Class
End Namespace
