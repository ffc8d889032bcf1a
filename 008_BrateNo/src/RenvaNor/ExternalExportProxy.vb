Imports Microsoft.VisualBasic
Imports System
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Data

Namespace BrateNo
''' <summary>
''' Class used to send information to an external source.
''' </summary>
''' <remarks></remarks>
Public Class ExternalExportProxy

    ''' <summary>
    ''' Used to send a file to the external source.
    ''' </summary>
    ''' <param name="license">The primary data of the file to be sent.</param>
    ''' <returns>Returns an AExportResult value that contains information on the export.</returns>
    ''' <remarks></remarks>
    Public Shared Function SendMarriageLicense(license As MarriageLicense) As BrateNoExternalFactory.AExportResult
        ' A single license is wrapped in a one-element list so that one and many licenses go
        ' through the same export path and return the same kind of result.
        Dim list As New List(Of MarriageLicense)
        list.Add(license)
        Return SendMarriageLicenses(list)
    End Function

    ''' <summary>
    ''' Used to send a file to the external source.
    ''' </summary>
    ''' <param name="licenses">The primary data of the files to send.</param>
    ''' <returns>Returns an AExportResult value that contains information on the export.</returns>
    ''' <remarks></remarks>
    Public Shared Function SendMarriageLicenses(licenses As List(Of MarriageLicense)) As BrateNoExternalFactory.AExportResult
        ' Both factories are given the same connection string, so FTP and service exports read
        ' from the same database.
        Dim connectionString As String = My.Settings.PrimaryConnectionString

        ' The export type comes from stored options and is read again on every send, so a change
        ' in options applies to the next export.
        Dim exportType As BrateNoExternalFactory.ExportType = MarriageLicenseModule.Data.MarriageDataFactory.GetExportType()
        Dim factory As BrateNoExternalFactory.AExternalFactory = Nothing
        ' If no case matches, this keeps its default value. The early return below means that
        ' default is never passed to Send.
        Dim conversionType As BrateNoExternalFactory.ConversionType = Nothing

        Select Case exportType
            Case BrateNoExternalFactory.ExportType.FTP
                ' An FTP export needs only the connection string. The service path also needs an
                ' endpoint.
                factory = New BrateNoExternalFactory.MarriageFTPFactory(connectionString)
                conversionType = BrateNoExternalFactory.ConversionType.Marriage_FTP
            Case BrateNoExternalFactory.ExportType.Service
                ' The endpoint is looked up only on the service path, so FTP exports never depend
                ' on endpoint settings being present.
                Dim endpoint As BrateNoExternalFactory.ServiceEndpoint = MarriageLicenseModule.Data.MarriageDataFactory.GetExportServiceEndpoint()
                factory = New BrateNoExternalFactory.MarriageServiceFactory(connectionString, endpoint)
                ' The conversion type is set alongside the factory, so each factory is always
                ' paired with its own conversion.
                conversionType = BrateNoExternalFactory.ConversionType.Marriage_Service
        End Select

        ' Any export type other than FTP or Service leaves the factory unset. The caller then gets
        ' a failed result instead of an exception, so it must check Successful.
        If factory Is Nothing Then
            ' The failure is reported as a MarriageServiceResult even when no service was chosen.
            ' Callers only see it as an AExportResult, so only Successful and Message should be
            ' relied on.
            Dim result As New BrateNoExternalFactory.MarriageServiceResult()
            result.Successful = False
            ' This text is shown as the outcome, and it points the user to the options screen
            ' where the export type is chosen.
            result.Message = "Must select an export type in options."
            Return result
        End If

        ' The list is handed on unchecked. An empty or Nothing list reaches Send as it is, and
        ' whatever Send does with it is what the caller sees.
        Return factory.Send(licenses, conversionType)
    End Function
End Class
End Namespace
