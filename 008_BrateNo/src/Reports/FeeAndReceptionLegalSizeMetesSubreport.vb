Imports BrateNo.Common.Reports.InitializationInfo

Namespace BrateNo.Reports
''' <summary>
''' The legals of a document on the legal-size fee and reception report where the office uses metes
''' and bounds: the first line gives the abstract number and survey name with the city and
''' subdivision; the legal text and custom fields follow as in FeeAndReceptionLegalSubreportLegalSize.
''' </summary>
Public Class FeeAndReceptionLegalSizeMetesSubreport
    Inherits FeeAndReceptionLegalSubreportLegalSize

    Public Sub New(initInfo As FeeAndReceptionLegalsSubreportInitializationInfo)
        MyBase.New(initInfo)
    End Sub

    Protected Overrides Sub AddFirstLine(initInfo As FeeAndReceptionLegalsSubreportInitializationInfo)
        AddField("Abstract #:", "AbstractNumber", 0)
        AddField("Survey:", "SurveyName", 0, 2.5!)
        If Not initInfo.LegalSubdivisionOnly Then AddField("", "CityName", 0)
        AddField("Subdivision:", "SubdivisionName", 0, 3.0!)
    End Sub
End Class
End Namespace
