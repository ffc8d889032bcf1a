' Holds arguments for batch notice runs: each class pairs the records included in a run with the
' SectionReport objects to execute for them.
Imports GrapeCity.ActiveReports

Namespace BrateNo.Classes.ReportDesigner.Reports
Public Class RunBusinessRegistrationRenewalNoticesAsyncArgs
	Public BusinessRegistrationsIncludedInReport As List(Of BusinessRegistration)
	Public ReportsToRun As List(Of SectionReport)
End Class

Public Class RunCPLNoticesAsyncArgs
	Public ConcealedPistolLicensesIncludedInReport As List(Of ConcealedPistolLicense)
	Public ReportsToRun As List(Of SectionReport)
End Class

End Namespace
