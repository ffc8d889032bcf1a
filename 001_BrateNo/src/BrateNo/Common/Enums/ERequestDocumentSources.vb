' Sources of an eRequest document. None is 0 and the default.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum ERequestDocumentSources
        <Description("None")> None = 0
        <Description("Document Image")> DocumentImage = 1
        <Description("External Image")> ExternalImage = 2
        <Description("External Document")> ExternalDocument = 3
''' <summary>
''' These four have no label and continue implicitly at 4 to 7.
''' </summary>
AlreadySigned
AddendumAndExhibits
CommonForm
Clientsfile
    End Enum
End Namespace
