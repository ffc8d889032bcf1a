Namespace BrateNo.Common.POCO
''' <summary>
''' Pairs an instrument with an object; AssociatedObjectId may be null when no object is associated.
''' </summary>
Public Class AssociatedInstrument
    ''' <summary>
    ''' The object Id that the instrument is associated with
    ''' </summary>
    ''' <returns></returns>
    Public Property AssociatedObjectId As Integer?
    ''' <summary>
    ''' The instrument id
    ''' </summary>
    ''' <returns></returns>
    Public Property InstrumentID As Integer
    ''' <summary>
    ''' Then name of the instrument
    ''' </summary>
    ''' <returns></returns>
    Public Property InstrumentName As String
End Class
End Namespace
