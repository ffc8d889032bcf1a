Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' An instrument type offered in a department, with the fee structure it charges there.
    ''' </summary>
    Public Class DepartmentInstrument
        Public Property DepartmentInstrumentId As Integer
        Public Property DepartmentId As Integer
        Public Property InstrumentId As Integer
        Public Property InstrumentName As String
        Public Property FeeStructureId As Integer?
    End Class
End Namespace
