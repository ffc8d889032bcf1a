Imports System.ServiceModel

Namespace BrateNo.Common.DPGlobalService

    ''' <summary>
    ''' The global options service: hands out a named option's value to a signed-in caller.
    ''' </summary>
    <ServiceContract(ConfigurationName:="DPGlobalService.IOptionsService")>
    Public Interface IOptionsService
        <OperationContract()>
        Function GetOption(optionName As String) As String
    End Interface

    ''' <summary>
    ''' Client for the global options service. The endpoint comes from the configuration file
    ''' (contract "DPGlobalService.IOptionsService"); the caller sets ClientCredentials before the
    ''' first call.
    ''' </summary>
    Public Class OptionsServiceClient
        Inherits ClientBase(Of IOptionsService)
        Implements IOptionsService

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        Public Function GetOption(optionName As String) As String Implements IOptionsService.GetOption
            Return Channel.GetOption(optionName)
        End Function

    End Class

End Namespace
