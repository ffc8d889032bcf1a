' Defines search-result row shapes that extend ERequestSearchResult and tag each property with
' DataAnnotations Display metadata, so a grid or form generator can label the columns and sort
' them by Order. The base class uses orders 1 to 5, and these classes continue from 6. The birth
' and death subclasses resume at 11, after the name fields they share.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.POCO.Results
Public Class ERequestDocumentSearchBirthDeathResult
    Inherits ERequestSearchResult
    ''' <summary>
    ''' Order 6 follows the base class's NumberOfPages at 5, so the name columns appear after the
    ''' document columns.
    ''' </summary>
    <Display(Order:=6)>
    Public Property FirstName As String
    <Display(Order:=7)>
    Public Property MiddleName As String
    <Display(Order:=8)>
    Public Property LastName As String
    <Display(Order:=9)>
    Public Property Suffix As String
    <Display(Order:=10)>
    Public Property Gender As String
    ''' <summary>
    ''' AutoGenerateField False keeps this key out of generated columns while leaving it available
    ''' on the object.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public Property BirthDeathId As Integer

End Class

Public Class ERequestDocumentSearchBirthResult
    Inherits ERequestDocumentSearchBirthDeathResult
    ''' <summary>
    ''' Numbering resumes at 11 because orders 6 to 10 are taken by the inherited name fields.
    ''' </summary>
    <Display(Name:="Parent Name 1", Order:=11)>
    Public Property ParentName1 As String
    <Display(Name:="Parent Name 2", Order:=12)>
    Public Property ParentName2 As String
    <Display(Name:="Birth Date", Order:=13)>
    Public Property BirthDate As Date?
    <Display(Name:="Birth City", Order:=14)>
    Public Property BirthCity As String
    <Display(Name:="Birth County", Order:=15)>
    Public Property BirthCounty As String

End Class

Public Class ERequestDocumentSearchDeathResult
    Inherits ERequestDocumentSearchBirthDeathResult
    <Display(Order:=11)>
    Public Property DeathDate As Date?
    <Display(Order:=12)>
    Public Property PlaceOfDeath As String
    <Display(Order:=13)>
    Public Property Cemetery As String
    <Display(Order:=14)>
    Public Property Plot As String
End Class

Public Class ERequestDocumentSearchResult
    Inherits ERequestSearchResult

    <Display(Order:=6)>
    Public Property FirstGrantor As String
    <Display(Order:=7)>
    Public Property FirstGrantee As String

End Class
''' <summary>
''' Repeats the two columns of ERequestDocumentSearchResult as separate declarations instead of
''' inheriting them.
''' </summary>
Public Class ERequestDocumentSearchMarriageResult
    Inherits ERequestSearchResult
    <Display(Order:=6)>
    Public Property FirstGrantor As String
    <Display(Order:=7)>
    Public Property FirstGrantee As String
End Class
End Namespace
