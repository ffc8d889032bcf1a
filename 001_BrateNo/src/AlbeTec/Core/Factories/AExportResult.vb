' Marks export results and adds only a protected constructor to AResult.
Namespace AlbeTec.Core.Factories


Public MustInherit Class AExportResult
	Inherits AResult

#Region "Constructors"

	Protected Sub New()
		MyBase.New()
	End Sub

#End Region

End Class 'AExportResult

End Namespace
