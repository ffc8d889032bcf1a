' Copies the torrens_default_report option onto each certificate validation entry as its report
' definition, saves each entry, then deletes the option; any exception makes Update return false.
Imports AutoTorrensModule.Domain.TypeDefinition
Imports AutoTorrensModule.Repository

Namespace BrateNo.AppUpdates.Versions
    Public Class UpdateV5
        Inherits AppUpdateBase

        Sub New()
            Version = 5
        End Sub

        Public Overrides Function Update() As Boolean
            Try
                Dim optionsProvider As New DataAccess.OptionsProvider()
                Dim defaultId = optionsProvider.GetValueFromOptions(Of Integer)("torrens_default_report")


                ' The connection string is set before the Validation calls that read and write the
                ' entries.
                CreateConnectionString(My.Settings.PrimaryConnectionString)

                Dim validationList = Validation.GetValidationList(ValidationType.Certificate, False)

                For Each torrenCert As AutoTorrensModule.Domain.CertificateType In validationList
                    torrenCert.ReportDefinitionId = defaultId

                    Validation.ChangeValidatorEntry(torrenCert)

                Next

                ' Deleting last means a failure partway through keeps the option, so a rerun can
                ' apply it again.
                optionsProvider.DeleteOptionRow("torrens_default_report")
            Catch ex As Exception
                Return False
            End Try

            Return True
        End Function
    End Class
End Namespace
