Imports System.ServiceModel
Imports Newtonsoft.Json
Imports BrateNo.Common.ExportClasses.FeeStructures
Imports BrateNo.Common
Namespace BrateNo.Common.ExportClasses.FeeStructures

''' <summary>
''' Every member is an XML attribute, so each fee input is written as one empty element. Renaming a
''' property changes the attribute name and stops older files from loading.
''' </summary>
Public Class FeeInputExport

    ''' <Summary>
    ''' This is the name of the Fee Input.
    ''' </Summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property Name As String
    ''' <Summary>
    ''' This is the unique code associated with this fee input.   Must be unique as is the primary key.
    ''' </Summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property Code As String

    ''' <Summary>
    ''' The Type is the control type of the Fee Input.   Valid Types are: Text, Number, Date, Yes No, Lookup, Lookup Group ID, Lookup Group Value 1, Lookup Grgoup Value 2, Lookup Group Value 3 
    ''' </Summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property Type As String

    ''' <Summary>
    ''' The Internal Type is how the field will be stored in the application.   Valid Types include:  General,Date,Text,Numeric,Datetime,YesOrNo,Money,Lookup,CalculatedMoney
    ''' </Summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property InternalType As String

    ''' <summary>
    ''' SortOrder, MaxLength and CustomField read as 0 when the attribute is missing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property SortOrder As Int32
    <System.Xml.Serialization.XmlAttribute()>
    Public Property MaxLength As Int32

    ''' <Summary>
    ''' Spacific Custom fields are reserved to have spacific lookups that can be used to help make decisions within the system.
    ''' </Summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property CustomField As Int32

    ''' <Summary>
    ''' This can be used to define a specific lookup group that the lookup fields use if the input Type is a Lookup from a specific Lookup Group.
    ''' </Summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property LookupGroup As String

End Class

''' <summary>
''' RevenueAccount holds an account name, not an id. ImportedToExistingRevenueAccountMapping pairs
''' such a name with an existing account id.
''' </summary>
Public Class FeeItemExport

    <System.Xml.Serialization.XmlAttribute()>
    Public Property FeeItemName As String
    <System.Xml.Serialization.XmlAttribute()>
    Public Property RevenueAccount As String
    <System.Xml.Serialization.XmlAttribute()>
    Public Property Formula As String
    <System.Xml.Serialization.XmlAttribute()>
    Public Property LabelCode As String

End Class

''' <summary>
''' Both lists start as Nothing. Callers building an export must assign them, and a loaded file
''' without the element leaves them Nothing.
''' </summary>
Public Class FeeSetupExport

    Public Property FeeStructures As List(Of FeeStructureExport)

    Public Property FeeInputs As List(Of FeeInputExport)

End Class

Public Class FeeStructureExport

    ''' <summary>
    ''' This list is created with the object, so Add works without a null check.
    ''' </summary>
    Public Property FeeItems As New List(Of FeeItemExport)

    <System.Xml.Serialization.XmlAttribute()>
    Public Property Name As String

End Class

Public Class ImportedToExistingRevenueAccountMapping

    Public Property ImportedRevenueAccountName As String

    Public Property MappedRevnueAccountId As Int32

End Class

End Namespace
