Imports BrateNo.Common.Core.Attributes
Imports AlbeTec.Entities
Imports AlbeTec.Enums

Namespace AlbeTec.Arguments
''' <summary>
''' Holds the values passed together when an instrument is saved, and has no behaviour beyond its
''' constructor.
''' </summary>
Public Class SaveInstrumentArgs
    Public Property Instrument As InstrumentEntity
    ''' <summary>
    ''' The three format values are nullable, so Nothing can be told apart from any number,
    ''' including zero.
    ''' </summary>
    Public Property CPLRenewalFormat As Integer?
    Public Property BusinessRegistrationRenewalFormat As Integer?
    Public Property BusinessRegistrationFormFormat As Integer?
    Public Property OriginalInstrumentName As String
    Public Property RemovedDepartmentInstruments As List(Of Integer)
    Public Property RemovedInstrumentGroups As List(Of Integer)
    ''' <summary>
    ''' Not created in the constructor; stays Nothing until a caller sets it.
    ''' </summary>
    Public Property OtherInstrumentCodes As List(Of String)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoLogicToTest)>
    Public Sub New()
        ' Both removal lists start empty, so callers can add ids straight away without first
        ' checking for Nothing.
        RemovedDepartmentInstruments = New List(Of Integer)
        RemovedInstrumentGroups = New List(Of Integer)
    End Sub
End Class
End Namespace
