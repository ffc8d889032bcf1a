' Reads e-recording vendor and package rejection data. Each method opens its own data context from
' the class's connection string and disposes it before returning, so calls share no state and can
' run in any order. The vendor query joins vendors to customers, and the rejection queries look up
' a package's prior package number and who last rejected it.
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class ERecordingDal

        Public Function GetEVendorList() As List(Of EVendor)
            Using context = New BrateNoDataContext(_connectionString)
                ' The inner join drops vendors whose CustomerID has no customer row. ToList runs
                ' the query while the context is still open. A payment type that trims to empty,
                ' such as "  ", is reported as "Charge".
                Dim eVendorList = (From eve In context.EVendorEntities
                                   Join ce In context.CustomerEntities On eve.CustomerID Equals ce.CustomerId
                                   Order By eve.VendorName
                                   Select New EVendor() With {
                                            .Password = eve.Password,
                                            .RetypePassword = eve.Password,
                                            .Username = eve.Username,
                                            .CustomerID = eve.CustomerID,
                                            .CustomerName = ce.Name,
                                            .EVendorID = eve.EVendorID,
                                            .IsG2GVendor = eve.IsG2GVendor,
                                            .PaymentType = If(eve.PaymentType.Trim() = String.Empty, "Charge", eve.PaymentType),
                                            .VendorName = eve.VendorName,
                                            .VendorCode = eve.VendorCode,
                                            .IsWebRecordingVendor = eve.IsWebRecordingVendor
                                        }).
                            ToList()
                Return eVendorList
            End Using
        End Function


        <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.DatabaseDependentCode)>
        Public Function GetPriorRejection(packageNumber As String) As String
            Using context = New BrateNoDataContext(_connectionString)
                ' FirstOrDefault yields Nothing when no package has this number. With no ordering,
                ' which row wins among duplicates is not defined.
                Dim priorRejection = (From packages In context.EPackageEntities
                                      Where packages.PackageNumber = packageNumber
                                      Select packages.PriorPackageNumber).FirstOrDefault()
                Return priorRejection
            End Using
        End Function

        Public Function GetRejectedByUser(ePackageId As Integer) As String
            Using context = New BrateNoDataContext(_connectionString)
                ' Only history rows with Rejected status count. Sorting by DateTime descending
                ' makes FirstOrDefault return the user of the latest rejection, or Nothing if the
                ' package was never rejected.
                Dim rejectedByUser = (From eph In context.EPackageHistoryEntities
                                      Join ue In context.UserEntities On eph.UserID Equals ue.UserId
                                      Where eph.ePackageID = ePackageId And eph.StatusID = ePackageStatus.Rejected
                                      Order By eph.DateTime Descending
                                      Select ue.UserName).FirstOrDefault()
                Return rejectedByUser
            End Using
        End Function

    End Class

End Namespace
