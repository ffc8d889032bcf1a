' Property bag holding two Integers, both zero until set.
Namespace BrateNo.Common.Criteria

    Public Class ERecordingBookRollCriteria

#Region "Properties"

        Property InstrumentId As Integer
        Property Pages As Integer

#End Region

    End Class

End Namespace
