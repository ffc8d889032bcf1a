Option Strict On

Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.POCO.Pages
Imports System.Security.Cryptography
Imports BrateNo.Common.POCO.DocumentType
Imports BrateNo.Common
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.BusinessRegistrationSearch
Imports BrateNo.Common.POCO.BusinessRegistration
Imports BrateNo.Common.POCO.Permits
Imports BrateNo.Common.POCO.DeathRecords
Imports BrateNo.Common.POCO.Notary
Imports BrateNo.Common.Maps
Imports BrateNo.Common.POCO.DataImport
Imports System.Security.Claims
Imports BrateNo.Common.POCO.ComboboxItem
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class DataIntegrationProcessor

#Region "Data Integration Wizard Functions"


#End Region

End Class
