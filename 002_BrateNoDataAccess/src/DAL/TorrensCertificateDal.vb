' Reads and writes Torrens certificate records through an Entity Framework context built from a
' stored connection string. Each lookup opens its own context and disposes it before returning.
' The add path can instead reuse a caller's context, so the insert joins that caller's unit of
' work. The lookups map certificate numbers to IDs, certificate types to internal type enum
' values, and internal types to combo box items.
Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

Namespace DAL
Public Class TorrensCertificateDal
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.AutoImplementedProperty)>
    Public Sub New()
        ' The parameterless constructor takes the connection string from application settings.
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.AutoImplementedProperty)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoBusinessLogic)>
    Public Sub AddTorrensCertificateEntity(certificateToAdd As TorrensCertificateEntity,
                                           Optional outsideContext As BrateNoDataContext = Nothing)
        ' A caller-supplied context stays owned by the caller and is not disposed here; saving
        ' through it also commits any other changes already pending in it.
        If outsideContext Is Nothing Then

            Using Context As New BrateNoDataContext(_connectionString)
                _AddTorrensCertificateEntity(Context, certificateToAdd)
            End Using
        Else
            _AddTorrensCertificateEntity(outsideContext, certificateToAdd)
        End If
    End Sub

    Public Function GetCertificateID(certificateNumber As String) As Integer
        Using Context As New BrateNoDataContext(_connectionString)
            ' Returns 0 when no certificate has the number, and throws if several do. The number
            ' is compared as given, without the lowercasing and trimming that
            ' IsCertificateNumberUsed applies.
            Return (From tce As TorrensCertificateEntity In Context.TorrensCertificateEntities
                    Where tce.CertificateNumber = certificateNumber
                    Select tce.CertificateID).SingleOrDefault
        End Using
    End Function

    Public Function GetCertificateInternalTypeForCertificateType(certificateTypeId As Integer) _
        As TorrensCertificateInternalTypes
        ' The value 0 is returned when no type row matches or its internal type is empty.
        Dim internalType As TorrensCertificateInternalTypes = 0
        Using Context As New BrateNoDataContext(_connectionString)
            ' Projecting to Integer? lets SingleOrDefault yield Nothing instead of 0 when nothing
            ' matches.
            Dim intInternalType As Integer? = (From certificateTypeEntity As TorrensCertificateTypeEntity In
                    Context.TorrensCertificateTypeEntities
                Where certificateTypeEntity.CertificateTypeID = certificateTypeId
                Select certificateTypeEntity.InternalTypeID).SingleOrDefault
            If intInternalType Is Nothing Then Return internalType
            Return CType(CType(intInternalType, Integer?), TorrensCertificateInternalTypes)
        End Using
    End Function

    Public Function GetCertificateTypesForSelection() As List(Of StandardComboBoxItem)
        Using Context As New BrateNoDataContext(_connectionString)
            ' The inner query sorts by name, so the items come out alphabetically, each carrying
            ' its InternalTypeID as Value.
            Return (From certificateTypeTypeEntity As TorrensCertificateInternalTypeEntity In
                    (From certificateTypeTypeEntity1 As TorrensCertificateInternalTypeEntity In
                        Context.TorrensCertificateInternalTypeEntities
                        Order By certificateTypeTypeEntity1.Name)
                Select New StandardComboBoxItem With
                    {
                        .DisplayText = certificateTypeTypeEntity.Name,
                        .Value = CType(certificateTypeTypeEntity.InternalTypeID, Integer)
                    }).ToList
        End Using
    End Function

    Public Function IsCertificateNumberUsed(certificateNumber As String) As Boolean
        Using Context As New BrateNoDataContext(_connectionString)
            ' Both sides are lowercased and trimmed, so " ab1 " matches a stored "AB1".
            Return Context.TorrensCertificateEntities.Any(Function(c) c.CertificateNumber.ToLower.Trim =
                                                                      certificateNumber.ToLower.Trim)
        End Using
    End Function

    Private Sub _AddTorrensCertificateEntity(dbContext As BrateNoDataContext,
                                             certificateToAdd As TorrensCertificateEntity)
        dbContext.TorrensCertificateEntities.Add(certificateToAdd)
        dbContext.SaveChanges()
    End Sub
End Class
End Namespace
