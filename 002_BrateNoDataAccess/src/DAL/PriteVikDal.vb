' Reads and writes customer, server-info, workstation-detail and product-version data through
' PriteVikDataContext. Each method opens its own context from the stored connection string and
' disposes it before returning. No entity or context is shared between calls, so the methods can
' be called in any order. The existence checks can be used before the insert to avoid duplicate
' workstation rows.
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports System.Linq.Expressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class PriteVikDal
        ''' <summary>
        ''' Connection string given to every PriteVikDataContext this class creates; it is set only
        ''' by the constructor.
        ''' </summary>
        Private _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeitherUnitTestable)>
        Public Sub New(ByVal connectionString As String)
            Me._connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Integration)>
        Public Sub AddWorkstationDetails(ByVal args As UpdateWorkstationDetailsArgs)
            ' Always inserts a new row and never updates an existing one.
            ' DoesWorkstationDetailRecordExist is the matching check for an existing user and
            ' workstation.
            Using context As New PriteVikDataContext(Me._connectionString)
                Dim entity As CountyWorkstationDetailEntity = New CountyWorkstationDetailEntity()
                entity.CountyId = args.CustomerId
                entity.CPU = args.CPU
                ' Now is read separately for LastRunDateTime and FirstRunDateTime, so the two
                ' values come from two clock reads.
                entity.LastRunDateTime = Now
                entity.DPVersion = args.BrateNoVersion
                entity.FirstRunDateTime = Now
                entity.IsInternetConnected = CBool(args.IsInternetConnected)
                entity.Memory = args.Memory
                entity.OS = args.OperatingSystem
                entity.WindowsUser = args.WindowsUser
                entity.WorkstationName = args.WorkstationName
                entity.Domain = args.Domain
                entity.ScreenResolution = args.ScreenResolution
                entity.ComputerDescription = args.ComputerDescription
                entity.CPUArchitechture = args.CPUArchitechture
                entity.MaxDotNet = args.MaxDotNetVersion
                entity.ShellVersion = args.ShellVersion
                context.CountyWorkstationDetailEntities.Add(entity)
                ' SaveChanges writes the insert; any database error propagates to the caller.
                context.SaveChanges()
            End Using
        End Sub

        Public Function DoesServerInformationRecordExist(ByVal countyID As Integer, ByVal serverName As String) As Boolean
            Using context As New PriteVikDataContext(Me._connectionString)
                ' Matches server names case-insensitively by upper-casing both sides. Selecting Id
                ' before Any only tests whether a row exists.
                Return context.CountyServerInfoEntities.Where(Function(countyServerInfoEntity) countyServerInfoEntity.ServerName.ToUpper() = serverName.ToUpper() And countyServerInfoEntity.CountyId = countyID).[Select](Function(countyServerInfoEntity) countyServerInfoEntity.Id).Any()
            End Using
        End Function

        Public Function DoesWorkstationDetailRecordExist(ByVal countyId As Integer, ByVal windowsUser As String, ByVal workstationName As String) As Boolean
            Using context As New PriteVikDataContext(Me._connectionString)
                ' A row counts only when the workstation name, the Windows user (both
                ' case-insensitive) and the county id all match.
                Return context.CountyWorkstationDetailEntities.Where(Function(workstationDetailEntity) workstationDetailEntity.WorkstationName.ToUpper() = workstationName.ToUpper() And workstationDetailEntity.WindowsUser.ToUpper() = windowsUser.ToUpper() And workstationDetailEntity.CountyId = countyId).[Select](Function(workstationDetailEntity) workstationDetailEntity.Id).Any()
            End Using
        End Function

        Public Function GetCustomerIdFromCustomerKey(ByVal customerKey As String) As Integer
            Using context As New PriteVikDataContext(Me._connectionString)
                ' The key is compared in lower case. SingleOrDefault returns 0 when no customer
                ' matches and throws when several do.
                Return context.[ApexCustomerEntities].Where(Function(ce) ce.CustomerKey.ToLower() = customerKey.ToLower()).[Select](Function(ce) ce.CustomerId).SingleOrDefault()
            End Using
        End Function

        Public Function GetCustomerIdFromNameAndState(ByVal countyName As String, ByVal stateAbbreviation As String) As Long
            Using context As New PriteVikDataContext(Me._connectionString)
                ' The stored name is lowercased, every "county" is removed, and it is trimmed;
                ' only the argument is lowercased. For example, "Adams County" becomes "adams" and
                ' matches "Adams", but " Adams" does not.
                Return context.[ApexCustomerEntities].Where(Function(ce) ce.CustomerName.ToLower().Replace("county", [String].Empty).ToLower().Trim() = countyName.ToLower() And ce.CustomerState.ToLower() = stateAbbreviation.ToLower()).[Select](Function(ce) ce.CustomerId).SingleOrDefault()
            End Using
        End Function

        Public Function GetMelriBexPackagePath(version As String) As String
            ' Lookups use fixed product id 1; the version must match exactly, and Nothing is
            ' returned when no row exists.
            Dim docproProductId As Integer = 1
            Using context As New PriteVikDataContext(Me._connectionString)
                Return context.[ProductVersionEntities].Where(Function(pve) pve.ProductId = docproProductId And pve.Version = version) _
                    .Select(Function(pve) pve.PackagePath) _
                    .SingleOrDefault()
            End Using
        End Function
    End Class
End Namespace
