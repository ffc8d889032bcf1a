Namespace BrateNo.Controls.Core

    ''' <summary>A change that runs over time: begun, pulsed with the time since it began, ended once complete.</summary>
    Public MustInherit Class Animation
        Public Property IsComplete As Boolean

        Public MustOverride Sub Begin()
        Public MustOverride Sub Pulse(ByVal elapsed As TimeSpan)
        Public MustOverride Sub [End]()
    End Class

    ''' <summary>Waits for its duration.</summary>
    Public Class DelayAnimation
        Inherits Animation

        Private ReadOnly _duration As TimeSpan

        Public Sub New(ByVal duration As TimeSpan)
            _duration = duration
        End Sub

        Public Overrides Sub Begin()
            IsComplete = _duration <= TimeSpan.Zero
        End Sub

        Public Overrides Sub Pulse(ByVal elapsed As TimeSpan)
            If elapsed >= _duration Then IsComplete = True
        End Sub

        Public Overrides Sub [End]()
        End Sub
    End Class

    ''' <summary>Runs its animations one after the other, each timed from when it began.</summary>
    Public Class AnimationSequence
        Inherits Animation

        Private ReadOnly _animations As List(Of Animation)
        Private _index As Integer
        Private _started As TimeSpan

        Public Sub New(ByVal ParamArray animations As Animation())
            _animations = animations.ToList()
        End Sub

        Public Overrides Sub Begin()
            _index = -1
            _StartNext(TimeSpan.Zero)
        End Sub

        Public Overrides Sub Pulse(ByVal elapsed As TimeSpan)
            If IsComplete Then Return
            Dim current = _animations(_index)
            current.Pulse(elapsed - _started)
            If current.IsComplete Then
                current.End()
                _StartNext(elapsed)
            End If
        End Sub

        Public Overrides Sub [End]()
        End Sub

        ''' <summary>Begins the next animation; those complete as soon as they begin are ended at once.</summary>
        Private Sub _StartNext(ByVal elapsed As TimeSpan)
            Do
                _index += 1
                If _index >= _animations.Count Then
                    IsComplete = True
                    Return
                End If
                _started = elapsed
                _animations(_index).Begin()
                If Not _animations(_index).IsComplete Then Return
                _animations(_index).End()
            Loop
        End Sub
    End Class

    ''' <summary>Colours between two colours, channel by channel.</summary>
    Public Class ColorAnimator
        Implements IAnimator

        Public Function ComputeValue(startValue As Object, endValue As Object, amount As Single) As Object Implements IAnimator.ComputeValue
            Dim first = CType(startValue, Color)
            Dim last = CType(endValue, Color)
            Dim channel = Function(a As Integer, b As Integer) CInt(MathHelper.ClampAndRound(a + (b - a) * amount, 0, 255))
            Return Color.FromArgb(channel(first.A, last.A), channel(first.R, last.R), channel(first.G, last.G), channel(first.B, last.B))
        End Function
    End Class

    ''' <summary>Runs the animations added to it on a timer of the UI thread until each is complete.</summary>
    Public Class AnimationManager
        Private ReadOnly _running As New List(Of Tuple(Of Animation, Stopwatch))
        Private WithEvents _timer As New Timer With {.Interval = 40}

        Public Sub Add(ByVal animation As Animation)
            animation.Begin()
            If animation.IsComplete Then
                animation.End()
                Return
            End If
            _running.Add(Tuple.Create(animation, Stopwatch.StartNew()))
            _timer.Start()
        End Sub

        ''' <summary>Stops the animations running, where they stand.</summary>
        Public Sub Clear()
            _running.Clear()
            _timer.Stop()
        End Sub

        Private Sub _timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
            For Each running In _running.ToList()
                running.Item1.Pulse(running.Item2.Elapsed)
                If running.Item1.IsComplete Then
                    running.Item1.End()
                    _running.Remove(running)
                End If
            Next
            If _running.Count = 0 Then _timer.Stop()
        End Sub
    End Class

End Namespace
