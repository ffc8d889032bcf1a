' Defines the marriage-license search row and ERequestSearchResult. ERequestSearchResult holds the
' common document columns, which other result types either inherit or carry in a Document
' property.
Imports System.ComponentModel.DataAnnotations
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO.Results
Public Class ERequestMarriageSearchResult

    Public Property LicenseId As Integer
    Public Property LicenseNumber As String
    Public Property ApplicationDate As Date?
    Public Property CeremonyDate As Date?
    Public Property IssuedBy As String
    Public Property IssuedByCounty As String
    Public Property Party1 As String
    Public Property Party2 As String
    Public Property Document As ERequestSearchResult

End Class

Public Class ERequestSearchResult
    ''' <summary>
    ''' Hidden from generated columns: the identifier and SSN stay readable in code but are not
    ''' shown automatically.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public Property DocumentId As Integer
    <Display(AutoGenerateField:=False)>
    Public Property SSN As String
    ''' <summary>
    ''' Orders 1 to 5 lead the columns, and derived rows in this namespace number their own columns
    ''' from 6.
    ''' </summary>
    <Display(Name:="Document Number", Order:=1)>
    Public Property DocumentNumber As String
    <Display(Name:="Instrument Name", Order:=2)>
    Public Property InstrumentName As String
    <Display(Name:="Record Date", Order:=3)>
    Public Property RecordDate As Date?
    <Display(Name:="Document Date", Order:=4)>
    Public Property DocumentDate As Date?
    <Display(Name:="Number Of Pages", Order:=5)>
    Public Property NumberOfPages As Integer
End Class
End Namespace
