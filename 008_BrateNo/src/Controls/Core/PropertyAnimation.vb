' Animates one public property of an object through reflection, moving it over a duration from its
' value at Begin to a fixed end value. Each Pulse asks the IAnimator for an interpolated value,
' converts it to the property's type and writes it back. End writes the exact end value. With no
' animator or a zero duration, Begin marks the animation complete at once.
Imports System.Reflection

Namespace BrateNo.Controls.Core
	Public Class PropertyAnimation
		Inherits Animation

#Region "Fields"

		Protected Instance As Object
		Protected StartValue As Object
		Protected EndValue As Object
		Protected PropertyName As String

		Protected PropertyInfo As PropertyInfo
		Protected Animator As IAnimator
        Protected Duration As TimeSpan
#End Region

#Region "Constructor"

		Public Sub New(propertyName As String, instance As Object, endValue As Object)
			Me.New(propertyName, instance, endValue, TimeSpan.Zero, Nothing)
		End Sub

		Public Sub New(propertyName As String, instance As Object, endValue As Object, duration As TimeSpan, animator As IAnimator)
			If String.IsNullOrEmpty(propertyName) Then
				Throw New ArgumentNullException("propertyName")
			End If

			If instance Is Nothing Then
				Throw New ArgumentNullException("instance")
			End If

			Me.PropertyName = propertyName
			Me.Instance = instance

			PropertyInfo = instance.GetType().GetProperty(propertyName)

			' Converted once here so that End can assign it without further conversion.
			Me.EndValue = Convert.ChangeType(endValue, PropertyInfo.PropertyType)

            Me.Animator = animator
            Me.Duration = duration
        End Sub

#End Region

#Region "Overrides"

		Public Overrides Sub Begin()
			If Animator Is Nothing OrElse Duration = TimeSpan.Zero Then
				IsComplete = True
			Else
				StartValue = PropertyInfo.GetValue(Instance, Nothing)
			End If
		End Sub

		Public Overrides Sub Pulse(elapsed As TimeSpan)
			If elapsed >= Duration Then
				IsComplete = True
			Else
				' Elapsed is treated as the time since Begin: 250 ms into a 1 s duration gives
				' 0.25.
				Dim amount As Single = CSng(elapsed.Ticks) / CSng(Duration.Ticks)
				Dim value As Object = Animator.ComputeValue(StartValue, EndValue, amount)

				value = Convert.ChangeType(value, PropertyInfo.PropertyType)

				PropertyInfo.SetValue(Instance, value, Nothing)
			End If
		End Sub

		Public Overrides Sub [End]()
			PropertyInfo.SetValue(Instance, EndValue, Nothing)
		End Sub

#End Region

	End Class
End Namespace
