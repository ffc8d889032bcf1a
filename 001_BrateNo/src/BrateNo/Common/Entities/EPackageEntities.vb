' Plain data holders for EPackage records: page images with their sequence and type, status lookup
' values, and full XML text, each tied to a package by EPackageId.
Namespace BrateNo.Common.Entities
Public Class EPackageImageEntity
    Public Property Id As Integer
    Public Property EPackageId As Integer
    Public Property DocumentSequence As Integer
    Public Property ImageType As Integer
    Public Property Image As Byte()
    ''' <summary>
    ''' Nullable, so callers must handle Nothing as a third state besides True and False.
    ''' </summary>
    Public Property PackageAnnotationsLoaded As Boolean?
    Public Property UserAddedPages As String
End Class
Public Class EPackageStatusEntity
    Public Property StatusId As Integer
    Public Property Status As String
End Class
Public Class EPackageXmlEntity
    Public Property Id As Integer
    Public Property EPackageId As Integer
    Public Property FullXml As String
End Class
End Namespace
