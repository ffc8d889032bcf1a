' Creates option objects by reflection: Load instantiates the given type and writes each
' OptionInfo-tagged property's scope to debug output.
Imports AlbeTec.Imports.BrateNoTypes

Namespace BrateNo.Options
    Public Class OptionRepository
        Public Function Load(type As Type) As Object
            ' Uses the current machine name and the current user's ID.
            Return Load(type, GetMachineName, CurrentUser.UserID)
        End Function

        Public Function Load(type As Type, workstation As String, userID As Integer) As Object
            ' The type needs a public parameterless constructor, or CreateInstance throws.
            Dim t = [Activator].CreateInstance(type)

            For Each p In type.GetProperties
                Dim info = CType(Attribute.GetCustomAttribute(p,GetType(OptionInfo)),OptionInfo)
                If info IsNot Nothing Then
                    Debug.WriteLine("Property {0} has a scope of {1} as {2}", p.Name, info.Scope.ToString, p.PropertyType.ToString)
                End If
            Next

            Return t
        End Function

        Public Sub Save(optionset As Object)

        End Sub
    End Class
End Namespace
