Imports System.ComponentModel

Namespace BrateNo
''' <summary>
''' A long job (fetching report data, eRecording steps) that a ProcessIndicatorControl runs off the
''' screen's thread: Start does the whole job and raises the events as it goes.
''' </summary>
Public Interface IProgressable
    ReadOnly Property Title As String
    ReadOnly Property Span As Integer
    Sub Start()
    Event ProcessStarting As EventHandler(Of DoWorkEventArgs)
    Event ProcessProgressed As EventHandler(Of ProgressChangedEventArgs)
    Event StepFailed As EventHandler(Of RunWorkerCompletedEventArgs)
    Event ProcessFailed As EventHandler(Of RunWorkerCompletedEventArgs)
    Event ProcessComplete As EventHandler(Of RunWorkerCompletedEventArgs)
End Interface
End Namespace
