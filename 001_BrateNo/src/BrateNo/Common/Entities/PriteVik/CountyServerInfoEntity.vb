' Two plain data holders describing a county's server and one of its workstations, each tied to a
' county by CountyId. Hardware and version details such as Memory, CPU and FreeDiskSpace are kept
' as free text, so comparing them as numbers needs parsing first.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities.PriteVik
    Public Class CountyServerInfoEntity
        Public Property Id As Long
        Public Property CountyId As Integer
        Public Property SQLServerName As String
        Public Property SQLServerVersion As String
        Public Property OS As String
        Public Property DPServerVersion As String
        Public Property Memory As String
        Public Property CPU As String
        Public Property FreeDiskSpace As String
        Public Property ServerName As String
        Public Property ServerIP As String
        ''' <summary>
        ''' Holds a single timestamp; unlike the workstation record, the server record keeps no
        ''' first-run time.
        ''' </summary>
        Public Property LastRunDateTime As Date
    End Class

    Public Class CountyWorkstationDetailEntity
        Public Property Id As Long
        Public Property CountyId As Integer
        Public Property WorkstationName As String
        Public Property WindowsUser As String
        Public Property OS As String
        Public Property Memory As String
        Public Property CPU As String
        Public Property IsInternetConnected As Boolean
        Public Property DPVersion As String
        ''' <summary>
        ''' Nothing here checks that FirstRunDateTime is no later than LastRunDateTime.
        ''' </summary>
        Public Property FirstRunDateTime As Date
        Public Property LastRunDateTime As Date
        Public Property ScreenResolution As String
        Public Property CPUArchitechture As String
        Public Property ComputerDescription As String
        Public Property Domain As String
        Public Property MaxDotNet As String
        Public Property ShellVersion As String
    End Class
End Namespace
