' Reads instruments for the partial InstrumentDal class through a data context that each method
' opens from _connectionString and disposes before it returns. One method joins instruments to
' their department links and filters by department and fee structure. Two methods each fetch a
' single instrument by name or by code, asking for an ordinal, case-insensitive match. Each method
' materializes its result before the context closes.
Imports System.Runtime.CompilerServices
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO

#Region "Imports Common Library"
#End Region

#Region "Imports DAL Libraries"

#End Region

#Region "Imports System Libraries"

#End Region

Namespace DAL

    Partial Public Class InstrumentDal

#Region "Static Variables"

#End Region


        ''' <summary>
        ''' Gets all department instruments whether fee structure is linked or not
        ''' </summary>
        ''' <param name="feeStructureId">feeStructureId</param>
        ''' <param name="departmentId">departmentId</param>
        ''' <returns>List of department instruments</returns>
        Public Function GetFeeStructureDepartmentInstruments(feeStructureId As Integer, departmentId As Integer) As List(Of DepartmentInstrument)
            Using db As New Data.BrateNoDataContext(_connectionString)

                ' Keeps links in the given department whose fee structure is unset, zero, or equal
                ' to feeStructureId. Example: department 5 and fee structure 3 include rows with
                ' Nothing, 0 or 3 but not 7; passing 0 returns only unlinked rows. Results are
                ' sorted by instrument name.
                Dim query = (From instrumentEntity In db.InstrumentEntities
                             Join departmentInstrumentEntity In db.DepartmentInstrumentEntities
                             On instrumentEntity.InstrumentId Equals departmentInstrumentEntity.InstrumentID
                             Where
                                 ((Not departmentInstrumentEntity.FeeStructureID.HasValue OrElse
                                 departmentInstrumentEntity.FeeStructureID.Value = 0) OrElse
                                 departmentInstrumentEntity.FeeStructureID = feeStructureId) And
                                 departmentInstrumentEntity.DepartmentId = departmentId
                             Order By instrumentEntity.Name
                             Select New DepartmentInstrument With {.FeeStructureId = departmentInstrumentEntity.FeeStructureID, .DepartmentId = departmentInstrumentEntity.DepartmentId, .DepartmentInstrumentId = departmentInstrumentEntity.DepartmentInstrumentId, .InstrumentId = instrumentEntity.InstrumentId, .InstrumentName = instrumentEntity.Name}).ToList()
                ' ToList has already run the query, so the list stays valid after End Using
                ' disposes the context.
                Return query
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OutOfScope)>
        Public Function GetInstrumentByName(instrumentName As String) As InstrumentEntity
            Using db As New Data.BrateNoDataContext(_connectionString)
                ' SingleOrDefault returns Nothing when no name matches and throws when more than
                ' one does.
                Dim query = (From instrumentEntity As InstrumentEntity In db.InstrumentEntities
                             Where instrumentEntity.Name.Equals(instrumentName, StringComparison.OrdinalIgnoreCase)
                             Select instrumentEntity).SingleOrDefault()

                Return query
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OutOfScope)>
        Public Function GetInstrumentByCode(instrumentCode As String) As InstrumentEntity
            Using db As New Data.BrateNoDataContext(_connectionString)
                ' Same lookup rule as GetInstrumentByName, applied to Code instead of Name.
                Dim query = (From instrumentEntity As InstrumentEntity In db.InstrumentEntities
                             Where instrumentEntity.Code.Equals(instrumentCode, StringComparison.OrdinalIgnoreCase)
                             Select instrumentEntity).SingleOrDefault()

                Return query
            End Using
        End Function

    End Class

End Namespace
