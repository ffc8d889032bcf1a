' Plain data classes carry document-related records: workflow tasks and states, assessor numbers,
' collateral, instrument forms, legal descriptions, liens, lien terminations, custom fields and
' document classes. None of them has behavior beyond storing values. Several implement interfaces
' from BrateNo.Common.Interfaces, each binding only some of its properties to those interfaces, so
' code that holds just the interface sees only those members.
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO

  Public Class WorkflowTask
    Public Property TaskId As Integer
    Public Property TaskName As String
    Public Property SortOrder As Integer
    ''' <summary>
    ''' The square brackets escape Group and Type as identifiers so they can share names with Visual
    ''' Basic keywords; callers still write them as Group and Type.
    ''' </summary>
    Public Property [Group] As Integer?
    Public Property [Type] As WorkflowTaskTypes
    Public Property TaskKey As WorkflowTaskKeys?
    Public Property TaskIndex As Integer?

    ''' <summary>
    ''' Holds the same enum type as TaskKey, but it is not nullable and is stored separately, so
    ''' setting one never updates the other.
    ''' </summary>
    Public Property WorkflowTaskType As WorkflowTaskKeys

  End Class
  Public Class AssessorNumber
    Implements IProtectedAssessorNumber

    ''' <summary>
    ''' Backing field for AssessorNumber1; the property passes values through unchanged, with no
    ''' trimming or validation.
    ''' </summary>
    Private _Number As String

    Public Property AssessorId As Integer
    Public Property DocumentId As Integer
    Public Property AssessorNumber1 As String Implements IProtectedAssessorNumber.AssessorNumber1
      Get
        Return _Number
      End Get
      Set(value As String)
        _Number = value
      End Set
    End Property
    Public Property Sort As Integer
  End Class

  Public Class CollateralInformation
    Public Property DocumentId As Integer
    Public Property Make As String
    Public Property Notes As String
    Public Property Year As String
    Public Property VIN As String
  End Class
  Public Class InstrumentForm
    Public Property InstrumentId As Integer
    Public Property ReportDefinitionId As Integer
    Public Property ReportyType As ReportTypes
  End Class
  Public Class LienTermination
    Public Property LienId As Integer
    Public Property TitleId As Integer
  End Class
  Public Class CustomFieldResult
    Implements IProtectedCustomField

    Public Property DocumentId As Integer
    Public Property FieldName As String
    ''' <summary>
    ''' Only FieldValue is bound to IProtectedCustomField, so FieldName is not reachable through
    ''' that interface.
    ''' </summary>
    Public Property FieldValue As String Implements IProtectedCustomField.FieldValue
  End Class
  Public Class DocumentClass
    Public Property ClassID As Integer
    Public Property ClassName As String
    Public Property DocumentId As Integer
  End Class

  Public Class DocumentWorkflowState
    Public Property TaskId As Integer?
    ''' <summary>
    ''' Unlike WorkflowTask.TaskKey, this key is a plain nullable Integer, so moving a value between
    ''' the two needs a conversion to or from WorkflowTaskKeys.
    ''' </summary>
    Public Property TaskKey As Integer?
    Public Property TaskName As String
    Public Property TaskType As WorkflowTaskKeys
  End Class
  Public Class LegalDescription
    Implements IProtectedLegal

    Implements IProtectedCity


    Implements IProtectedSubdivision

    ''' <summary>
    ''' Backing fields for Range, Section and Township; none of these three properties is bound to
    ''' an interface, and each stores whatever string it is given.
    ''' </summary>
    Private _Rge As String
    Private _Sec As String
    Private _Twp As String

    Public Property Id As Integer
    Public Property AbstractNumber As String Implements IProtectedLegal.AbstractNumber
    Public Property Block As String Implements IProtectedLegal.Block
    Public Property CityName As String
    Public Property CityId As Integer? Implements IProtectedCity.CityId
    Public Property Custom1 As String
    Public Property Custom2 As String
    Public Property Custom3 As String
    Public Property DocumentId As Integer
    Public Property Legal As String
    Public Property Lot As String Implements IProtectedLegal.Lot
    Public Property Notes As String
    Public Property Range As String
      Get
        Return _Rge
      End Get
      Set(value As String)
        _Rge = value
      End Set
    End Property
    Public Property Section As String
      Get
        Return _Sec
      End Get
      Set(value As String)
        _Sec = value
      End Set
    End Property
    Public Property SortOrder As Integer
    Public Property SubdivisionName As String
    Public Property SubdivisionId As Integer? Implements IProtectedSubdivision.SubdivisionId
    Public Property SurveyName As String Implements IProtectedLegal.SurveyName
    Public Property Township As String
      Get
        Return _Twp
      End Get
      Set(value As String)
        _Twp = value
      End Set
    End Property
    Public Property InactiveLotBlock As Boolean
    Public Property LegalCompare As String
    Public Property Page As Integer?
  End Class
  Public Class Lien
    Public Property DocumentId As Integer?
    Public Property LienId As Integer
    Public Property Released As Boolean
    ''' <summary>
    ''' Nothing here ties Released to TerminationDocumentId; either can be set without the other.
    ''' </summary>
    Public Property TerminationDocumentId As Integer?
  End Class


End Namespace
