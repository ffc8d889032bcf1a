' Declares nested types for frmDocument: a value type that bundles the fields of a legal
' description, and two Long-backed enums for a party kind and a move direction.
Imports System.Xml.Serialization
Imports System.Security

Imports DocumentManager.clsDocumentManager
Imports BrateNo.Document_Manager_DC

Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.Controls
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Printing

Imports Microsoft.Win32


Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

#Region "Standard Modal Form Cancel OK button"

    ''' <summary>
    ''' As a Structure, assigning a HeldLegal copies every field; a new instance starts with both
    ''' IDs unset and every string Nothing.
    ''' </summary>
    Structure HeldLegal
        ''' <summary>
        ''' Nullable lets each ID show that no value is set, which is distinct from zero.
        ''' </summary>
        Public CityID As Nullable(Of Integer)
        Public SubdivsionID As Nullable(Of Integer)

        Public LotStart As String
        Public LotEnd As String
        Public Block As String
        Public Township As String
        Public Range As String
        Public Section As String
        Public SectionEnd As String

        Public AbstractNumber As String
        Public Survey As String
        Public Legal As String
        Public Custom1 As String
        Public Custom2 As String
        Public Custom3 As String
        Public Notes As String

    End Structure

#End Region

#Region "Grantor and Grantee list display"

    ''' <summary>
    ''' Explicit values 0 and 1 give each member a fixed number when converted to Long.
    ''' </summary>
    Public Enum PartyType As Long
        GrantorType = 0
        GranteeType = 1
    End Enum

    Public Enum MoveDirection As Long
        MoveUp = 0
        MoveDown = 1
    End Enum

#End Region

End Class
End Namespace
