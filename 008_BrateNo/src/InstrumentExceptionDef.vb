Namespace BrateNo
''' <summary>
''' A document instrument whose record date/time may repeat one already used: the options' warning
''' on a duplicate record date/time leaves it out. The office keeps the list as the instruments' IDs,
''' comma separated, in the option "instrument_exceptions".
''' </summary>
Public Class InstrumentExceptionDef

    Public Property ID As Integer
    Public Property Name As String

    ''' <summary>The instruments the office keeps in the list, by name; an ID no longer in the table is left out.</summary>
    Public Shared ReadOnly Property StoredExceptions As List(Of InstrumentExceptionDef)
        Get
            Dim ids As New List(Of Integer)
            For Each value In AppOptions.GetOption("instrument_exceptions").Split(","c)
                If IsNumeric(value) Then ids.Add(CInt(value))
            Next
            Dim db As New ServerDataDC
            Return (From i In db.Instruments Where ids.Contains(i.InstrumentID) Order By i.Name
                    Select New InstrumentExceptionDef With {.ID = i.InstrumentID, .Name = i.Name}).ToList()
        End Get
    End Property

End Class
End Namespace
