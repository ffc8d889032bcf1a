Namespace BrateNo.Common.POCO
''' <summary>
''' An image file the data integration wizard adds to a document: where the file is now, and the
''' image row it becomes.
''' </summary>
Public Class DataIntegrationWizardImageToAdd
    Public Property CurrentPathOnDisk As String
    Public Property ImageEntity As Entities.ImageEntity
End Class
End Namespace
