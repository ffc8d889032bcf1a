' Plain data holder for a named section template: an integer id, a name, and thirty-two string
' properties in four groups of eight (Nw, Ne, Sw and Se), each numbered 1 through 8, with no logic
' of its own.
Namespace BrateNo.Common.Entities
''' <summary>
''' Represent the an entity of type SectionTemplate
''' </summary>
Public Class SectionTemplateEntity
    Public Property SectionTemplateId As Integer
    Public Property Name As String
    ''' <summary>
    ''' Every one of these string properties starts as Nothing rather than an empty string, so code
    ''' reading an unset one must allow for null.
    ''' </summary>
    Public Property Nw1 As String
    Public Property Nw2 As String
    Public Property Nw3 As String
    Public Property Nw4 As String
    Public Property Nw5 As String
    Public Property Nw6 As String
    Public Property Nw7 As String
    Public Property Nw8 As String
    Public Property Ne1 As String
    Public Property Ne2 As String
    Public Property Ne3 As String
    Public Property Ne4 As String
    Public Property Ne5 As String
    Public Property Ne6 As String
    Public Property Ne7 As String
    Public Property Ne8 As String
    Public Property Sw1 As String
    Public Property Sw2 As String
    Public Property Sw3 As String
    Public Property Sw4 As String
    Public Property Sw5 As String
    Public Property Sw6 As String
    Public Property Sw7 As String
    Public Property Sw8 As String
    Public Property Se1 As String
    Public Property Se2 As String
    Public Property Se3 As String
    Public Property Se4 As String
    Public Property Se5 As String
    Public Property Se6 As String
    Public Property Se7 As String
    Public Property Se8 As String
End Class
End Namespace
