Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data

Namespace DAL

    ''' <summary>
    ''' Protected VINs, a title's VIN validation code and whether a brand code is in use.
    ''' </summary>
    Partial Public Class TitlesDal

        Public Function GetProtectedVINs() As List(Of ProtectedVinEntity)
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return ctx.ProtectedVinEntities.ToList()
            End Using
        End Function

        ''' <summary>
        ''' The code the last VIN validation left on the title; NotBeValidated when there is no such title.
        ''' </summary>
        Public Function GetVINTelligenceCode(titleID As Integer) As VINTelligenceReturnCodes
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim title As TitleEntity = ctx.TitleEntities.SingleOrDefault(Function(t) t.TitleId = titleID)
                If title Is Nothing Then Return VINTelligenceReturnCodes.NotBeValidated
                Return title.VINValidationResponse
            End Using
        End Function

        ''' <summary>
        ''' Whether any title carries the brand code with this id.
        ''' </summary>
        Public Function IsBrandCodeInUse(codeId As Integer) As Boolean
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return ctx.TitleEntities.Any(Function(t) t.BrandCodeId.HasValue AndAlso t.BrandCodeId.Value = codeId)
            End Using
        End Function

    End Class

End Namespace
